''' <summary>
''' Hands callers one shared DataContext, making a new one only after the current one reports itself
''' disposed; the private constructor blocks instances.
''' </summary>
Public Class DataContextFactory

    Private Sub New()
    End Sub

    Private Shared _db As New DataContext()
    Public Shared Function GetDataContext() As DataContext
        If _db.IsDisposed Then
            _db = New DataContext()
        End If
        Return _db
    End Function

End Class
