' Handles the nominee and guardian grids and the nominee ID-proof pickers on this form. A
' relationship description typed into the guardian grid is looked up in the RELATIONSHIP table,
' and its id is written back into the same row. The PAN buttons either verify each selected row's
' PAN against its joined name and birth date or open frmPANDetails. The two Validating handlers
' fill the proof-number box from the PAN or UID box, or prompt for a value, and copy passport or
' licence numbers into the cdsl-named and nsdl-named boxes chosen by intAccType. Option Compare
' Text makes every = string test here ignore case, so a proof code of "p" matches "P".
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Picks where proof numbers are mirrored: 3 writes only the cdsl-named boxes, 5 only the
    ''' nsdl-named boxes, 6 or 7 both, and any other value writes neither.
    ''' </summary>
    Dim intAccType As Integer
    ''' <summary>
    ''' Shared by the grid handlers, each of which overwrites it for every selected row, so after a
    ''' loop it holds the last row handled.
    ''' </summary>
    Dim _focusedRowHandles As Integer

    Friend WithEvents leldshnomidproof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtldshnomuid As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' For each selected guardian row with non-blank editor text, the text is used as a
    ''' relationship description, and the first matching relationshipid is stored in that row's
    ''' grdRelid cell.
    ''' </summary>
    Private Sub repolenomguarRelid_EditValueChanged(sender As Object, e As EventArgs) Handles repolenomguarRelid.EditValueChanged
        Dim rowHandles() = CType(grvwcdslnmguardian, DevExpress.XtraGrid.Views.Base.ColumnView).GetSelectedRows()
        For Each row In rowHandles
            _focusedRowHandles = row
            If sender.text.Trim <> "" Then
                Dim ds1 As DataTable
                Dim relshipid As String = sender.text.Trim
                Dim strsql1 As String = "select relationshipid"
                strsql1 &= ",relationship"
                strsql1 &= " from RELATIONSHIP"
                ' Quotes are doubled so the description stays one SQL literal, e.g. Mother's side
                ' becomes 'Mother''s side'.
                strsql1 = strsql1 & " where relationshipDesc='" & relshipid.Replace("'", "''") & "'"
                strsql1 &= " order by relationshipid"
                ' Only for strDBType "S": a "|" and a random token are appended, the query is
                ' logged, and it is passed through CommonCryptoEngine.EncryptSql before
                ' sqlDataTable runs it. Other types send plain SQL.
                If strDBType = "S" Then
                    ' Rnd() yields a Single in [0,1), so the appended text changes on each call.
                    strSqlToken = CStr(Rnd())
                    strsql1 = strsql1 & "|" & strSqlToken
                    Logger.WriteLog(LogCategory.Debug, "Query: " & strsql1)
                    strsql1 = CommonCryptoEngine.EncryptSql(strsql1, "ENCRYPTION_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted Query: " & strsql1)
                End If
                ds1 = sqlDataTable(strsql1, strDBType)
                ' Exit Sub ends the whole handler, so rows after an unmatched one are left
                ' untouched, while earlier rows keep their new ids.
                If ds1.Rows.Count = 0 Then Exit Sub
                ' Because of the order by clause, row 0 holds the lowest matching relationshipid.
                CType(grvwcdslnmguardian, DevExpress.XtraGrid.Views.Base.ColumnView).SetRowCellValue(_focusedRowHandles, "grdRelid", ds1.Rows(0)("relationshipid").ToString.Trim)
            End If
        Next
    End Sub

    ''' <summary>
    ''' For each selected nominee row, when mysplash equals cTrue and the button text is not empty,
    ''' VerifyPanDetails receives the text, the first, middle and last names joined by "-" (names
    ''' "A", "" and "B" give "A--B"), an empty string, the birth date, strCheckersMakers, False and
    ''' "NomineeDetails". Otherwise frmPANDetails is set up and shown.
    ''' </summary>
    Private Sub repolenompanbut_Click(sender As Object, e As EventArgs) Handles repolenompanbut.Click
        Dim cmd_string As String = ""
        Try
            Dim rowHandles() = CType(grvwcdslnominee, DevExpress.XtraGrid.Views.Base.ColumnView).GetSelectedRows()
            For Each row In rowHandles
                _focusedRowHandles = row
                cmd_string = "NomineeDetails"
                ' VB And does not short-circuit, so both tests always run.
                If mysplash = cTrue And sender.text <> "" Then
                    Dim strPanResult As String = VerifyPanDetails(sender.text, grvwcdslnominee.GetRowCellValue(_focusedRowHandles, "grdNomname").ToString.Trim & "-" & grvwcdslnominee.GetRowCellValue(_focusedRowHandles, "grdNommname").ToString.Trim & "-" & grvwcdslnominee.GetRowCellValue(_focusedRowHandles, "grdNomlname").ToString.Trim, "", grvwcdslnominee.GetRowCellValue(_focusedRowHandles, "grdNmdob").ToString.Trim, strCheckersMakers, False, cmd_string)
                Else
                    frmPANDetails.SetParam("NomineeDetails", strCheckersMakers)
                    frmPANDetails.Show()
                End If
            Next

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the nominee button, but it reads the same column names from the guardian view.
    ''' </summary>
    Private Sub repolenomguarPan_Click(sender As Object, e As EventArgs) Handles repolenomguarPan.Click
        Dim cmd_string As String = ""
        Try
            Dim rowHandles() = CType(grvwcdslnmguardian, DevExpress.XtraGrid.Views.Base.ColumnView).GetSelectedRows()
            For Each row In rowHandles
                _focusedRowHandles = row
                cmd_string = "NomineeDetails"
                If mysplash = cTrue And sender.text <> "" Then
                    Dim strPanResult As String = VerifyPanDetails(sender.text, grvwcdslnmguardian.GetRowCellValue(_focusedRowHandles, "grdNomname").ToString.Trim & "-" & grvwcdslnmguardian.GetRowCellValue(_focusedRowHandles, "grdNommname").ToString.Trim & "-" & grvwcdslnmguardian.GetRowCellValue(_focusedRowHandles, "grdNomlname").ToString.Trim, "", grvwcdslnmguardian.GetRowCellValue(_focusedRowHandles, "grdNmdob").ToString.Trim, strCheckersMakers, False, cmd_string)
                Else
                    frmPANDetails.SetParam("NomineeDetails", strCheckersMakers)
                    frmPANDetails.Show()

                End If
            Next

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when the first nominee's proof type loses focus. P and U copy the PAN or UID number
    ''' into the proof box, while N and D expect a passport or licence number typed into it.
    ''' </summary>
    Private Sub leldnomidproof_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldnomidproof.Validating
        ctxtidproofno.Enabled = True
        If leldnomidproof.EditValue = "P" Then
            If ctxtldnomineepan.Text = "" Then
                ctxtidproofno.Text = "-"
                Dim result As System.Windows.Forms.DialogResult
                result = XtraMessageBox.Show("Kindly enter Nominee PAN")
                ' Focus goes to the proof box and then to the PAN box, so the PAN box keeps it.
                Dim focusProof As Boolean = ctxtidproofno.Focus()
                Dim focusPan As Boolean = ctxtldnomineepan.Focus()
            Else
                ctxtidproofno.Text = ctxtldnomineepan.Text
            End If
        ElseIf leldnomidproof.EditValue = "U" Then
            ' Only an empty UID box triggers the prompt here. The second-nominee handler also
            ' treats "-" as empty.
            If ctxtldnomuid.Text = "" Then
                ctxtidproofno.Text = "-"
                XtraMessageBox.Show("Kindly enter Nominee UID Number")
                ' Focus goes to the proof box here, not to the UID box.
                Dim focusProof As Boolean = ctxtidproofno.Focus()
            Else
                ctxtidproofno.Text = ctxtldnomuid.Text
            End If
        ElseIf leldnomidproof.EditValue = "N" Then
            ' Resets a number left over from the P or U choice, so that a copied PAN is not reused
            ' as a passport number.
            If ctxtidproofno.Text.Trim <> "" And (ctxtidproofno.Text.Trim = ctxtldnomineepan.Text.Trim Or ctxtidproofno.Text.Trim = ctxtldnomuid.Text.Trim) Then
                ctxtidproofno.Text = "-"
            End If
            ' A "-" does not count as empty, so no prompt appears and the "-" is mirrored as it
            ' is.
            If ctxtidproofno.Text.Trim = "" Then
                Dim result As System.Windows.Forms.DialogResult
                result = XtraMessageBox.Show("Kindly enter Passport Number")
                Dim focus1 As Boolean = ctxtidproofno.Focus()
            End If
            Select Case intAccType
                Case 3
                    ctxtcdslnomineePassport.Text = ctxtidproofno.Text
                Case 5
                    ctxtnsdlnmpassport.Text = ctxtidproofno.Text
                Case 6, 7
                    ctxtcdslnomineePassport.Text = ctxtidproofno.Text
                    ctxtnsdlnmpassport.Text = ctxtidproofno.Text
            End Select
        ElseIf leldnomidproof.EditValue = "D" Then
            ctxtidproofno.Enabled = True
            ' There is no non-blank test here. If the proof, PAN and UID boxes are all empty, the
            ' match holds and the box becomes "-", so the prompt below does not fire.
            If ctxtidproofno.Text.Trim = ctxtldnomineepan.Text.Trim Or ctxtidproofno.Text.Trim = ctxtldnomuid.Text.Trim Then
                ctxtidproofno.Text = "-"
            End If
            If ctxtidproofno.Text.Trim = "" Then
                Dim result As System.Windows.Forms.DialogResult
                result = XtraMessageBox.Show("Kindly enter Driving Licence No.")
                Dim focus1 As Boolean = ctxtidproofno.Focus()
            End If
            Select Case intAccType
                Case 3
                    ctxtcdslnomineeDriving.Text = ctxtidproofno.Text
                Case 5
                    ctxtnsdlnmdrivinglic.Text = ctxtidproofno.Text
                Case 6, 7
                    ctxtcdslnomineeDriving.Text = ctxtidproofno.Text
                    ctxtnsdlnmdrivinglic.Text = ctxtidproofno.Text
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the first nominee's handler, applied to the second nominee's boxes and mirror
    ''' fields.
    ''' </summary>
    Private Sub leldshnomidproof_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldshnomidproof.Validating
        ctxtidprof2.Enabled = True
        If leldshnomidproof.EditValue = "P" Then
            If ctxtldshnompan.Text.Trim = "" Then
                ctxtidprof2.Text = "-"
                ' Focus is set before the message box opens.
                Dim focusPan As Boolean = ctxtldshnompan.Focus()
                XtraMessageBox.Show("Kindly enter Nominee PAN")
            Else
                ctxtidprof2.Text = ctxtldshnompan.Text
            End If
        ElseIf leldshnomidproof.EditValue = "U" Then
            ' Here a "-" placeholder also counts as a missing UID.
            If ctxtldshnomuid.Text = "" Or ctxtldshnomuid.Text = "-" Then
                ctxtidprof2.Text = "-"
                Dim focusUid As Boolean = ctxtldshnomuid.Focus()
                XtraMessageBox.Show("Kindly enter Nominee UID Number")

            Else
                ctxtidprof2.Text = ctxtldshnomuid.Text
            End If
        ElseIf leldshnomidproof.EditValue = "N" Then
            ' Clears a PAN or UID number carried over from an earlier choice, as in the first
            ' nominee's N branch.
            If ctxtidprof2.Text.Trim <> "" And (ctxtidprof2.Text.Trim = ctxtldshnompan.Text.Trim Or ctxtidprof2.Text.Trim = ctxtldshnomuid.Text.Trim) Then
                ctxtidprof2.Text = "-"
            End If
            If ctxtidprof2.Text.Trim = "" Then
                Dim result As System.Windows.Forms.DialogResult
                result = XtraMessageBox.Show("Kindly enter Passport Number")

                Dim focus1 As Boolean = ctxtidprof2.Focus()

            End If
            Select Case intAccType
                Case 3
                    ctxtcdsl2ndnmpassport.Text = ctxtidprof2.Text
                Case 5
                    ctxtnsdl2ndnmpassportno.Text = ctxtidprof2.Text
                Case 6, 7
                    ctxtcdsl2ndnmpassport.Text = ctxtidprof2.Text
                    ctxtnsdl2ndnmpassportno.Text = ctxtidprof2.Text
            End Select
        ElseIf leldshnomidproof.EditValue = "D" Then
            ' As in the first handler, three empty boxes match each other and the proof box
            ' becomes "-".
            If ctxtidprof2.Text.Trim = ctxtldshnompan.Text.Trim Or ctxtidprof2.Text.Trim = ctxtldshnomuid.Text.Trim Then
                ctxtidprof2.Text = "-"
            End If
            If ctxtidprof2.Text.Trim = "" Then
                ' Setting "-" before the prompt means the mirror below writes "-" instead of an
                ' empty string.
                ctxtidprof2.Text = "-"
                Dim result As System.Windows.Forms.DialogResult
                result = XtraMessageBox.Show("Kindly enter Driving Licence No.")
                Dim focus1 As Boolean = ctxtidprof2.Focus()
            End If
            ' Mirrors the licence number by intAccType, using the same 3, 5 and 6 or 7 split as
            ' the passport branch.
            Select Case intAccType
                Case 3
                    ctxtcdsl2ndnmDriving.Text = ctxtidprof2.Text
                Case 5
                    ctxtnsdl2ndnmdrivinglic.Text = ctxtidprof2.Text
                Case 6, 7
                    ctxtcdsl2ndnmDriving.Text = ctxtidprof2.Text
                    ctxtnsdl2ndnmdrivinglic.Text = ctxtidprof2.Text
            End Select
        End If
    End Sub

End Class
