' Fills the inward or outward entry panel of the form from a client lookup, locks or unlocks those
' panels, and loads a transaction when a row of the inward grid is picked. FillSynergyDetails
' builds a query with clsCommon.setinwardclientdetail (mode 1 for a client code, 2 for sensitive)
' and runs it through CommonMod.GetData. It then writes the first row into the panel chosen by
' intInOutFlag, and on the inward side runs a mode 3 query to tick document rows and bind the
' document image. Option Compare Text makes every string = and <> in this file case-insensitive,
' including the mode and code checks.
Option Compare Text

Imports CCMService
Imports DevExpress.Data.Helpers
Imports DevExpress.Office.Services
Imports DevExpress.Utils.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LDimageClass

Partial Public Class frmInward
    Inherits XtraForm

#Region "Fill Details"
    ''' <summary>
    ''' Fills the active panel from the first matching row, or unlocks it for manual entry when
    ''' nothing matches; FromPage picks the lookup mode and ValCode is the value looked up.
    ''' </summary>
    Private Sub FillSynergyDetails(ByVal FromPage As String, ByVal ValCode As String)
        Try
            ' Nothing is filled while _ThreadFlag is set, and also when no form mode has been
            ' chosen yet.
            If _ThreadFlag = True Then
                Exit Sub
            End If
            Dim dtClientDetails As New DataTable
            If strFormMode = "" Then Exit Sub
            Dim QueryString As String = ""
            If FromPage = CommonMod.dbFields.ClientCode Then
                ' Only the client-code lookup passes the user's UserDetails(16) value; the
                ' sensitive lookup sends an empty string in that place.
                QueryString = clsCommon.setinwardclientdetail(CommonMod.usrKey, 1, ValCode, CStr(CommonMod.UserDetails(16)), CommonMod.DbSchema)
            ElseIf FromPage = CommonMod.dbFields.Sensitive Then
                QueryString = clsCommon.setinwardclientdetail(CommonMod.usrKey, 2, ValCode, "", CommonMod.DbSchema)
            End If
            dtClientDetails = CommonMod.GetData(QueryString, CommonMod.DbSchema)

            ' Only row 0 is read, so any extra matching rows are ignored.
            If dtClientDetails.Rows.Count > 0 Then
                ' A flag of 1 fills the inward panel; any other value falls to the outward branch.
                If intInOutFlag = 1 Then
                    If FromPage = CommonMod.dbFields.ClientCode Then
                        ' The client codes are kept only for a client-code lookup, so a sensitive
                        ' lookup leaves the previous strClientCode in place.
                        strClientCode = dtClientDetails.Rows(0)("PClientCode").ToString.Trim
                        strClientSpecificCode = dtClientDetails.Rows(0)("ClientSpecificCode").ToString
                    End If
                    ctxtInFirstName.Text = dtClientDetails.Rows(0)("DisplayName").ToString
                    ctxtInMiddleName.Text = dtClientDetails.Rows(0)("DisplayMiddleName").ToString
                    ctxtInLastName.Text = dtClientDetails.Rows(0)("LastNameEntity").ToString
                    ctxtInPAN.Text = dtClientDetails.Rows(0)("PANEntity").ToString
                    ddpinwarddob.Text = dtClientDetails.Rows(0)("DOI").ToString
                    ' In Sensitive mode the status box shows the sensitive-submit text instead of
                    ' a value from the row.
                    If strFormMode = CommonMod.dbFields.Sensitive Then
                        strSensitiveStatus = CommonMod.dbFields.Sensitive
                        ctxtInstatus.Text = CommonMod.dbFields.cmdSumbitsensitive
                    End If
                    ctxtInBranchCode.Text = dtClientDetails.Rows(0)("PBranchCode").ToString

                    ' The branch decides which column feeds the specific-code box, and that text
                    ' is then the key for the mode 3 document query and for Get_Incalldetails
                    ' below, so changing it changes which documents are matched.
                    If CommonMod.UserDetails(16) = branchCode.Default_branchCode Or CommonMod.UserDetails(16) = branchCode.Securities_branchCode Then
                        ctxtInAcSpecificCode.Text = (dtClientDetails.Rows(0)("ClientSpecificCode").ToString)
                    Else
                        ctxtInAcSpecificCode.Text = dtClientDetails.Rows(0)("ACSpcCode").ToString
                    End If
                    lblInBranchName.Text = dtClientDetails.Rows(0)("SBranchDes").ToString
                    ctxtInEmailID.Text = dtClientDetails.Rows(0)("PEmail").ToString
                    ctxtInresnumber.Text = dtClientDetails.Rows(0)("PSTDNo").ToString
                    ctxtInMobileno.Text = dtClientDetails.Rows(0)("PMnoOne").ToString
                    ctxtInOfficeno.Text = dtClientDetails.Rows(0)("POffNo").ToString
                    ' Keeps at most the first 10 characters of the trimmed open date.
                    sblblInAcOpendt.Text = Microsoft.VisualBasic.Strings.Left(dtClientDetails.Rows(0)("Account_Opendate").ToString().Trim(), 10)
                    leInAccountType.EditValue = dtClientDetails.Rows(0)("ClientStatus").ToString
                    leInAccountType.Text = dtClientDetails.Rows(0)("ClrStsDescription").ToString
                    ' The flag is False only when the exchange equals user.NSECode after trimming;
                    ' any other value, including an empty one, sets it True.
                    If dtClientDetails.Rows(0)("pExchange").ToString.Trim = user.NSECode Then
                        checkNSECMExchange = False
                    Else
                        checkNSECMExchange = True
                    End If
                    ' Called only after every inward field and checkNSECMExchange hold this
                    ' record's values.
                    checkdetailsFillForInward()
                    QueryString = clsCommon.setinwardclientdetail(CommonMod.usrKey, 3, ctxtInAcSpecificCode.Text.ToString().Trim(), "", CommonMod.DbSchema)
                    ' The first result table is replaced here, so every later read of
                    ' dtClientDetails sees the document rows.
                    dtClientDetails = CommonMod.GetData(QueryString, CommonMod.DbSchema)
                    If dtClientDetails.Rows.Count > 0 Then
                        ' Each returned CommandId is compared with every grid row, and matches get
                        ' Choose set to 1; for example, 3 returned rows against 10 grid rows is 30
                        ' comparisons. Rows are never set back to 0 here, so ticks from an earlier
                        ' load stay.
                        For intGVCavValueCRow As Integer = 0 To dtClientDetails.Rows.Count - 1
                            For GVCavValue As Integer = 0 To grvwDocDetail.RowCount - 1
                                If grvwDocDetail.GetRowCellValue(GVCavValue, ColCommand_IdDoc.FieldName).ToString.Trim = dtClientDetails.Rows(intGVCavValueCRow)("CommandId").ToString.Trim Then
                                    grvwDocDetail.SetRowCellValue(GVCavValue, colChoose_IdDoc.FieldName, 1)
                                End If
                            Next
                        Next
                        ' The old binding is cleared before the new one is added, because WinForms
                        ' rejects two bindings on the same control property. The new binding
                        ' follows the table's current row, which is its first.
                        piceditDoc.Image = Nothing
                        piceditDoc.DataBindings.Clear()
                        piceditDoc.DataBindings.Add(New Binding(CommonMod.dbFields.Image, dtClientDetails, CommonMod.dbFields.Data))
                    End If
                    ' The inward call history is keyed by the specific code just chosen by branch.
                    Get_Incalldetails(ctxtInAcSpecificCode.Text.ToString().Trim(), "I"c)
                Else
                    ctxtOutFirstname.Text = dtClientDetails.Rows(0)("DisplayName").ToString
                    ctxtOutMiddleName.Text = dtClientDetails.Rows(0)("DisplayMiddleName").ToString
                    ctxtOutLastName.Text = dtClientDetails.Rows(0)("LastNameEntity").ToString
                    ctxtOutPAN.Text = dtClientDetails.Rows(0)("PANEntity").ToString
                    ' On the outward side the sensitive status comes from the row's pSensitive
                    ' value, not from the form mode.
                    strSensitiveStatus = dtClientDetails.Rows(0)("pSensitive").ToString
                    ctxtoutstatus.Text = dtClientDetails.Rows(0)("Description").ToString
                    ctxtOutBranchCode.Text = dtClientDetails.Rows(0)("PBranchCode").ToString
                    lblOutBranchName.Text = dtClientDetails.Rows(0)("SBranchDes").ToString
                    ctxtOutEmailID.Text = dtClientDetails.Rows(0)("PEmail").ToString
                    ctxtOutresnumber.Text = dtClientDetails.Rows(0)("PSTDNo").ToString
                    ctxtOutMobileno.Text = dtClientDetails.Rows(0)("PMnoOne").ToString
                    ctxtOutOfficeno.Text = dtClientDetails.Rows(0)("POffNo").ToString
                    sblblOutAcOpendt.Text = Microsoft.VisualBasic.Strings.Left(dtClientDetails.Rows(0)("Account_Opendate").ToString().Trim(), 10)
                    ' The outward path looks up call details by the outward form code, not by the
                    ' client code, while still passing the inward flag "I".
                    Get_Incalldetails(ctxtOutFormcode.Text.ToString().Trim(), "I"c)
                    ' After a successful outward fill the panel is locked so the loaded values are
                    ' not edited.
                    setOutControlEnableDisable(False)
                End If
            Else

                If intInOutFlag = 1 Then
                    ' With no match, document type 1 in Sensitive mode still marks the record
                    ' sensitive; either way the panel is unlocked for manual entry.
                    If leInDocumentType.GetColumnValue(CommonMod.dbFields.DocumentID).ToString.Trim = 1 And strFormMode = CommonMod.dbFields.Sensitive Then
                        strSensitiveStatus = CommonMod.dbFields.Sensitive
                        ctxtInstatus.Text = CommonMod.dbFields.cmdSumbitsensitive
                    End If
                    setOutControlEnableDisable(True)
                Else
                    If leOutDocumentType.GetColumnValue(CommonMod.dbFields.DocumentID).ToString.Trim = 1 And strFormMode = CommonMod.dbFields.Sensitive Then
                        strSensitiveStatus = CommonMod.dbFields.Sensitive
                        ctxtoutstatus.Text = CommonMod.dbFields.cmdSumbitsensitive
                    End If
                    setOutControlEnableDisable(True)
                End If
                ' Only the default and securities branches get the not-found message and focus
                ' back on the client code box; other branches just get unlocked fields.
                If CommonMod.UserDetails(16) = branchCode.Default_branchCode Or CommonMod.UserDetails(16) = branchCode.Securities_branchCode Then
                    XtraMessageBox.Show(FormMessages.enmSettelmentNoFound, CommonMod.dbFields.MessageCaption & Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    If intInOutFlag = 1 Then ctxtInClientCode.Focus() Else ctxtOutClientCode.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Any failure is shown to the user through ShowException and not passed to the caller.
            ShowException(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables the panel selected by intInOutFlag. The outward header controls are
    ''' toggled only in outward entry mode, and a flag other than 1 or 2 leaves both panels
    ''' unchanged.
    ''' </summary>
    Private Sub setOutControlEnableDisable(ByVal blnEnable As Boolean)
        Try
            If blnOutEntryMode Then
                ctxtoutInNo.Enabled = blnEnable
                leOutAccountType.Enabled = blnEnable
                leOutDocumentType.Enabled = blnEnable
                ctxtOutFormcode.Enabled = blnEnable
                ctxtOutClientCode.Enabled = blnEnable
            End If
            If intInOutFlag = 1 Then
                ctxtInClientCode.Enabled = blnEnable
                ctxtInFirstName.Enabled = blnEnable
                ctxtInMiddleName.Enabled = blnEnable
                ctxtInLastName.Enabled = blnEnable
                ctxtInPAN.Enabled = blnEnable
                ctxtInBranchCode.Enabled = blnEnable
                ctxtInEmailID.Enabled = blnEnable
                ctxtInresnumber.Enabled = blnEnable
                ctxtInMobileno.Enabled = blnEnable
                ctxtInOfficeno.Enabled = blnEnable
                ctxtInRM.Enabled = blnEnable
                ' The status box stays disabled whatever blnEnable is, because its text is set
                ' only in code.
                ctxtInstatus.Enabled = False
                ctxtInSM.Enabled = blnEnable
            ElseIf intInOutFlag = 2 Then
                ctxtOutClientCode.Enabled = blnEnable
                ctxtOutFirstname.Enabled = blnEnable
                ctxtOutMiddleName.Enabled = blnEnable
                ctxtOutLastName.Enabled = blnEnable
                ctxtOutPAN.Enabled = blnEnable
                ctxtOutBranchCode.Enabled = blnEnable
                ctxtOutEmailID.Enabled = blnEnable
                ctxtOutresnumber.Enabled = blnEnable
                ctxtOutMobileno.Enabled = blnEnable
                ctxtOutOfficeno.Enabled = blnEnable
                ctxtOutRM.Enabled = blnEnable
                ctxtoutstatus.Enabled = False
                ctxtOutSM.Enabled = blnEnable
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the middle name on click when it still holds the InstCode value, compared without
    ''' regard to case.
    ''' </summary>
    Private Sub ctxtInMiddleName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtInMiddleName.Click
        Try
            If ctxtInMiddleName.Text.Trim = CommonMod.dbFields.InstCode Then
                ctxtInMiddleName.Text = String.Empty
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same clearing for the last name against BSECode; this handler has no Try, so an error here
    ''' is not routed to ShowException.
    ''' </summary>
    Private Sub ctxtInLastName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtInLastName.Click
        If ctxtInLastName.Text.Trim = CommonMod.dbFields.BSECode Then
            ctxtInLastName.Text = String.Empty
        End If
    End Sub
    ''' <summary>
    ''' Loads the double-clicked transaction. Nothing happens in Sensitive or NonSensitive mode, or
    ''' when the grid's first column is not the transaction number.
    ''' </summary>
    Private Sub grvwInwardDetails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwInwardDetails.DoubleClick
        Try
            If strFormMode <> CommonMod.dbFields.Sensitive And strFormMode <> CommonMod.dbFields.NonSensitive Then
                Dim rowHandle As Integer = grvwInwardDetails.FocusedRowHandle
                ' Negative handles, such as group rows or no focused row, are skipped.
                If rowHandle < 0 Then
                    Exit Sub
                End If
                If grvwInwardDetails.Columns(0).FieldName <> clminTransactionNo.FieldName Then
                    Exit Sub
                End If
                If grvwInwardDetails.GetRowCellValue(rowHandle, clminTransactionNo.FieldName).ToString.Trim <> "" Then
                    DisplayInwardRecords(CStr(grvwInwardDetails.GetRowCellValue(rowHandle, clminTransactionNo.FieldName)))
                    ' Only the double-click loads the rejected remarks; the arrow-key path below
                    ' does not.
                    ctxtRejectedRemarks(CStr(grvwInwardDetails.GetRowCellValue(rowHandle, clminTransactionNo.FieldName)))
                    ' The navigator is set to the data source index of the grid row, so both
                    ' point at the same record.
                    DnFillDisplayIn.Position = grvwInwardDetails.GetDataSourceRowIndex(rowHandle)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the transaction the arrow key is moving to, so the display updates while the user
    ''' steps through the grid in the same modes where double-click works.
    ''' </summary>
    Private Sub grvwInwardDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwInwardDetails.KeyDown
        Dim rowHandle As Integer
        Try
            If strFormMode <> CommonMod.dbFields.Sensitive And strFormMode <> CommonMod.dbFields.NonSensitive Then
                If e.KeyCode = Keys.Down Then
                    ' KeyDown fires before focus moves, so the target is the focused row plus or
                    ' minus one; for example, row 4 with Down gives 5.
                    rowHandle = grvwInwardDetails.FocusedRowHandle + 1
                ElseIf e.KeyCode = Keys.Up Then
                    rowHandle = grvwInwardDetails.FocusedRowHandle - 1
                Else
                    Exit Sub
                End If
                ' Moving past either end does nothing; row 0 with Up gives -1 and exits.
                If rowHandle < 0 Or rowHandle >= grvwInwardDetails.RowCount Then
                    Exit Sub
                End If
                If grvwInwardDetails.Columns(0).FieldName <> clminTransactionNo.FieldName Then
                    Exit Sub
                End If
                ' A blank transaction number is ignored, the same as on double-click.
                If grvwInwardDetails.GetRowCellValue(rowHandle, clminTransactionNo.FieldName).ToString.Trim <> "" Then
                    DisplayInwardRecords(CStr(grvwInwardDetails.GetRowCellValue(rowHandle, clminTransactionNo.FieldName)))
                    DnFillDisplayIn.Position = grvwInwardDetails.GetDataSourceRowIndex(rowHandle)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

    Private Sub grvwInwardDetails_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grvwInwardDetails.MouseDown
        Try
        Catch ex As Exception
            ShowException(ex, Me)
        End Try
    End Sub

#End Region
End Class
