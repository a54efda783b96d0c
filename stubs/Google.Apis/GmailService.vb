' Stand-in for Google.Apis.Gmail.v1 (not served): the one member CallApi names, GmailService.Scope.GmailReadonly.
Namespace Google.Apis.Gmail.v1

    Public Class GmailService

        Public Class Scope
            Public Const GmailReadonly As String = "https://www.googleapis.com/auth/gmail.readonly"
        End Class

    End Class

End Namespace
