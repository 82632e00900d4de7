' Carries an operation's outcome: a success flag, string and object results, and error details.
Imports System.Net

Public Class OperationResult

    Public Property Success As Boolean
    Public Property Data As String

    Private _Payload As Object
    Public Property Payload As Object
        Get
            Return _Payload
        End Get
        Set(ByVal value As Object)
            _Payload = value
        End Set
    End Property

    Public Property ErrorMsg As String
    ''' <summary>
    ''' Typed with the WebExceptionStatus enumeration from the imported System.Net namespace.
    ''' </summary>
    Public Property ErrorStatus As WebExceptionStatus

End Class
