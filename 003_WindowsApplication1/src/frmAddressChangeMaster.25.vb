' Part of an address change form that picks CDSL state and city values from a search dialog,
' checks secondary mobile numbers and shows a stored signature. The CDSL lookup builds a
' city-prefix query, hands it to frmCommonSearch and copies the chosen row into one of three
' state/city box pairs selected by the calling control's Tag. The mobile validation checks length,
' then, for certain values of gUserDetails(16), looks up clients already holding the number and
' message history for it. Both the lookup and the validation do nothing while strmsguser is empty.
' Option Compare Text makes every string "=" here case-insensitive, including the Tag, "G.PIN" and
' gUserDetails tests.
Option Compare Text

Imports System.IO
Imports TORVEDOR
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' While empty, the CDSL lookup and the mobile validation both return at once.
    ''' </summary>
    Dim strmsguser As String
    ''' <summary>
    ''' Sent to the duplicate-mobile lookup and to the signature fetch.
    ''' </summary>
    Dim ismasterid As Integer
    Dim [cType] As Integer
    Dim gUSTR As String
    ''' <summary>
    ''' Supplies getDuplicateEmailMobile for the mobile check.
    ''' </summary>
    Dim cs_Client As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' The caller passes a text control whose Tag is "C1", "C2" or "C3". Its current text, if any,
    ''' filters cities by prefix. A pick writes the first returned field back into that control and
    ''' fills the matching state and city boxes.
    ''' </summary>
    Public Function getcdslstatecitypin(ByVal locontrol As Object)
        Dim strcond As String = ""
        Dim strProcName As String = ""
        Dim frmObj As frmCommonSearch
        Dim dtTable As DataTable = Nothing
        Dim locname As String = ""
        Dim lolname As String = ""
        Dim loscid As String = ""
        Dim strfieldname As String = ""

        strfieldname = CStr(locontrol.tag)

        Try
            frmObj = Nothing
            Try
                ' Returning here skips the dialog, so no control changes.
                If strmsguser = "" Then
                    Exit Function
                End If

                frmObj = New frmCommonSearch
                strcond = ""
                strcond = strcond & "SELECT "
                strcond = strcond & "DISTINCT "
                strcond = strcond & "st_cdsl_id, "
                strcond = strcond & "st_state_name, "
                strcond = strcond & "st_city_name, "
                strcond = strcond & "st_cdsl_state_city_pin st_pin, "
                strcond = strcond & "nvl(st_cdsl_state_code, '-')state_code "
                strcond = strcond & "FROM "
                strcond = strcond & "LdSchil.created_cdsl_state_city "
                strcond = strcond & "WHERE "
                strcond = strcond & "1=1 "
                If Trim(locontrol.text) <> "" Then
                    ' Quotes are doubled and "%" is appended, so "O'Ne" becomes like
                    ' upper('O''Ne%'). That is a case-insensitive prefix match on city name; blank
                    ' text keeps all rows through the 1=1 clause.
                    strcond = strcond & (" AND upper(st_city_name) like upper('" & Replace(CStr(locontrol.text), "'", "''") & "%') ")
                End If
                If gftpencrypt = "1" Then
                    gstrSqlRandom = fnSecureRandom()
                    ' A random number from fnSecureRandom is added after a "~" marker before the
                    ' SQL is encrypted.
                    strcond = strcond & "~" & gstrSqlRandom
                    Logger.WriteLog(LogCategory.Debug, "SQL before encryption : " & strcond)
                    strcond = CommonCryptoEngine.EncryptSql(strcond, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "SQL after encryption : " & strcond)
                End If
                Dim laSplit As String()
                Dim laSplit2 As String()
                If gftpencrypt = "1" Then
                    strcond = CommonCryptoEngine.DecryptSql(strcond, "<SQL_DECRYPTION_KEY>")
                    ' Only the text before the first "~" is kept as the search SQL, so the random
                    ' suffix does not reach the dialog.
                    laSplit2 = Split(strcond, "~")
                    strcond = String.Concat(laSplit2(0))
                End If
                Dim frmc As frmCommonSearch
                frmc = frmObj
                ' The shared return string is reset before the dialog is shown.
                gSearchRetString = ""
                frmc.pcSearchFormCap = "CDSL Location"
                frmc.StartPosition = FormStartPosition.CenterParent
                frmc.SearchFiledsList = "Code,City,State/Pin,id,state_code"
                frmc.SearchSQL = strcond

                Dim lovarlength As String = frmc.ctxtSreachText.Text.ToUpper
                Dim loresdi3 As DialogResult = frmc.ShowDialog(Me)

                ' An empty return string means nothing was picked, and the boxes stay unchanged.
                If frmc.pcSearchRetString <> "" Then
                    ' At least three delimited parts are needed. Part 1 goes to the city box and
                    ' part 2 to the state box. Fewer parts throw, and the Catch below reports the
                    ' error.
                    laSplit = Split(frmObj.pcSearchRetString, cprmDelimeter)
                    locname = laSplit(0).Trim
                    loscid = laSplit(1).Trim

                    lolname = laSplit(2).Trim
                    locontrol.text = locname
                    ' Tag "C1" fills the permanent pair, "C2" the foreign pair and "C3" the
                    ' correspondence pair. Any other Tag only updates the control's own text.
                    If strfieldname = "C1" Then
                        ctxtcdslpermanentstate.Text = lolname
                        ctxtcdslpermanentcity.Text = loscid
                    ElseIf strfieldname = "C2" Then
                        ctxtcdslforeignstate.Text = lolname
                        ctxtcdslforeigncity.Text = loscid
                    ElseIf strfieldname = "C3" Then
                        ctxtcdslcorrstate.Text = lolname
                        ctxtcdslcorrcity.Text = loscid
                    End If
                End If
                frmc = Nothing
            Catch ex As System.Exception
                gProcessError(ex, Nothing)
            Finally
                ' frmc points to the same dialog, so disposing frmObj here releases it whether or
                ' not the search succeeded.
                If frmObj IsNot Nothing Then frmObj.Dispose()
            End Try
        Catch ex As System.Exception
            gProcessError(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Returns a number in [0, 1) as text, built from 24 random bits.
    ''' </summary>
    Private Function fnSecureRandom() As String
        Dim lobytes(3) As Byte
        Using lorng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            lorng.GetBytes(lobytes)
        End Using
        ' Shifting the 32-bit value right by 8 keeps its top 24 bits, 0 to 16777215, and dividing
        ' by 2^24 scales that range. For example 0x80000000 becomes 8388608, and 8388608 /
        ' 16777216 gives "0.5".
        Return CStr(CSng((BitConverter.ToUInt32(lobytes, 0) >> 8) / 16777216.0))
    End Function

    Private Sub chkcdslallwsms_CheckStateChanged(sender As Object, e As EventArgs) Handles chkcdslallwsms.CheckStateChanged
        Try

            ' The two extra mobile boxes and the SMS e-mail box are editable only while SMS is
            ' allowed.
            If (chkcdslallwsms.CheckState = CheckState.Checked) Then
                ctxtcdslmobile2.Enabled = True
                ctxtcdslmobile3.Enabled = True
                ctxtcdslEmailforSMS.Enabled = True
            Else
                ctxtcdslmobile2.Enabled = False
                ctxtcdslmobile3.Enabled = False
                ctxtcdslEmailforSMS.Enabled = False
            End If
        Catch ex As Exception
            gProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both mobile2 and mobile3, so sender is whichever box is losing focus.
    ''' </summary>
    Private Sub ctxtcdslmobile2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslmobile3.Validating, ctxtcdslmobile2.Validating
        Try
            Dim lostring As String = ""
            Dim dtTable As New DataTable
            If (strmsguser = "") Then
                Exit Sub
            End If

            ' "G.PIN" or an empty box skips every check, so focus can leave freely.
            If (sender.text = "G.PIN" Or sender.text = "") Then
                Exit Sub
            End If
            ' Any length other than 10 cancels the focus change and returns focus to the box.
            ' Execution still goes on to the lookups below.
            If sender.text.ToString().Length > 10 Or sender.text.ToString().Length < 10 Then
                Dim locres As DialogResult = XtraMessageBox.Show("mobile2 it should be not less than or greater than 10 number", "Strikers Accounts")
                e.Cancel = True
                sender.Focus()
            End If

            ' Only these gUserDetails(16) values run the duplicate lookup. It searches with type 3
            ' and "Mobile1" for the typed number, the current client code and ismasterid.
            If gUserDetails(16) = "12278" Or gUserDetails(16) = "9100" Or gUserDetails(16) = "12280" Or gUserDetails(16) = "12289" Or gUserDetails(16) = "12298" Or gUserDetails(16) = "12307" Or gUserDetails(16) = "12316" Or gUserDetails(16) = "12325" Or gUserDetails(16) = "12334" Or gUserDetails(16) = "12343" Or gUserDetails(16) = "12352" Or gUserDetails(16) = "12361" Or gUserDetails(16) = "12370" Or gUserDetails(16) = "9393" Or gUserDetails(16) = "12379" Or gUserDetails(16) = "12308" Then
                lostring = cs_Client.getDuplicateEmailMobile(gDbConnection, 3, "Mobile1", sender.text.Trim, gUSTR, ctxtclientcode.Text.Trim, ismasterid, "", gftpencrypt)
                dtTable = gfnGeneric_DataTable(lostring, gftpencrypt)
                If (IsNothing(dtTable) = False) Then
                    If (dtTable.Rows.Count > 0) Then
                        Dim locres As DialogResult = XtraMessageBox.Show("Client is in the list of  ", "Strikers Accounts" + Me.Text, MessageBoxButtons.OK)
                        Dim frmobj As New frmdisplaygrid
                        frmobj.Text = "Contact"
                        frmobj.grConClient.DataSource = dtTable
                        frmobj.StartPosition = FormStartPosition.CenterParent
                        locres = frmobj.ShowDialog(Me)
                        frmobj.Dispose()
                        ' Answering No moves focus to the general mobile box and returns, which
                        ' skips the message-history check below.
                        If XtraMessageBox.Show("Do U Want To Open Again ?", "Strikers Accounts" + Me.Text, MessageBoxButtons.YesNo) = DialogResult.No Then
                            Me.ctxtGenMobileNo.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' "12379" also appears in the list above, so for that value both checks can run for
            ' one entry.
            If gUserDetails(16) = "12379" Then
                If [cType] = "1" Or [cType] = "12289" Or [cType] = "12334" Or [cType] = "12361" Then
                    lostring = "select msg_last_msgid msgid,msg_mobile_email_id msgmobile,msg_updated_date updated_date from pcc_msg_history where "
                    ' Looks up message history rows whose user equals the typed number, with
                    ' quotes doubled.
                    lostring = lostring & " msg_user='" & sender.Text.ToString().Trim().Replace("'", "''") & "'"
                    If gftpencrypt = 1 Then
                        gstrSqlRandom = fnSecureRandom()
                        lostring = lostring & "~" & gstrSqlRandom
                        Logger.WriteLog(LogCategory.Debug, "SQL before encryption : " & lostring)
                        lostring = CommonCryptoEngine.EncryptSql(lostring, "<SQL_ENCRYPTION_KEY>")
                    End If
                    dtTable = gfnGeneric_DataTable(lostring, gftpencrypt)
                    dtTable.Dispose()
                    ' Any matching history row only raises a warning; the focus change is not
                    ' cancelled.
                    If (dtTable.Rows.Count > 0) Then
                        XtraMessageBox.Show("Same Mobile available for Account Number", "Strikers Accounts" + Me.Text, MessageBoxButtons.OK)
                    End If
                End If
            End If
        Catch ex As Exception
            gProcessError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' frmSignatureView is the shared default instance, so its old image is cleared first and a
    ''' previous account's signature cannot show.
    ''' </summary>
    Private Sub CmdShowSign_Click(sender As System.Object, e As System.EventArgs) Handles CmdShowSign.Click
        My.Forms.frmSignatureView.PictureEdit1.Image = Nothing
        Dim mse As MemoryStream = gfnpR_GetShowSignatureAuth(ctxtAccountType.Text, ismasterid, gftpencrypt)

        ' If no stream is returned, no dialog opens. An empty stream still opens the viewer with a
        ' blank image.
        If IsNothing(mse) = False Then
            If (mse.Length > 0) Then
                My.Forms.frmSignatureView.PictureEdit1.Image = Image.FromStream(mse)
            Else
                My.Forms.frmSignatureView.PictureEdit1.Image = Nothing
            End If
            My.Forms.frmSignatureView.boolsignature = True
            Dim dlgResult As DialogResult = My.Forms.frmSignatureView.ShowDialog(Me)
        End If
    End Sub
End Class
