' Conversion helpers: text to numbers with 0 as the fallback, hours and minutes to total minutes,
' text to a trimmed prefix, and controller type names to counts.
Option Compare Text

Class Utils
    Friend Shared Function TimeToMinutes(ByVal hours As Decimal, ByVal minutes As Decimal) As Integer
        Return hours * 60 + minutes
    End Function

    Friend Shared Function StringToInteger(ByVal strVal As String) As Integer
        ' strVal = Nothing is true for null and for empty text, so both give 0. Text that TryParse
        ' rejects, such as "abc" or an overflowing number, also leaves 0.
        If strVal = Nothing Then Return 0
        Dim result As Integer = 0
        Integer.TryParse(strVal, result)
        Return result
    End Function

    Friend Shared Function StringToDouble(ByVal strVal As String) As Double
        If strVal = Nothing Then Return 0.0
        Dim result As Double = 0.0
        Double.TryParse(strVal, result)
        Return result
    End Function

    Friend Shared Function StringTruncate(ByVal str As String, ByVal length As Integer) As String
        ' Trimming happens after the cut, so the result can be shorter than length: "ab  cd" with
        ' 4 gives "ab".
        If str.Length <= length Then Return str.Trim()
        Return str.Substring(0, length).Trim()
    End Function

    Friend Shared Function ControllerTypeToCount(ByVal type As String) As Integer
        ' Option Compare Text makes this match ignore case, so "qt300" also gives 3.
        Select Case type
            Case "Qt100"
                Return 1
            Case "Qt300"
                Return 3
            Case "Qt600"
                Return 6
            Case Else
                Return 0
        End Select
    End Function
End Class
