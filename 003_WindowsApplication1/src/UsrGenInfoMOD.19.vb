' Validates the correspondence email field when it loses focus. It checks the address format and
' keeps the real value in AccessibleDescription while Text shows a masked form. Depending on the
' mode and account type, it copies the pair into the NSDL and CDSL detail controls held by ldLgn.
' For some LoginParams(16) values it then searches the database for other clients that share the
' address, lists any matches in a grid, and lets the user stop. Option Compare Text makes the "="
' string comparisons below, such as the tag and identify-code checks, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.Utils.Win.Hook
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraRichEdit.Commands.Internal
Imports WindowsApplication1.UsrGenInfoMOD

Partial Public Class UsrGenInfoMOD
    Inherits XtraUserControl

    ''' <summary>
    ''' Handles Validating but never sets e.Cancel, so leaving the field is not blocked; the failing
    ''' paths call Focus on the field instead. Each Exit Sub skips every later step, including
    ''' copying and the duplicate search.
    ''' </summary>
    Friend Sub ctxtGencorreemail_Validating(sender As Object, e As CancelEventArgs) Handles ctxtGencorreemail.Validating
        Try
            ' With an empty login identify code the handler does nothing at all.
            If ldLgn.mcLoginIdentifycode = "" Then
                Exit Sub
            End If

            ' In these modes an emptied field also clears the stored real value, so an earlier
            ' address cannot stay in AccessibleDescription behind a blank display.
            If LoginParams(16) = "5" Or LoginParams(16) = "6" Or LoginParams(16) = "4" Then
                If ctxtGencorreemail.Text.Trim = "" Then
                    sender.Properties.AccessibleDescription = ""
                    Exit Sub
                End If
            End If

            ' Text containing "*" is treated as already masked, so the format check and re-masking
            ' are skipped and AccessibleDescription keeps its earlier real value.
            If sender.Text.IndexOf("*") < 0 Then
                ' Only a non-empty value is format-checked; an empty one falls through and is
                ' stored as empty.
                If sender.EditValue <> "" Then
                    Dim LDCOMMON As New LDcommonFunctions
                    ' A failed check returns focus to the field and skips the copying and the
                    ' duplicate search.
                    If LDCOMMON.LD_EmailCheck(sender.Text, True) = False Then
                        sender.Focus()
                        LDCOMMON = Nothing
                        Exit Sub
                    End If
                End If
                ' The real address is saved before Text is overwritten with the masked form. Later
                ' steps, such as the NSDL comparison and the duplicate query, read the real value
                ' from AccessibleDescription.
                sender.Properties.AccessibleDescription = sender.Text
                sender.Text = MaskValue("EMAIL", sender.Properties.AccessibleDescription)
            End If

            If LoginParams(16) = "5" Then ' Modification CDSL Client
                If ctxtGencorreemail.Text.Trim <> "" Then
                    ' Both EditValue and Text are set so that the code "002" and its display
                    ' caption stay in step.
                    ldLgn.loUsrCDSLDetails.lecdslCASMode.EditValue = "002"
                    ldLgn.loUsrCDSLDetails.lecdslCASMode.Text = "Email Service (002)"
                End If
            End If

            ' For fields tagged TAG1 to TAG5, an empty value ends here. A Nothing EditValue raises
            ' an exception that the Catch block logs.
            If sender.Tag = "TAG1" Or sender.Tag = "TAG2" Or sender.Tag = "TAG3" Or sender.Tag = "TAG4" Or sender.Tag = "TAG5" Then
                If sender.EditValue.ToString = "" Then
                    Exit Sub
                End If
            End If

            ' A dummy record gets no copying and no duplicate search.
            If chkcreatedummyrecord.CheckState = CheckState.Checked Then
                Exit Sub
            End If

            ' Only the field tagged "R" pushes its value into the depository detail controls.
            If sender.Tag = "R" Then
                ' Reconfirmation runs only when the flag is "1" and the login identify code is
                ' CAMASTER_RECONFIRM. The dialog gets the real, unmasked value.
                If sender.Text.Trim <> "" And gcReconfirmFlag = "1" And ldLgn.mcLoginIdentifycode = "CAMASTER_RECONFIRM" Then
                    Dim frmreemail As New frmReconfirmData
                    frmreemail.mcoption = "email"
                    frmreemail.mcvalue = ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim
                    Dim result As DialogResult = frmreemail.ShowDialog(Me)
                    ' The dialog's pbverified flag decides the outcome, not its DialogResult. The
                    ' form is disposed on both paths.
                    If frmreemail.pbverified = False Then
                        frmreemail.Dispose()
                        ctxtGencorreemail.Focus()
                        Exit Sub
                    End If
                    frmreemail.Dispose()
                End If
                ' In this mode the NSDL email is overwritten only when the user confirms. The
                ' comparison is on the real values of both fields.
                If mcIdentifycode = "CAMASTER_COMPLIANCEDOCS" Then
                    ' Applies to account types 4, 5, 6 and 7. Text and AccessibleDescription are
                    ' copied together so that the masked and real values of the NSDL field stay
                    ' paired.
                    If ldLgn.lnAccounttype = 5 Or ldLgn.lnAccounttype = 7 Or ldLgn.lnAccounttype = 4 Or ldLgn.lnAccounttype = 6 Then          ' for depository account type
                        If Trim(ldLgn.loUsrNSDLDetails.ctxtnsdlemail.Properties.AccessibleDescription) <> Trim(ctxtGencorreemail.Properties.AccessibleDescription) Then
                            If XtraMessageBox.Show("Email id of NSDL/CDSL will get changed as per Email id as provided" + vbCrLf + "Are you sure to continue?", Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                ldLgn.loUsrNSDLDetails.ctxtnsdlemail.Text = ctxtGencorreemail.Text
                                ldLgn.loUsrNSDLDetails.ctxtnsdlemail.Properties.AccessibleDescription = ctxtGencorreemail.Properties.AccessibleDescription
                            End If
                        End If
                    End If
                Else
                    ' Outside the compliance-docs mode the NSDL copy happens without a prompt,
                    ' even when the value is empty.
                    ldLgn.loUsrNSDLDetails.ctxtnsdlemail.Text = sender.Text
                    ldLgn.loUsrNSDLDetails.ctxtnsdlemail.Properties.AccessibleDescription = sender.Properties.AccessibleDescription
                End If

                ' The CDSL copy is made only for a non-empty value, so a blank here never clears
                ' an existing CDSL email. Types 6 and 7 appear in both lists, so in
                ' compliance-docs mode they can update both NSDL and CDSL.
                If ldLgn.lnAccounttype = 2 Or ldLgn.lnAccounttype = 3 Or ldLgn.lnAccounttype = 6 Or ldLgn.lnAccounttype = 7 Then          ' for depository account type
                    If ctxtGencorreemail.Text.ToString.Trim <> "" Then
                        ldLgn.loUsrCDSLDetails.ctxtcdslcorremail.Text = ctxtGencorreemail.Text.ToString.Trim
                        ldLgn.loUsrCDSLDetails.ctxtcdslcorremail.Properties.AccessibleDescription = ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim
                    End If
                End If
            End If

            ' The duplicate-email search runs only for these LoginParams(16) values.
            If LoginParams(16) = "3" Or LoginParams(16) = "6" Or LoginParams(16) = "8" Or LoginParams(16) = "17" Or LoginParams(16) = "18" Or LoginParams(16) = "22" _
                Or LoginParams(16) = "23" Or LoginParams(16) = "24" Or LoginParams(16) = "25" Or LoginParams(16) = "26" Or LoginParams(16) = "27" Or LoginParams(16) = "13" _
                Or LoginParams(16) = "30" Then
                Dim strsql As String = ""
                Dim dtcontra As DataTable

                ' check whether the email matches another client
                If ldLgn.lnAccounttype.ToString = "4" Or ldLgn.lnAccounttype.ToString = "6" Or ldLgn.lnAccounttype.ToString = "19" Or ldLgn.lnAccounttype.ToString = "21" Then
                    strsql = "Select c1.* from ( "
                    strsql += " SELECT clcdcltcode ,clcdbranchcd,clcdfnm || ' ' || clcdmname || ' ' || clcdlname  as Clientname,  "
                    strsql += " clcdcltsd,clcdemail2 Username , clcdemail1  as Email1, clcdemail2 as Email2,clcdemail3 as Email3,clcddpemail as NSDL_Email ,clcdcdsldpemail1 as CDSL_Email "
                    strsql += " ,clcdtrandate as clcdemaildt FROM LDCOMMON.ClientComplianceDetails "
                    strsql += " WHERE 1=1 "
                    strsql += " and clcdemail1 is not null "
                    strsql += " ) c1 WHERE 1=1 "
                    strsql &= " and replace(replace(Email1,' ',''),'-','')='" & ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim.ToUpper.Replace("'", "''") & "'"
                    ' The current client's own rows are left out by excluding codes equal to the
                    ' PAN text or to the client code on the login form.
                    strsql &= " and clcdcltcode <> '" & ctxtGenpan.Text.Trim.Replace("'", "''") & "'"
                    strsql &= " and clcdcltcode <> '" & ldLgn.ctxtclientcode.Text.Trim.Replace("'", "''") & "'"
                    ' When the flag is "Y", a random suffix is appended, and the plain and
                    ' encrypted forms are both logged. The same flag tells psFuncGetDatatable how
                    ' to run the text.
                    If GFOR_Encrypt_Sql = "Y" Then
                        CDataGen = Rnd()
                        strsql &= " ; Code:" & CDataGen
                        Logger.WriteLog(LogCategory.Debug, "Query In UI ::" & strsql)
                        strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "Encrypt Query In UI ::" & strsql)
                    End If
                    dtcontra = psFuncGetDatatable(strsql, GFOR_Encrypt_Sql)
                    ' On any match, an OK-only box informs the user and the matches are shown in a
                    ' modal grid. A final Yes/No decides the outcome: No returns focus and stops,
                    ' while Yes simply lets validation finish.
                    If dtcontra.Rows.Count > 0 Then
                        Dim replay As DialogResult = XtraMessageBox.Show("This Email Id is match with other client of MSDB. Do you want to take confirmation from them ?", "Email Check - " & Me.Text, MessageBoxButtons.OK)
                        Dim oGrid As New frmdisplaygrid
                        oGrid.Text = "Display matched client"
                        oGrid.grConClient.DataSource = dtcontra
                        oGrid.StartPosition = FormStartPosition.CenterParent
                        Dim dr As DialogResult = oGrid.ShowDialog(Me)
                        oGrid.Dispose()
                        If XtraMessageBox.Show("Do you want to save details now?", "Confirm - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            ctxtGencorreemail.Focus()
                            Exit Sub
                        End If
                    End If
                ElseIf ldLgn.lnAccounttype.ToString = "3" Or ldLgn.lnAccounttype.ToString = "7" Or ldLgn.lnAccounttype.ToString = "19" Or ldLgn.lnAccounttype.ToString = "21" Then
                    strsql = "Select * from ( "
                    strsql += "Select cltcode clcdcltcode,clbnkcode clcdbranchcd,clname clientname,clbsdamt clcdcltsd,clemail2 username ,clemail1 as Email1,clemail2 as Email2,clemail3 as Email3 "
                    strsql += " ,clstatus,clmodifydt,clsystemdate,clentdt,cldategl clcdemaildt "
                    strsql += " from closure inner join bnk on clbnkcode=bnkcd "
                    strsql += " WHERE 1=1 "
                    strsql += " ) c1 WHERE 1=1 "
                    strsql += " and clstatus<>'P' "
                    strsql &= " and replace(replace(Email1,' ',''),'-','')='" & ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim.ToUpper.Replace("'", "''") & "'"
                    strsql &= " and clcdcltcode <> '" & ctxtGenpan.Text.Trim.Replace("'", "''") & "'"
                    strsql &= " and clcdcltcode <> '" & ldLgn.ctxtclientcode.Text.Trim.Replace("'", "''") & "'"
                    If GFOR_Encrypt_Sql = "Y" Then
                        CDataGen = Rnd()
                        strsql &= " ; Code:" & CDataGen
                        Logger.WriteLog(LogCategory.Debug, "Query In UI ::" & strsql)
                        strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "Encrypt Query In UI ::" & strsql)
                    End If
                    dtcontra = psFuncGetDatatable(strsql, GFOR_Encrypt_Sql)
                    If dtcontra.Rows.Count > 0 Then
                        XtraMessageBox.Show("This Email Id is match with other client of MSDB. Do you want to take confirmation from them ?", "Email Check - " & Me.Text, MessageBoxButtons.OK)
                        Dim oGrid As New frmdisplaygrid
                        oGrid.Text = "Display matched client"
                        oGrid.grConClient.DataSource = dtcontra
                        oGrid.StartPosition = FormStartPosition.CenterParent
                        oGrid.ShowDialog(Me)
                        oGrid.Dispose()
                        If XtraMessageBox.Show("Do you want to save details now?", "Confirm - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            ctxtGencorreemail.Focus()
                            Exit Sub
                        End If
                    End If
                Else
                    ' Covers every other account type with a smaller column set. The null
                    ' clcdemaildt column gives the grid the same date column the other queries
                    ' supply. Unlike the first query, there is no not-null filter on Email1.
                    strsql = "Select c1.*, null clcdemaildt from ( "
                    strsql += " SELECT clcdcltcode ,clcdbranchcd,clcdfnm || ' ' || clcdmname || ' ' || clcdlname  as Clientname, clcdcltsd, clcdemail1 as Email1 "
                    strsql += " FROM LDCOMMON.ClientComplianceDetails "
                    strsql += " ) c1 WHERE 1=1 "
                    strsql &= " and replace(replace(Email1,' ',''),'-','')='" & ctxtGencorreemail.Properties.AccessibleDescription.ToString.Trim.ToUpper.Replace("'", "''") & "'"
                    strsql &= " and clcdcltcode <> '" & ctxtGenpan.Text.Trim.Replace("'", "''") & "'"
                    strsql &= " and clcdcltcode <> '" & ldLgn.ctxtclientcode.Text.Trim.Replace("'", "''") & "'"
                    If GFOR_Encrypt_Sql = "Y" Then
                        CDataGen = Rnd()
                        strsql &= " ; Code:" & CDataGen
                        Logger.WriteLog(LogCategory.Debug, "Query In UI ::" & strsql)
                        strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Debug, "Encrypt Query In UI ::" & strsql)
                    End If
                    dtcontra = psFuncGetDatatable(strsql, GFOR_Encrypt_Sql)
                    If dtcontra.Rows.Count > 0 Then
                        XtraMessageBox.Show("This Email Id is match with other client of MSDB. Do you want to take confirmation from them ?", "Email Check - " & Me.Text, MessageBoxButtons.OK)
                        Dim oGrid As New frmdisplaygrid
                        oGrid.Text = "Display matched client"
                        oGrid.grConClient.DataSource = dtcontra
                        oGrid.StartPosition = FormStartPosition.CenterParent
                        Dim dr As DialogResult = oGrid.ShowDialog(Me)
                        oGrid.Dispose()
                        If XtraMessageBox.Show("Do you want to save details now?", "Confirm - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            ctxtGencorreemail.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception is logged and swallowed, so validation ends normally and focus is free
            ' to move on.
            LogError(ex, Nothing)
        End Try
    End Sub

End Class
