' Entity for one controller row, reached through the Controllers set of DataContext. Id is the
' key, and the Required strings must be non-empty to pass validation. Notes, Type and the six
' image zones may stay null.
Imports System.ComponentModel.DataAnnotations

Public Class Controller
    <Key>
    Public Property Id As Integer

    <Required>
    Public Property City As String

    <Required>
    Public Property Building As String

    <Required>
    Public Property Floor As String

    <Required>
    Public Property Section As String

    <Required>
    Public Property UserName As String

    <Required>
    Public Property UserPassword As String

    <Required>
    Public Property MACAddress As String

    <Required>
    Public Property IPAddress As String

    Public Property Notes As String

    ''' <summary>
    ''' Utils.ControllerTypeToCount maps Qt100, Qt300 and Qt600 to 1, 3 and 6, and any other value
    ''' to 0.
    ''' </summary>
    Public Property Type As String

    Public Property ImageZone1 As String
    Public Property ImageZone2 As String
    Public Property ImageZone3 As String
    Public Property ImageZone4 As String
    Public Property ImageZone5 As String
    Public Property ImageZone6 As String
End Class
