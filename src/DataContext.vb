Imports System.Data.Entity

Public Class DataContext
    Inherits DbContext

    Private _isDisposed As Boolean = False
    Public Sub New()
        ' A new database file has no tables yet: Schema.sql creates them and the default settings.
        If Database.SqlQuery(Of Integer)("SELECT COUNT(*) FROM sqlite_master").Single() = 0 Then
            Database.ExecuteSqlCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")))
        End If
    End Sub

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
