' Checks a mobile number against the apilayer validate service and shows the reply on the form. A
' verify click clears the result labels, sends the trimmed number with country code IN, reads the
' JSON reply into a string dictionary and fills each label from it, colouring validity green or
' red. On load the labels are cleared and, if mbAutoExecute was set beforehand, verification runs
' at once. Exceptions in both handlers go to CatchOperations with the form.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO
Imports CCMService.Entity
Imports System.Web.Script.Serialization
Imports System.Net
Imports CCMService.Authentication
Imports DevExpress.XtraEditors
Imports System.Data.OleDb

Public Class FrmMobileVerify

    ''' <summary>
    ''' Read only once, in the Load handler, so it must be set before the form is shown.
    ''' </summary>
    Public Property mbAutoExecute As Boolean

    Private Sub CmdVerify_Click(sender As Object, e As EventArgs) Handles CmdVerify.Click
        Try
            ' Clearing first means a failed request leaves blank labels rather than the previous
            ' number's results.
            Me.LblValid.Text = ""
            Me.LblNumber.Text = ""
            Me.LblLocalFormat.Text = ""
            Me.LblIntFormat.Text = ""
            Me.lblCountryPre.Text = ""
            Me.LblCountryCode.Text = ""
            Me.LblCountryName.Text = ""
            Me.LblLocation.Text = ""
            Me.LblCarried.Text = ""
            Me.LblLineType.Text = ""

            Dim cAPIkey, cJson As String
            Dim Result As Dictionary(Of String, String)
            Dim url As String = String.Empty

            cAPIkey = "YOUR_APILAYER_ACCESS_KEY"
            url = "http://apilayer.net/api/validate?access_key=" & cAPIkey & "&number=" & Me.cTxtMobileNo.Text.Trim & "&country_code=IN"
            Dim request As WebRequest = HttpWebRequest.Create(url)

            ' The Using blocks close the stream and response even when reading throws.
            Using response As WebResponse = request.GetResponse()
                Using reader As New StreamReader(response.GetResponseStream())
                    'For getting whole Json data you can use
                    cJson = reader.ReadToEnd()
                End Using
            End Using

            'To deserialize Json object to Dictionary<string,string> : System.Web.Script.Serialization
            Dim js As New System.Web.Script.Serialization.JavaScriptSerializer()
            ' If a key is missing from the reply, the indexer throws KeyNotFoundException, so the
            ' Catch is reached and the remaining labels stay blank.
            Result = js.Deserialize(Of Dictionary(Of String, String))(cJson)
            ' Option Compare Text makes this comparison ignore case, so "True" also counts as
            ' valid.
            If Result("valid") = "true" Then
                Me.LblValid.Appearance.ForeColor = Color.ForestGreen
            Else
                Me.LblValid.Appearance.ForeColor = Color.Red
            End If

            Me.LblValid.Text = " : " & Result("valid")
            Me.LblNumber.Text = " : " & Result("number")
            Me.LblLocalFormat.Text = " : " & Result("local_format")
            Me.LblIntFormat.Text = " : " & Result("international_format")
            Me.lblCountryPre.Text = " : " & Result("country_prefix")
            Me.LblCountryCode.Text = " : " & Result("country_code")
            Me.LblCountryName.Text = " : " & Result("country_name")
            Me.LblLocation.Text = " : " & Result("location")
            Me.LblCarried.Text = " : " & Result("carrier")
            Me.LblLineType.Text = " : " & Result("line_type")

        Catch ex As Exception

            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmMobileVerify_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.cTxtMobileNo.Focus()
            Me.LblValid.Text = ""
            Me.LblNumber.Text = ""
            Me.LblLocalFormat.Text = ""
            Me.LblIntFormat.Text = ""
            Me.lblCountryPre.Text = ""
            Me.LblCountryCode.Text = ""
            Me.LblCountryName.Text = ""
            Me.LblLocation.Text = ""
            Me.LblCarried.Text = ""
            Me.LblLineType.Text = ""

            If Me.mbAutoExecute = True Then
                ' PerformClick runs CmdVerify_Click synchronously, so the web request blocks
                ' before the form first appears.
                Me.CmdVerify.PerformClick()
            End If

        Catch ex As Exception

            ' Verification errors are caught inside CmdVerify_Click, so they never reach this
            ' Catch.
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub
End Class
