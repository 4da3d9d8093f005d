Namespace Objects
    ''' <summary>
    ''' Event data for the error and log events: a message and, for errors, the exception.
    ''' </summary>
    Public Class CustomEventArgs
        Inherits EventArgs

        Public Sub New(ByVal message As String)
            Me.Message = message
        End Sub

        Public Sub New(ByVal message As String, ByVal exception As Exception)
            Me.Message = message
            Me.Exception = exception
        End Sub

        Public Property Message As String
        Public Property Exception As Exception
    End Class
End Namespace
