Imports System.Data.Entity

Public Class DataContext
    Inherits DbContext

    Private _isDisposed As Boolean = False
    Public ReadOnly Property IsDisposed As Boolean
        Get
            Return _isDisposed
        End Get
    End Property

    '' Database tables
    Public Property Settings As DbSet(Of Setting)

    Public Property Controllers As DbSet(Of Controller)

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The flag is set before base disposal, so IsDisposed is True even if that call throws.
        _isDisposed = True
        MyBase.Dispose(disposing)
    End Sub
End Class
