''' <summary>
''' ZoneSetting pairs a data string with a ZoneEqualizer, which holds masking and two input values
''' as strings.
''' </summary>
Public Class ZoneEqualizer
    Public Property Masking As String
    Public Property InputA As String
    Public Property InputB As String
End Class

Public Class ZoneSetting
    Public Property ZoneData As String
    Public Property EqualizerData As ZoneEqualizer
End Class
