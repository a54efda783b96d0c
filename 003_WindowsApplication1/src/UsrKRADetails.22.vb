' Event handlers for a partial user control that edits KRA details. Enter and row validation on
' the director grid append numbered rows, and a status lookup loads its list from the database the
' first time its handle is created. The address-proof editors adjust the reference-id length,
' check Aadhaar-style ids and copy values into the PFR fields and into
' UC.SharedDetails.loUsrLDDetails. Every non-empty handler except the lookup loader exits at once
' when UC.SharedDetails.GMNLoginuser is empty, and Option Compare Text makes the string
' comparisons below case-insensitive.
Option Compare Text

Imports System.Data
Imports System.Windows.Forms
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.RightsProxy
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.CommonGroup


Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Enter on the fhkradirectordin column of the last row appends a row whose fldirrowid is one
    ''' more than the row above, so a previous id of 3 gives 4.
    ''' </summary>
    Private Sub grvwkradirector_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwkradirector.KeyDown
        If UC.SharedDetails.GMNLoginuser = "" Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            If grvwkradirector.FocusedColumn.FieldName = "fhkradirectordin" Then
                ' A row is appended only when the last row is focused.
                If grvwkradirector.FocusedRowHandle = grvwkradirector.RowCount - 1 Then
                    grvwkradirector.AddNewRow()
                    grvwkradirector.UpdateCurrentRow()
                    ' Focus is moved back to the new last row so the next line writes into it and
                    ' reads the previous id from the handle one below.
                    grvwkradirector.FocusedRowHandle = grvwkradirector.RowCount - 1
                    grvwkradirector.SetRowCellValue(grvwkradirector.FocusedRowHandle, "fldirrowid", grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle - 1, "fldirrowid") + 1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For the fhkradclno column the handler returns without touching e.Cancel. For any other
    ''' column, editing is cancelled while the fourth column (Columns(3)) of the focused row is
    ''' blank.
    ''' </summary>
    Private Sub grvwkradirector_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvwkradirector.ShowingEditor
        If UC.SharedDetails.GMNLoginuser = "" Then
            Exit Sub
        End If
        If grvwkradirector.FocusedColumn.FieldName = "fhkradclno" Then
            Exit Sub
        Else
            ' Convert.ToString maps a Nothing or DBNull cell to an empty string, so an empty cell
            ' also cancels the editor.
            If Convert.ToString(grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle, grvwkradirector.Columns(3))).Trim() = "" Then
                e.Cancel = True
            Else
                e.Cancel = False
            End If
        End If
    End Sub
    Private Sub grvwkradirector_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwkradirector.ValidateRow
        If UC.SharedDetails.GMNLoginuser = "" Then
            Exit Sub
        End If
        ' Leaving validation on the director name column of the last row appends a new row and
        ' focuses it.
        If grvwkradirector.FocusedColumn.FieldName = "fhkradirectorname" Then
            If grvwkradirector.FocusedRowHandle = grvwkradirector.RowCount - 1 Then
                grvwkradirector.AddNewRow()
                ' Committing the appended row makes RowCount include it before focus moves to
                ' RowCount - 1.
                Dim valid As Boolean = grvwkradirector.UpdateCurrentRow()
                grvwkradirector.FocusedRowHandle = grvwkradirector.RowCount - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The lookup is filled only while its DataSource is still Nothing, so a recreated handle does
    ''' not add the Code and Description columns a second time.
    ''' </summary>
    Private Sub lethkraresstatus_HandleCreated(sender As Object, e As EventArgs) Handles lethkraresstatus.HandleCreated
        Dim strSql As String = ""
        Dim encryptsql As String = ""
        Try
            If lethkraresstatus.Properties.DataSource Is Nothing Then
                Select Case 1
                    Case 1
                        strSql = "SELECT fhkrastcode,fhkrastdesc FROM tblfhkraresstatus"
                        ' For DBType 1 the query is logged and passed through
                        ' CommonCryptoEngine.EncryptSql before GetDbData runs it. Other database
                        ' types send the SQL text unchanged.
                        If UC.DBType = 1 Then
                            UC.MonthId = Rnd()
                            strSql = strSql + "" + UC.MonthId
                            Logger.WriteLog(LogCategory.ErrorNumber, "Lookup Query" & strSql)
                            strSql = CommonCryptoEngine.EncryptSql(strSql, "<sql-encryption-key>")
                        End If
                End Select
                With lethkraresstatus
                    .Properties.DataSource = GetDbData(strSql, UC.CS, UC.DBPath, UC.dbinfo(0), encryptsql, UC.DBType).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim RQMRstscode As Integer = .Properties.Columns.Add(New LookUpColumnInfo("fhkrastcode", 20, "Code"))
                    Dim RQMRstsdesc As Integer = .Properties.Columns.Add(New LookUpColumnInfo("fhkrastdesc", 20, "Description"))
                    ' The user sees fhkrastdesc while EditValue holds fhkrastcode, whose column is
                    ' hidden just below.
                    .Properties.DisplayMember = "fhkrastdesc"
                    .Properties.ValueMember = "fhkrastcode"

                    .Properties.Columns("fhkrastcode").Visible = False

                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Any failure while loading is shown through UC.ShowError instead of leaving the
            ' handle-creation event.
            UC.ShowError(ex, Nothing)

        End Try
    End Sub

    Private Sub lefhkracorraddressproof_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lefhkracorraddressproof.TextChanged

    End Sub

    ''' <summary>
    ''' One Validated handler serves four correspondence-address controls and branches on
    ''' sender.Name, which is read late-bound from the Object parameter. CorrAddressChanged runs for
    ''' each of them.
    ''' </summary>
    Private Sub lefhkracorraddressproof_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles ctxtfhkracorrrefid.Validated, lefhkracorraddressstate.Validated, lefhkracorraddressproof.Validated, ddpfhkracorrproofdt.Validated
        Try
            If UC.SharedDetails.GMNLoginuser = "" Then
                Exit Sub
            End If

            If sender.Name = "" Then
                CorrAddressProofChanged()
            End If
            CorrAddressChanged()

            ' When the proof reads "AADHAR CARD No" the reference id is limited to 12 characters,
            ' and any other proof allows 100. Tag is set to "9" in both cases.
            If sender.Name = "lefhkracorraddressproof" Then
                If lefhkracorraddressproof.Text.ToString().Trim() = "AADHAR CARD No" Then
                    ctxtfhkracorrrefid.Properties.Tag = "9"
                    ctxtfhkracorrrefid.Properties.MaxLength = 12
                Else
                    ctxtfhkracorrrefid.Properties.Tag = "9"
                    ctxtfhkracorrrefid.Properties.MaxLength = 100
                End If
            ElseIf sender.Name = "ctxtfhkracorrrefid" Then
                ' An Aadhaar reference id is rejected if it contains seven zeros in a row. Unless
                ' logininfo(16) is one of the three professional categories, it is also rejected
                ' when shorter than 12 characters. Each rejection warns, refocuses the box and
                ' stops.
                If lefhkracorraddressproof.Text.ToString().Trim() = "AADHAR CARD No" Then
                    Dim SevenPos As Integer
                    SevenPos = InStr(sender.Text, "0000000")
                    If SevenPos > 0 Then
                        XtraMessageBox.Show("Reference Id Invalid....", "Warning")
                        sender.Focus()
                        Exit Sub
                    Else
                        If ((UC.logininfo(16) <> "PROFESSIONAL") And (UC.logininfo(16) <> "NAC PROFESSIONAL") And (UC.logininfo(16) <> "NR LLP")) Then
                            If sender.Text.Trim.ToString.Length < 12 Then
                                XtraMessageBox.Show("Aadhar Id Invalid....", "Warning")
                                sender.Focus()
                                Exit Sub
                            End If
                        End If

                        If UC.logininfo(16) = "AADHAAR" Then
                            ' Removing every copy of the first character leaves nothing only when
                            ' all characters match, so "111111111111" is rejected for the AADHAAR
                            ' category.
                            If Replace(ctxtfhkracorrrefid.Text, ctxtfhkracorrrefid.Text.Substring(0, 1), "").Trim.Length = 0 Then
                                Dim add As DialogResult = XtraMessageBox.Show("Aadhar ID Should not Start with the Same Character", "Warning")
                                Dim foc As Boolean = ctxtfhkracorrrefid.Focus()
                                Exit Sub
                            End If
                        End If

                    End If
                End If
            End If

        Catch ex As Exception
            UC.ShowError(ex, Nothing)
        End Try

    End Sub

    Private Sub lefhkracorraddressproof_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkracorraddressproof.Validating
        If UC.SharedDetails.GMNLoginuser = "" Then
            Exit Sub
        End If
        ' Any entity other than "INDIAN" gets an IsNotBlank rule on the correspondence proof
        ' through DxValidationProvider1.
        If ctxtfhkraentity.Text.Trim() <> "INDIAN" Then
            Dim valid As New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule()
            valid.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
            valid.ErrorText = "Correspondence address proof is necessary,Cannot be blank"
            DxValidationProvider1.SetValidationRule(lefhkracorraddressproof, valid)
        End If


        ' A non-blank correspondence proof is copied, value and text, into the PFR proof editor,
        ' so the PFR proof starts out the same.
        If Convert.ToString(lefhkracorraddressproof.EditValue).Trim() <> "" Then
            lefhkraPFRAddproof.EditValue = lefhkracorraddressproof.EditValue
            lefhkraPFRAddproof.Text = lefhkracorraddressproof.Text.ToString().Trim()
        End If

    End Sub

    ''' <summary>
    ''' The PFR reference id is mirrored into the matching field of loUsrLDDetails, chosen by the
    ''' proof's EditValue. "UID/AADHAAR" goes into ctxtldrationcardno, and any unlisted proof copies
    ''' nothing.
    ''' </summary>
    Private Sub ctxtfhkraPFRrefid_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraPFRrefid.Validating
        Try
            If UC.SharedDetails.GMNLoginuser = "" Then
                Exit Sub
            End If
            Select Case Convert.ToString(lefhkraPFRAddproof.EditValue).Trim
                Case "PASSPORT"
                    UC.SharedDetails.loUsrLDDetails.ctxtldpassportnumber.Text = ctxtfhkraPFRrefid.Text
                Case "DRIVING LICENSE"
                    UC.SharedDetails.loUsrLDDetails.ctxtlddrivinglicensenumber.Text = ctxtfhkraPFRrefid.Text
                Case "VOTER ID"
                    UC.SharedDetails.loUsrLDDetails.ctxtldvoterid.Text = ctxtfhkraPFRrefid.Text
                Case "UID/AADHAAR"
                    UC.SharedDetails.loUsrLDDetails.ctxtldrationcardno.Text = ctxtfhkraPFRrefid.Text
            End Select
            ' This check reads the display Text rather than EditValue, so it can copy the id into
            ' ctxtfhkraadharno whether or not the Select Case above matched.
            If lefhkraPFRAddproof.Text.ToString().Trim() = "AADHAR CARD No" Then
                ctxtfhkraadharno.Text = ctxtfhkraPFRrefid.Text
            End If

        Catch ex As Exception
            UC.ShowError(ex, Nothing)
        End Try
    End Sub

End Class
