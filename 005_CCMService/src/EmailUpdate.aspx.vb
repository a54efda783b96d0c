' Reads SubscriberNo and Email from the request, decrypts the database login from app settings,
' and connects. It then copies FREE_TEXT9 into FREE_TEXT7 for that subscriber, but only when the
' stored FREE_TEXT9 equals the supplied email. The affected-row count is reported in h4.
Imports CCMService.DAL
Public Class EmailUpdate
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim SubscriberNo As String = Request("SubscriberNo")
        Dim Email As String = Request("Email")

        Dim configID = System.Configuration.ConfigurationManager.AppSettings(Key_ID)
        Dim configName = System.Configuration.ConfigurationManager.AppSettings(Key_DAO)
        Dim configPass = System.Configuration.ConfigurationManager.AppSettings(Key_Pass)
        Dim DbID As String = Common.CommonCryptoEngine.Decrypt(configID, "<DB_ID_DECRYPTION_KEY>")
        Dim DbName As String = Common.CommonCryptoEngine.Decrypt(configName, Key_DAO)
        Dim DbPass As String = Common.CommonCryptoEngine.Decrypt(configPass, "<DB_PASSWORD_DECRYPTION_KEY>")

        Dim dbConn As CCMConnection = New CCMConnection()

        ' Without a subscriber number no query runs and h4 is left unchanged.
        If (Not String.IsNullOrWhiteSpace(SubscriberNo)) Then
            Dim InvoicesQuery As String = String.Empty

            InvoicesQuery = String.Empty

            ' Single quotes are doubled so each value stays one SQL literal, e.g. O'Neil becomes
            ' 'O''Neil'.
            InvoicesQuery = "Update SUBSCRIBERS set FREE_TEXT7 = FREE_TEXT9 Where SUBSCRIBER_NO ='" & Replace(SubscriberNo, "'", "''") & "'"

            ' This condition makes a mismatched email update zero rows rather than overwrite
            ' FREE_TEXT7.
            InvoicesQuery = InvoicesQuery & " And FREE_TEXT9 ='" & Replace(Email, "'", "''") & "'"

            Dim dbConnect As String = String.Empty

            ' LD_Connect(user, password, data source) decrypts the user and password once more.
            dbConnect = CStr(dbConn.LD_Connect(DbID, DbPass, DbName))

            Dim obj As Integer = 0
            Try
                obj = dbConn.LD_ExecuteQuery(InvoicesQuery)
                ' A positive count means rows changed and zero means nothing matched both
                ' conditions. A negative count or an exception shows the generic error text.
                If obj > 0 Then
                    h4.InnerText = "Update Sucessfully"
                ElseIf obj = 0 Then
                    h4.InnerText = "No matching record found"
                Else
                    h4.InnerText = "Error Occured, Please try again"
                End If
            Catch ex As Exception
                h4.InnerText = "Error Occured, Please try again"

            End Try

        End If

    End Sub

End Class
