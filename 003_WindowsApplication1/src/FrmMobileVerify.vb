' Looks up the phone number typed into the form against a web service and shows the reply in ten
' labels. The Load handler blanks the labels and, when mbAutoExecute is True, clicks the verify
' button so the lookup runs as soon as the form opens. The verify handler builds the request URL
' from the trimmed number, reads the whole response, parses it as a flat JSON object of string
' values and copies named fields into the labels. Either handler passes any exception to
' funShowFormBInbox along with the form.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports Microsoft.VisualBasic.MyServices
Imports System.Web.Script.Serialization
Imports System.Net
Imports System.IO

Public Class FrmMobileVerify

    ''' <summary>
    ''' Must be set before the form loads, because only the Load handler reads it.
    ''' </summary>
    Public Property mbAutoExecute As Boolean = False
    Private Sub CmdVerify_Click(sender As Object, e As EventArgs) Handles CmdVerify.Click

        Try

            ' Blanking every label first means a failed lookup leaves empty fields rather than the
            ' previous number's results.
            LblValid.Text = ""
            LblNumber.Text = ""
            LblLocalFormat.Text = ""
            LblIntFormat.Text = ""
            lblCountryPre.Text = ""
            LblCountryCode.Text = ""
            LblCountryName.Text = ""
            LblLocation.Text = ""
            LblCarried.Text = ""
            LblLineType.Text = ""

            Dim strReq As String = String.Empty

            Dim mstrMobileVerify As String = "YOUR_LOOKUP_API_KEY"
            'URL For Twilio 'LookupExample Key and API
            strReq = "https://lookups.twilio.com/v2/PhoneNumbers/" + mstrMobileVerify + "?fields=line_status,line_type_intelligence,calling_country_code" + "&Countrycode=" + cTxtMobileNo.Text.Trim + "/Verify/"
            ' GetResponse throws on a network failure or an error HTTP status, so control jumps to
            ' the Catch and no label is filled.
            Dim request = HttpWebRequest.Create(strReq)
            Dim responseString As String = String.Empty
            Using httpResponse As WebResponse = request.GetResponse()
                Using reader As New StreamReader(httpResponse.GetResponseStream)
                    responseString = reader.ReadToEnd
                End Using
            End Using
            Dim serializer As New JavaScriptSerializer
            ' Each Item read below throws KeyNotFoundException if the reply lacks that key, and
            ' the dictionary matches keys case-sensitively.
            Dim result As Dictionary(Of String, String) = serializer.Deserialize(Of Dictionary(Of String, String))(responseString)

            ' Under Option Compare Text this equality ignores case, so "true" or "TRUE" also turns
            ' the label green.
            If result.Item("Valid") = "True" Then
                LblValid.Appearance.ForeColor = Color.ForestGreen
            Else
                LblValid.Appearance.ForeColor = Color.Red
            End If

            LblValid.Text = " : " & result.Item("Valid")
            LblNumber.Text = " : " & result.Item("Number")
            LblLocalFormat.Text = " : " & result.Item("LocalFormat")
            LblIntFormat.Text = " : " & result.Item("Intformat")
            lblCountryPre.Text = " : " & result.Item("CountryPrefix")
            LblCountryCode.Text = " : " & result.Item("CountryCode")
            LblCountryName.Text = " : " & result.Item("CountryName")
            LblLocation.Text = " : " & result.Item("Location")
            LblCarried.Text = " : " & result.Item("Carried")
            LblLineType.Text = " : " & result.Item("LineType")

        Catch ex As Exception
            funShowFormBInbox(ex, Me)
        End Try

    End Sub

    Private Sub FrmMobileVerify_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            cTxtMobileNo.Focus()
            LblValid.Text = ""
            LblNumber.Text = ""
            LblLocalFormat.Text = ""
            LblIntFormat.Text = ""
            lblCountryPre.Text = ""
            LblCountryCode.Text = ""
            LblCountryName.Text = ""
            LblLocation.Text = ""
            LblCarried.Text = ""
            LblLineType.Text = ""
            If mbAutoExecute Then
                CmdVerify.PerformClick()
            End If
        Catch ex As Exception
            funShowFormBInbox(ex, Me)
        End Try
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub
End Class
