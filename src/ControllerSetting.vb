''' <summary>
''' Plain data: a controller type, its zone settings and string-keyed admin values.
''' </summary>
Public Class ControllerSetting
    Public Property Type As String
    Public Property Zones As List(Of ZoneSetting)
    Public Property AdminValues As Dictionary(Of String, String)
End Class
