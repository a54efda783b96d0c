' Part of the Chilkat stand-in: the error text and success flag that Chilkat's Zip and SFtp keep after each call.
Namespace Chilkat

    Public MustInherit Class ChilkatObject

        Public Property LastErrorText As String = ""
        Public Property LastMethodSuccess As Boolean

        ' The stand-in carries no licence of its own: there is nothing to unlock.
        Public Function UnlockComponent(unlockCode As String) As Boolean
            Return True
        End Function

        Protected Function Attempt(work As Action) As Boolean
            Try
                work()
                LastErrorText = ""
                LastMethodSuccess = True
            Catch ex As Exception
                LastErrorText = ex.Message
                LastMethodSuccess = False
            End Try
            Return LastMethodSuccess
        End Function

    End Class

End Namespace
