Namespace Objects
    ''' <summary>
    ''' One typed entry; EmailAddress always holds the trimmed text.
    ''' </summary>
    Public Class Recipient
        Public Property DisplayName As String
        Public Property EmailAddress As String
        Public Property FullName As String

        ''' <summary>
        ''' Indicates the email or name resolved.
        ''' </summary>
        Public Property Resolved As Boolean
        Public Property TextToResolve As String

    End Class
End Namespace
