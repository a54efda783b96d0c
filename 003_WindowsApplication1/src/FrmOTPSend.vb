' Generates a four-digit one-time code, looks up the current user's addresses in the database, and
' sends the code by the channel chosen in RdGrpOtp; the user then types it back and Save compares
' it. Load disables entry, Send fills the myrandomNumber field and enables entry, and Save checks
' the typed value against that field before setting frmImportOtp.mbSaveRecord and closing.
' getListEmp runs before each employee send and fills shared clsMain fields. Option Compare Text
' makes string comparisons in this file case-insensitive.
Option Compare Text

Imports WindowsApplication1.clsMain
Imports TORVEDOR

Public Class FrmOTPSend
    ''' <summary>
    ''' Holds the code from Send until Save; each further Send overwrites it, so only the latest
    ''' code is accepted.
    ''' </summary>
    Dim myrandomNumber As Integer
    Dim oUtility As New clsUtility

    Private Sub CmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSend.Click
        Dim myMessage As String = String.Empty
        Using rd As New System.Security.Cryptography.RNGCryptoServiceProvider()
            Dim lcBytes(3) As Byte
            rd.GetBytes(lcBytes)
            ' Any UInt32 Mod 9000 lies in 0..8999, so the code lies in 1000..9999 and always has
            ' four digits; a raw value of 9005 gives 5, then 1005.
            myrandomNumber = 1000 + CInt(BitConverter.ToUInt32(lcBytes, 0) Mod 9000UI)
        End Using
        myMessage = "Kode OTP " + myrandomNumber.ToString

        Dim dtData As New DataTable()
        Dim lcQuery As String
        Dim lcResult As String = String.Empty
        ' The second argument selects which query getOTPSend builds: 1 here, 2 and 3 in
        ' getListEmp.
        lcQuery = oUtility.getOTPSend(clsMain.lcuser_id, 1, clsMain.lcDbUser, 0, clsMain.lcWorkspaces)
        dtData = CcmDBGlobal.ExecDeclaration(lcQuery, clsMain.lcDbUser, clsMain.lcDbPassword, clsMain.lcDbServer(0), lcResult, clsMain.lcWorkspaces)

        Dim lcEmployeeEmail As String, lcCompanyEmail As String

        ' The first two characters of lcResult are a status and "01" means success; on any other
        ' status the remaining text is shown and nothing is sent.
        If (lcResult.Substring(0, 2) <> "01") Then
            DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(2), Me.Text)
            Return
        End If

        lcEmployeeEmail = String.Empty
        lcCompanyEmail = String.Empty

        ' With no rows both addresses stay empty, so employee sending is skipped by the whitespace
        ' checks but SendMail is still called with an empty company address.
        If dtData.Rows.Count > 0 Then
            lcEmployeeEmail = dtData.Rows(0)("employeeemail")
            lcCompanyEmail = dtData.Rows(0)("nopengirim")
        End If


        ' Index 0 sends only to the employee, index 1 only to the company address, and any other
        ' index sends to both.
        If (Me.RdGrpOtp.SelectedIndex = 0) Then
            If Not String.IsNullOrWhiteSpace(lcEmployeeEmail) Then
                getListEmp()
                clsMain.SendMailOtp(myMessage, lcEmployeeEmail)
            End If
        ElseIf (Me.RdGrpOtp.SelectedIndex = 1) Then
            SendMail(myMessage, lcCompanyEmail)
        Else
            If Not String.IsNullOrWhiteSpace(lcEmployeeEmail) Then
                getListEmp()
                Dim lcResultMail As String = clsMain.SendMailOtp(myMessage, lcEmployeeEmail)
            End If
            SendMail(myMessage, lcCompanyEmail)
        End If

        ' Entry is enabled only when this point is reached; the status-failure return above leaves
        ' the code box and Save disabled.
        nTxtOtp.Enabled = True
        CmdSave.Enabled = True


    End Sub

    ''' <summary>
    ''' Two-step lookup: query 2 returns a listemployee value that is passed into query 3, whose
    ''' first row gives the final list plus the otp_ columns, each trimmed into a clsMain field. If
    ''' either query returns no rows the method exits; after the first step mbList_Employee has
    ''' already been replaced. Exceptions are reported with this form as owner.
    ''' </summary>
    Private Sub getListEmp()
        Dim lcQuery As String = "", Lcresult As String = "", lcfilterNonaktif As String = ""
        Dim dt As DataTable
        Try
            lcQuery = oUtility.getOTPSend(clsMain.lcuser_id, 2, "", 0, clsMain.lcWorkspaces)
            dt = clsMain.ExecDeclaration(lcQuery, clsMain.lcWorkspaces)
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If

            clsMain.mbList_Employee = dt(0)("listemployee").ToString

            dt = Nothing
            lcQuery = oUtility.getOTPSend(clsMain.lcuser_id, 3, "", clsMain.mbList_Employee, clsMain.lcWorkspaces)
            dt = clsMain.ExecDeclaration(lcQuery, clsMain.lcWorkspaces)
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If

            clsMain.mbList_Employee = dt(0)("listemployee").ToString

            clsMain.mbCostUsersPromo = Trim(dt(0)("otp_promo").ToString)

            clsMain.mbCostUsersComplaint = Trim(dt(0)("otp_complaint").ToString)

            clsMain.mbCostUsersPenjualan = Trim(dt(0)("otp_penjualan").ToString)

            clsMain.mbCostUsersFinance = Trim(dt(0)("otp_finance").ToString)

            clsMain.mbCostUsersPembelian = Trim(dt(0)("otp_pembelian").ToString)

            clsMain.mbCostUsersPengadaan = Trim(dt(0)("otp_pengadaan").ToString)

            clsMain.mbTreadCall = Trim(dt(0)("otp_treadcall").ToString)

            clsMain.mbCostUsersHRD = Trim(dt(0)("otp_hrd").ToString)

            clsMain.mbCostUsersXBC = Trim(dt(0)("otp_xbc").ToString)

        Catch ex As Exception
            clsMain.ErrorMsg(ex, Me)
        End Try
    End Sub

    Private Sub SendOTP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nTxtOtp.Enabled = False
        CmdSave.Enabled = False
    End Sub

    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSave.Click
        Try

            ' Val reads the leading number and skips spaces, so " 1234" matches 1234 while an
            ' empty box gives 0, which never equals a code of 1000 or more.
            If myrandomNumber <> Val(nTxtOtp.Text) Then
                Dim hasil As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Kode Otp Salah")
                Return
            End If

            ' Set only after a correct code, telling frmImportOtp that the save may go ahead.
            frmImportOtp.mbSaveRecord = True

            Me.Close()
        Catch ex As Exception
            clsMain.ErrorMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' clsMain.xlsexport "06" sends through SmtpClient with the clsMain credentials and
    ''' comma-separated recipients; any other value builds and sends an Outlook item, whose
    ''' recipients may be split by ";" or ",".
    ''' </summary>
    Public Sub SendMail(ByVal lcMessage As String, ByVal lcEmailAddress As String)

        Dim lcMail As Object
        Dim lcMailItem As Object
        Dim lcRecipient As Object
        Dim lcSent As Boolean
        Try

            Dim lcTemp As String = String.Empty
            Using lcEmail As New System.Net.Mail.MailMessage
            Dim lcSubject As String
            lcSubject = "Informasi OTP Untuk Emp Cost Control Management"

            If (clsMain.xlsexport = "06") Then
                lcEmail.Subject = lcSubject
                lcEmail.Body = "Dear Contoso Team" & Environment.NewLine
                lcEmail.Body += vbCrLf
                lcEmail.Body += "Berikut informasi Kode Otp " & lcMessage & Environment.NewLine
                lcEmail.Body += vbCrLf
                lcEmail.Body += vbCrLf
                lcEmail.Body += vbCrLf
                lcEmail.Body += vbCrLf
                lcEmail.Body += "Demikian informasi kami, atas perhatiannya kami ucapkan terima kasih." & vbCrLf
            Else
                Dim lcOutlook = New Microsoft.Office.Interop.Outlook.Application()

                lcMailItem = lcOutlook.CreateItem(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
                lcMailItem.[To] = lcSubject
                lcMailItem.Body = "Dear Contoso Team" & Environment.NewLine
                lcMailItem.Body = lcMailItem.Body & vbCrLf
                lcMailItem.Body = lcMailItem.Body & "Berikut informasi Kode Otp " & lcMessage & Environment.NewLine
                lcMailItem.Body = lcMailItem.Body & vbCrLf
                lcMailItem.Body = lcMailItem.Body & vbCrLf
                lcMailItem.Body = lcMailItem.Body & vbCrLf
                lcMailItem.Body = lcMailItem.Body & vbCrLf
                lcMailItem.Body = lcMailItem.Body & "Demikian informasi kami, atas perhatiannya kami ucapkan terima kasih." & vbCrLf
            End If

            If (clsMain.xlsexport = "06") Then

                lcEmail.From = New System.Net.Mail.MailAddress(clsMain.lcUserEmail_Auth)
                ' "a@x,b@y" gives two recipients; an empty address gives one empty entry,
                ' MailAddress throws, and the Catch below reports it.
                Dim Address() As String = lcEmailAddress.Split(",")
                Dim index As Integer
                For index = 0 To Address.Length - 1
                    lcEmail.To.Add(New System.Net.Mail.MailAddress(Address(index)))
                Next
                lcEmail.IsBodyHtml = True
                Using SmtpMail As New Net.Mail.SmtpClient
                SmtpMail.Credentials = New System.Net.NetworkCredential(clsMain.lcUserName_Auth, clsMain.lcUserPassword_Auth)
                SmtpMail.Host = clsMain.lcHost_Auth
                SmtpMail.Port = clsMain.lcPortOutMail_Auth
                SmtpMail.EnableSsl = clsMain.lcEnableSSL_Auth
                SmtpMail.Send(lcEmail)
                End Using

                lcSent = True
            Else
                lcMail = lcMailItem.GetInspector
                Dim pos As Integer
                Dim Adress As String

                ' Each branch moves pos to the separator and the loop's Next steps past it.
                ' Because ";" is searched before ",", "a,b;c" yields "a,b" and then "c", while
                ' "a;b" yields "a" and "b".
                For pos = 1 To Len(lcEmailAddress)

                    If InStr(pos, lcEmailAddress, ";", vbTextCompare) > 0 Then
                        Adress = Mid(lcEmailAddress, pos, InStr(pos, lcEmailAddress, ";", vbTextCompare) - pos)

                        lcRecipient = lcMailItem.Recipients.Add(Adress)
                        pos = InStr(pos, lcEmailAddress, ";", vbTextCompare)
                    ElseIf InStr(pos, lcEmailAddress, ",", vbTextCompare) > 0 Then

                        Adress = Mid(lcEmailAddress, pos, InStr(pos, lcEmailAddress, ",", vbTextCompare) - pos)

                        lcRecipient = lcMailItem.Recipients.Add(Adress)
                        pos = InStr(pos, lcEmailAddress, ",", vbTextCompare)
                    Else

                        Adress = Mid(lcEmailAddress, pos)

                        lcRecipient = lcMailItem.Recipients.Add(Adress)
                        Exit For
                    End If
                Next
                lcMailItem.Save()
                lcMailItem.Send()
            End If
            End Using

        Catch ex As Exception
            ' Errors are reported without an owner form and not passed back, so CmdSend_Click
            ' still enables code entry after a failed send.
            clsMain.ErrorMsg(ex, Nothing)
        End Try


    End Sub
End Class
