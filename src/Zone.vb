''' <summary>
''' Describes one zone: its controller and number, its location from city down to section, and a
''' selection flag.
''' </summary>
Public Class Zone
    Public Property Selected As Boolean
    Public Property ControllerId As Integer
    Public Property ZoneNumber As Integer
    Public Property City As String
    Public Property Building As String
    Public Property Floor As String
    Public Property Section As String
    Public Property Zone As String

End Class
