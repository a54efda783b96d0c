' Validates the mobile-number field on the client general-info control. The number is checked for
' duplicates through LDcommonFunctions, the raw value is kept in Properties.AccessibleDescription,
' and Text is replaced by the MaskData output. Depending on the mode it then asks for
' reconfirmation, mirrors the number into the CDSL details, or looks up other LMSCLIENTS rows with
' the same mobile number. Every step after the masking reads the raw number from
' AccessibleDescription, so that assignment has to happen first. Option Compare Text makes the =
' and <> string tests case-insensitive, so "active" matches "ACTIVE" in the account-type checks.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Imports CCMService.Common

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " EVENTS "


    ''' <summary>
    ''' A rejection is signalled only by moving focus back to the field and leaving early. e.Cancel
    ''' is never set, so the outcome rests on Focus and the prompts shown to the user.
    ''' </summary>
    Friend Sub ctxtGenmobileno_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenmobileno.Validating

        Try
            ' Text that already contains "*" is taken as masked. The duplicate check and the
            ' re-masking are then skipped, and AccessibleDescription keeps the raw number stored
            ' on an earlier pass.
            If sender.Text.IndexOf("*") < 0 Then
                Dim CheckDuplicate As New LDcommonFunctions
                ' sender is late-bound, so EditValue and Text are resolved at run time. An empty
                ' value skips the duplicate check but still goes through the masking below.
                If sender.EditValue <> "" Then
                    ' The duplicate check is skipped when mbUserAuthentication equals gblFinYear.
                    If gfrmClientMaster.mbUserAuthentication <> gblFinYear Then
                        ' When LD_MobileCheck returns False, focus goes back to the field and the
                        ' handler stops before anything is stored or masked.
                        If Not CheckDuplicate.LD_MobileCheck(sender.Text) Then
                            sender.Focus()
                            CheckDuplicate = Nothing
                            Exit Sub
                        End If
                    End If
                End If
                ' The raw number is saved here before Text is overwritten. The reconfirm dialog,
                ' checkemailidinld, the CDSL copy and all SQL below read this property, not the
                ' masked Text.
                sender.Properties.AccessibleDescription = sender.Text
                sender.Text = MaskData("MOBILE", sender.Properties.AccessibleDescription)
            End If

            ' This check applies only in add mode with a non-blank stored number. The And
            ' evaluates both operands, unlike AndAlso.
            If ctxtGenmobileno.Properties.AccessibleDescription.ToString().Trim() <> "" And CmdCriteria = gblAdd Then
                Dim ReconfirmData As New frmReconfirmData
                ' mcoption tells the dialog which field is calling, and mcvalue carries the stored
                ' raw number to be confirmed.
                ReconfirmData.mcoption = "frmClientMaster - Gen Info - Mobile No - Validation - 501"
                ReconfirmData.mcvalue = ctxtGenmobileno.Properties.AccessibleDescription.ToString().Trim()
                ReconfirmData.ShowDialog(Me)
                ' The dialog is disposed on both paths. When pbverified is False, the field is
                ' refocused and every later check is skipped.
                If ReconfirmData.pbverified = False Then
                    ReconfirmData.Dispose()
                    ctxtGenmobileno.Focus()
                    Exit Sub
                End If
                ReconfirmData.Dispose()
            End If


            ' Change For Internal Training..
            '//*****************************************************************************************
            If gCriteria(16) = gblView Or gCriteria(16) = gblEdit _
            Or gCriteria(16) = gblDelete Or gCriteria(16) = gblExtend _
            Or gCriteria(16) = gblApprove Then
                ' In these modes the raw number is passed with the type "MOBILE" and the firm name
                ' from the LD details control.
                gfrmClientMaster.checkemailidinld(ctxtGenmobileno.Properties.AccessibleDescription, "MOBILE", gfrmClientMaster.loUsrLDDetails.leldfirmname.EditValue)
            End If


            '*******************************USED FOR DMAT CLIENT CREATION

            If gProductType = 2 Or gProductType = 3 Or gProductType = 6 Or gProductType = 7 Then

                ' For product types 2, 3, 6 and 7, the CDSL correspondence phone gets the same
                ' pair as this field: masked text in Text and the raw number in
                ' AccessibleDescription. The trimmed ISD/STD number is copied as well.
                If ctxtGenmobileno.Properties.AccessibleDescription.ToString().Trim() <> "" Then
                    gfrmClientMaster.loUsrCDSLDetails.ctxtcdslcorrtelephone.Text = ctxtGenmobileno.Text
                    gfrmClientMaster.loUsrCDSLDetails.ctxtcdslcorrtelephone.Properties.AccessibleDescription = ctxtGenmobileno.Properties.AccessibleDescription.ToString().Trim()
                    gfrmClientMaster.loUsrCDSLDetails.ctxtcdslIsdNo1.Text = ctxtGenisdstdno.Text.Trim()
                End If
            End If
            '*******************************USED FOR DMAT CLIENT CREATION

            If gCriteria(16) = gbIMepart Or gCriteria(16) = gblView Or gCriteria(16) = gbIDpcode _
                    Or gCriteria(16) = gbIMcltcode Or gCriteria(16) = gbIMname Or gCriteria(16) = gbIAddress1 _
                    Or gCriteria(16) = gbIAddress2 Or gCriteria(16) = gbIAddress3 _
                    Or gCriteria(16) = gbIglccode Or gCriteria(16) = gbIAccCatg _
                    Or gCriteria(16) = gbISubCatg Or gCriteria(16) = gbIaccbal Or gCriteria(16) = gbIsebistatus _
                    Or gCriteria(16) = gbIsgcode Or gCriteria(16) = gbImobno Then

                ' The three account-type branches below build the same lookup. They differ only in
                ' the Nothing guard of the second branch and in the unqualified MOBILENO of the
                ' last.
                Dim sSQL As String = String.Empty
                Dim CheckDuplicate As DataTable

                ' The account type is compared as text. "B05" and "D" are listed in the first
                ' test, so they take this branch.
                If gfrmClientMaster.leAcType.EditValue = "A" Or gfrmClientMaster.leAcType.EditValue = "ACTIVE" Or gfrmClientMaster.leAcType.EditValue = "B05" Or gfrmClientMaster.leAcType.EditValue = "D" Then

                    ' The query comma-joins LMSCLIENTS to MMSCLTCHARGES on SRNO = mccode. It keeps
                    ' rows whose mobile matches the stored number and whose bdpid matches the
                    ' client code on the master form.
                    sSQL = " SELECT TRIM(SRNO) SRNO,TRIM(SCRIPCODE) SCRIPCODE,"
                    sSQL = sSQL & " TRIM(mc.leffectiveupto) BILLTILLDATE,"
                    sSQL = sSQL & " TRIM(LNAME) Name1,"
                    sSQL = sSQL & " TRIM(MOBILENO) Mobno,"
                    sSQL = sSQL & " TRIM(EMAILID) email,"
                    sSQL = sSQL & " TRIM(FLAG) Flag, "
                    sSQL = sSQL & " TRIM(m1.ACCOPENDATE) ACCOPENDATE,ADDRESS1,ADDRESS2,ADDRESS3,PANNo, "
                    sSQL = sSQL & " TRIM(m1.ACCTCAT) CATG  FROM LMSCLIENTS m1,"
                    sSQL = sSQL & " MMSCLTCHARGES mc WHERE "
                    sSQL = sSQL & " m1.SRNO = mc.mccode "
                    ' Single quotes are doubled before being embedded. For example, 98'76 becomes
                    ' '98''76' in the SQL text.
                    sSQL = sSQL & " AND m1.MOBILENO ='" & ctxtGenmobileno.Properties.AccessibleDescription.ToString().Trim.Replace("'", "''") & "'"
                    sSQL = sSQL & " AND bdpid='" & gfrmClientMaster.ctxtClientCode.Text.Trim().Replace("'", "''") & "'"
                    ' In online mode, a comma, a quote and a Rnd value are appended. The plain
                    ' query is logged, then encrypted with gOnline_Salt, and the same gbIOnline
                    ' flag is passed to ConnectandGetData.
                    If gbIOnline = 1 Then ' added on 23-OCT-2023
                        gEncrypted = Rnd()
                        sSQL = sSQL & ",'" & gEncrypted
                        Logger.WriteLog(LogCategory.SqlStatement, "E QRY 1" & sSQL)
                        sSQL = CommonCryptoEngine.EncryptSql(sSQL, gOnline_Salt)
                    End If
                    CheckDuplicate = ConnectandGetData(sSQL, gbIOnline)
                    CheckDuplicate.Dispose()

                    ' Any returned row triggers a notice, then the matching rows in a grid, then a
                    ' Yes/No prompt. No refocuses the field and ends validation. Yes lets the
                    ' remaining checks run.
                    If CheckDuplicate.Rows.Count > 0 Then
                        Dim result As DialogResult = XtraMessageBox.Show("This mobile no  exists for an Active Client " & vbCrLf & "Do you want to see the details ?  ", gblMessageCaption & " : " & Me.Text, MessageBoxButtons.OK)
                        ' The grid form is bound straight to the returned table, centred on this
                        ' control's form, shown modally, and disposed afterwards.
                        Dim frm As New frmdisplaygrid
                        frm.Text = "The Mobile No/ Email Id is already attached to the active client(s) mentioned below "
                        frm.grConClient.DataSource = CheckDuplicate
                        frm.StartPosition = FormStartPosition.CenterParent
                        frm.ShowDialog(Me)
                        frm.Dispose()
                        ' Answering Yes means the user accepts the duplicate and validation
                        ' continues to the gbImobno check.
                        If XtraMessageBox.Show("Details saved are not proper. Do you still want to proceed " & vbCrLf & "& take the risk of marking the client Inactive? ", gblMessageCaption & " : " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                            ctxtGenmobileno.Focus()
                            Exit Sub
                        End If
                    End If
                ElseIf gfrmClientMaster.leAcType.EditValue.ToString = "INACTIVE" Or gfrmClientMaster.leAcType.EditValue.ToString = "CLOSED" Or gfrmClientMaster.leAcType.EditValue.ToString = "B05" Or gfrmClientMaster.leAcType.EditValue.ToString = "D" Then

                    ' This branch compares EditValue.ToString, so INACTIVE and CLOSED accounts
                    ' reach the same duplicate lookup as the first branch.
                    sSQL = " SELECT TRIM(SRNO) SRNO,TRIM(SCRIPCODE) SCRIPCODE,"
                    sSQL = sSQL & " TRIM(mc.leffectiveupto) BILLTILLDATE,"
                    sSQL = sSQL & " TRIM(LNAME) Name1,"
                    sSQL = sSQL & " TRIM(MOBILENO) Mobno,"
                    sSQL = sSQL & " TRIM(EMAILID) email,"
                    sSQL = sSQL & " TRIM(FLAG) Flag, "
                    sSQL = sSQL & " TRIM(m1.ACCOPENDATE) ACCOPENDATE,ADDRESS1,ADDRESS2,ADDRESS3,PANNo, "
                    sSQL = sSQL & " TRIM(m1.ACCTCAT) CATG  FROM LMSCLIENTS m1,"
                    sSQL = sSQL & " MMSCLTCHARGES mc WHERE "
                    sSQL = sSQL & " m1.SRNO = mc.mccode "
                    sSQL = sSQL & " AND m1.MOBILENO ='" & ctxtGenmobileno.Properties.AccessibleDescription.ToString().Trim.Replace("'", "''") & "'"
                    sSQL = sSQL & " AND bdpid='" & gfrmClientMaster.ctxtClientCode.Text.Trim().Trim().Replace("'", "''") & "'"
                    If gbIOnline = 1 Then ' added on 23-OCT-2023
                        gEncrypted = Rnd()
                        sSQL = sSQL & ",'" & gEncrypted
                        Logger.WriteLog(LogCategory.SqlStatement, "E QRY 1" & sSQL)
                        sSQL = CommonCryptoEngine.EncryptSql(sSQL, gOnline_Salt)
                    End If
                    CheckDuplicate = ConnectandGetData(sSQL, gbIOnline)
                    CheckDuplicate.Dispose()

                    ' Only this branch checks for a Nothing table before reading Rows.
                    If Not IsNothing(CheckDuplicate) Then
                        If CheckDuplicate.Rows.Count > 0 Then
                            Dim result As DialogResult = XtraMessageBox.Show("This mobile no  exists for an Active Client " & vbCrLf & "Do you want to see the details ?  ", gblMessageCaption & " : " & Me.Text, MessageBoxButtons.OK)
                            Dim frm As New frmdisplaygrid
                            frm.Text = "The Mobile No/ Email Id is already attached to the active client(s) mentioned below "
                            frm.grConClient.DataSource = CheckDuplicate
                            frm.StartPosition = FormStartPosition.CenterParent
                            Dim result1 As DialogResult = frm.ShowDialog(Me)
                            frm.Dispose()
                            If XtraMessageBox.Show("Details saved are not proper. Do you still want to proceed " & vbCrLf & "& take the risk of marking the client Inactive? ", gblMessageCaption & " : " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                                ctxtGenmobileno.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                Else

                    ' Any account type not matched above falls through to this identical lookup.
                    sSQL = " SELECT TRIM(SRNO) SRNO,TRIM(SCRIPCODE) SCRIPCODE,"
                    sSQL = sSQL & " TRIM(mc.leffectiveupto) BILLTILLDATE,"
                    sSQL = sSQL & " TRIM(LNAME) Name1,"
                    sSQL = sSQL & " TRIM(MOBILENO) Mobno,"
                    sSQL = sSQL & " TRIM(EMAILID) email,"
                    sSQL = sSQL & " TRIM(FLAG) Flag, "
                    sSQL = sSQL & " TRIM(m1.ACCOPENDATE) ACCOPENDATE,ADDRESS1,ADDRESS2,ADDRESS3,PANNo, "
                    sSQL = sSQL & " TRIM(m1.ACCTCAT) CATG  FROM LMSCLIENTS m1,"
                    sSQL = sSQL & " MMSCLTCHARGES mc WHERE "
                    sSQL = sSQL & " m1.SRNO = mc.mccode "
                    sSQL = sSQL & " AND MOBILENO ='" & ctxtGenmobileno.Properties.AccessibleDescription.ToString().Trim.Replace("'", "''") & "'"
                    sSQL = sSQL & " AND bdpid='" & gfrmClientMaster.ctxtClientCode.Text.Trim().Replace("'", "''") & "'"
                    If gbIOnline = 1 Then ' added on 23-OCT-2023
                        gEncrypted = Rnd()
                        sSQL = sSQL & ",'" & gEncrypted
                        Logger.WriteLog(LogCategory.SqlStatement, "E QRY 1" & sSQL)
                        sSQL = CommonCryptoEngine.EncryptSql(sSQL, gOnline_Salt)
                    End If
                    CheckDuplicate = ConnectandGetData(sSQL, gbIOnline)
                    CheckDuplicate.Dispose()

                    If CheckDuplicate.Rows.Count > 0 Then
                        XtraMessageBox.Show("This mobile no  exists for an Active Client " & vbCrLf & "Do you want to see the details ?  ", gblMessageCaption & " : " & Me.Text, MessageBoxButtons.OK)
                        Dim frm As New frmdisplaygrid
                        frm.Text = "The Mobile No/ Email Id is already attached to the active client(s) mentioned below "
                        frm.grConClient.DataSource = CheckDuplicate
                        frm.StartPosition = FormStartPosition.CenterParent
                        frm.ShowDialog(Me)
                        frm.Dispose()
                        If XtraMessageBox.Show("Details saved are not proper. Do you still want to proceed " & vbCrLf & "& take the risk of marking the client Inactive? ", gblMessageCaption & " : " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then
                            ctxtGenmobileno.Focus()
                            Exit Sub
                        End If
                    End If

                End If
            End If

            ' In gbImobno mode there is one more lookup across all of LMSCLIENTS, with no bdpid or
            ' charges join. It compares the trimmed MOBILENO column with the stored number.
            If gCriteria(16) = gbImobno Then
                If gfrmClientMaster.leAcType.EditValue = "S" Or gfrmClientMaster.leAcType.EditValue = "CLOSED" Or gfrmClientMaster.leAcType.EditValue = "ACTIVE" Or gfrmClientMaster.leAcType.EditValue = "D" Then
                    Dim sQry As String = String.Empty
                    sQry = " SELECT TRIM(SRNO) SRNO FROM LMSCLIENTS WHERE "
                    sQry = sQry & " TRIM(MOBILENO) ='" & ctxtGenmobileno.Properties.AccessibleDescription.ToString().Trim.Replace("'", "''") & "'"
                    If gbIOnline = 1 Then
                        gEncrypted = Rnd()
                        ' The online-mode handling is the same as in the lookups above: append the
                        ' Rnd value, log, encrypt with gOnline_Salt.
                        sQry = sQry & ",'" & gEncrypted
                        Logger.WriteLog(LogCategory.SqlStatement, "E QRY 1" & sQry)
                        sQry = CommonCryptoEngine.EncryptSql(sQry, gOnline_Salt)
                    End If
                    Dim MobileExists As DataTable = ConnectandGetData(sQry, gbIOnline)
                    MobileExists.Dispose()
                    ' A match here only shows an OK message. Validation is not stopped and focus
                    ' is not moved back.
                    If MobileExists.Rows.Count > 0 Then
                        Dim result As DialogResult = XtraMessageBox.Show("This mobile no already exists for another client.", gblMessageCaption & " : " & Me.Text, MessageBoxButtons.OK)
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception from the late-bound property access, the dialogs or the queries is
            ' passed to ErrorHandler. The handler then ends without refocusing the field.
            ErrorHandler(ex, Nothing)
        End Try
    End Sub


#End Region
End Class
