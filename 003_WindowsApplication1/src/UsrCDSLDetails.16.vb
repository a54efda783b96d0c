' Handles events of a CDSL details editor that sits on a client master form reached through
' ObjFrmClientMaster, checking holder, nominee and mobile entries and keeping two grids in step.
' Most handlers return at once while ObjFrmClientMaster.SDSLCliCode is empty, and every one sends
' exceptions to ErrorLog instead of letting them reach the form. The holder grid and the POA grid
' grow together: each name validation that gets past its checks adds a row to both, after
' refilling the parent form's shared title list that the POA grid's first column edits with.
' Mobile numbers follow a check, store, mask path so the real number lives in the editor's Tag.
' Option Compare Text makes every = string test here case-insensitive, so "india" matches "INDIA".
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Reference to the holder grid's data source as of the last second-holder validation that
    ''' added rows; it starts as Nothing, so while the grid has no data source the Is test matches
    ''' and no rows are added.
    ''' </summary>
    Private mv_SecondHolderRowSource As Object = Nothing

    ''' <summary>
    ''' Text edits on the occupation editor are passed to its EditValueChanged handler, so typing
    ''' runs the same logic as picking a value.
    ''' </summary>
    Private Sub lecdsloccupation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdsloccupation.TextChanged
        Try
            lecdsloccupation_EditValueChanged(sender, e)
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Offers to copy a row's sms_id down the grid when the row is validated. Example: with five
    ''' rows and row 1 validated holding a serial and an id, the loop visits rows 2 to 4 and writes
    ''' the id into each whose sms_serial is not blank. A row with a serial but no id gets an alert
    ''' instead and nothing is copied.
    ''' </summary>
    Private Sub grVwcdslsmsinfo_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwcdslsmsinfo.ValidateRow
        Dim lv_RowHandle, lv_i, lv_Start As Integer
        Dim lv_Dpid As String = ""

        Try
            If ObjFrmClientMaster.SDSLCliCode = "" Then
                Exit Sub
            End If
            ' While fls is True the handler does nothing.
            If fls Then
                Exit Sub
            End If
            ' A negative handle, such as the new-item row, is read as is and has no later rows.
            lv_RowHandle = CType(e, DevExpress.XtraGrid.Views.Base.RowEventArgs).RowHandle
            lv_Start = lv_RowHandle + 1
            If lv_RowHandle < 0 Then
                lv_Start = grVwcdslsmsinfo.RowCount
            End If
            ' Calling ToString on a cell value of Nothing throws, which ends in the Catch and
            ' ErrorLog rather than a prompt.
            If grVwcdslsmsinfo.GetRowCellValue(lv_RowHandle, "sms_serial").ToString().Trim() <> "" Then
                If RTrim(grVwcdslsmsinfo.GetRowCellValue(lv_RowHandle, "sms_id").ToString()) <> "" Then
                    lv_Dpid = grVwcdslsmsinfo.GetRowCellValue(lv_RowHandle, "sms_id").ToString()
                    ' Declining the prompt leaves later rows unchanged; the id is copied only on
                    ' Yes.
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to copy the upper record now ?", "MyCompany", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For lv_i = lv_Start To grVwcdslsmsinfo.RowCount - 1
                            If grVwcdslsmsinfo.GetRowCellValue(lv_i, "sms_serial").ToString().Trim() <> "" Then
                                grVwcdslsmsinfo.SetRowCellValue(lv_i, "sms_id", lv_Dpid.ToString())
                            End If
                        Next
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Please enter Mobile number !!", "Alert!")
                End If
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslmasterpoa_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwcdslmasterpoa.RowCellClick
        Try
            ' The image name comes from the focused row, not from e.RowHandle.
            ObjFrmClientMaster.ShowscannedBosign(grvwcdslmasterpoa.GetRowCellValue(grvwcdslmasterpoa.FocusedRowHandle, "DocImageName").ToString(), 0, "I", "")
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when the second holder's first name is validated; blank text stops here, so an empty
    ''' field never adds rows.
    ''' </summary>
    Private Sub ctxtcdslshfirstname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslshfirstname.Validating
        Try
            If ObjFrmClientMaster.SDSLCliCode = "" Then
                Exit Sub
            End If
            If sender.Text.ToString.Trim = "" Then Exit Sub

            ' The title list lives on the parent form and is shared, so this call leaves only
            ' Select and Mr. for the POA grid until the third-holder check refills it with Mrs. as
            ' well.
            ObjFrmClientMaster.lecdsltitle.Items.Clear()
            ObjFrmClientMaster.lecdsltitle.Items.AddRange(New Object() {
                         New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Select", "Select", 0),
                         New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Mr.", "Mr.", 1)})
            ' The first validation with non-blank text appends one row to each grid, once for each
            ' holder list bound to the holder grid (a client loaded or set up anew binds another).
            If grvwcdslholder.DataSource Is mv_SecondHolderRowSource Then Exit Sub
            mv_SecondHolderRowSource = grvwcdslholder.DataSource
            grvwcdslholder.AddNewRow()
            ' AddNewRow starts a new row, and focus is then set to the last row index.
            grvwcdslholder.FocusedRowHandle = grvwcdslholder.RowCount - 1
            grvwcdslmasterpoa.Columns(0).ColumnEdit = ObjFrmClientMaster.lecdsltitle
            grvwcdslmasterpoa.AddNewRow()
            grvwcdslmasterpoa.FocusedRowHandle = grvwcdslmasterpoa.RowCount - 1

        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same row-adding path as for the second holder, but with no data-source check, so each
    ''' validation of non-blank text while a second-holder name is present adds another row to each
    ''' grid.
    ''' </summary>
    Private Sub ctxtcdslthfirstname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslthfirstname.Validating
        Try
            If ObjFrmClientMaster.SDSLCliCode = "" Then Exit Sub

            If sender.Text.ToString.Trim = "" Then Exit Sub
            ' The joint holder's entry needs the second holder's first name. Without it, no rows
            ' are added and the field text is cleared if the user cancels.
            If ctxtcdslshfirstname.Text.Trim = "" Then
                Dim DR As Windows.Forms.DialogResult
                DR = XtraMessageBox.Show("Joint Holder1 mandate under CDSL. Do you want to cancel ?", "CDSL mandate Info", MessageBoxButtons.YesNo)
                If DR = DialogResult.Yes Then sender.Text = ""

                Exit Sub
            Else
                ObjFrmClientMaster.lecdsltitle.Items.Clear()
                ObjFrmClientMaster.lecdsltitle.Items.AddRange(New Object() {
                             New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Select", "Select", 0),
                             New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Mr.", "Mr.", 1),
                             New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Mrs.", "Mrs.", 2)})
                grvwcdslholder.AddNewRow()
                grvwcdslholder.FocusedRowHandle = grvwcdslholder.RowCount - 1
                grvwcdslmasterpoa.Columns(0).ColumnEdit = ObjFrmClientMaster.lecdsltitle
                grvwcdslmasterpoa.AddNewRow()
                grvwcdslmasterpoa.FocusedRowHandle = grvwcdslmasterpoa.RowCount - 1

            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtcdslnomineelastname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslnomineelastname.Validating
        Try
            If ObjFrmClientMaster.SDSLCliCode = "" Then
                Exit Sub
            End If
            If ctxtcdslnomineefirstname.Text.Trim <> "" Then
                ' With a nominee first name given, a blank last name cancels validation and keeps
                ' focus here until it is filled; with no first name the field may stay empty.
                If ctxtcdslnomineelastname.Text.Trim = "" Then
                    Dim DR As DialogResult
                    DR = XtraMessageBox.Show("Please Enter Lastname !!", "Mandatory Field")
                    e.Cancel = True
                    ctxtcdslnomineelastname.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    Private Sub chkcdslallwsms_CheckStateChanged(sender As Object, e As System.EventArgs) Handles chkcdslallwsms.CheckStateChanged
        Try
            If ObjFrmClientMaster.SDSLCliCode = "" Then
                Exit Sub
            End If
            ' Only a full Checked state enables the three mobile boxes and the SMS email box;
            ' Unchecked and Indeterminate both disable them.
            If chkcdslallwsms.CheckState = CheckState.Checked Then
                ctxtcdslmobile1.Enabled = True
                ctxtcdslmobile2.Enabled = True
                ctxtcdslmobile3.Enabled = True
                ctxtcdslEmailforSMS.Enabled = True
            Else
                ctxtcdslmobile1.Enabled = False
                ctxtcdslmobile2.Enabled = False
                ctxtcdslmobile3.Enabled = False
                ctxtcdslEmailforSMS.Enabled = False
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves five mobile editors; sender is late-bound, so Text, EditValue and
    ''' Properties resolve at run time on whichever editor raised the event.
    ''' </summary>
    Private Sub ctxtcdslshmoboleno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslmobile1.Validating, ctxtcdslmobile2.Validating, ctxtcdslmobile3.Validating, ctxtcdslshmoboleno.Validating, ctxtcdslthmoboleno.Validating
        Try
            If ObjFrmClientMaster.SDSLCliCode = "" Then Exit Sub
            ' A blank entry or a single zero clears the stored number in Tag, so no earlier number
            ' stays behind.
            If sender.Text = "0" Or sender.Text = "" Then
                sender.Properties.Tag = ""
                Exit Sub
            End If

            If lecdslshcountry.Text = "INDIA" Or lecdslthcountry.Text = "INDIA" Then
                ' When either holder's country is India, any length other than 10 fails, for
                ' example 9 or 11 digits, unless UserDetails(16) equals "52".
                If (sender.Text.ToString.Length > 10 _
                    Or sender.Text.ToString.Length < 10) And
                    UserDetails(16) <> "52" Then

                    Dim DR As DialogResult

                    DR = XtraMessageBox.Show("Incorrect Mobile No!!", "Incorrect Mobile No")

                    e.Cancel = True
                    sender.Focus()
                End If
            End If
            ' Text that already contains an X is taken as masked and skips the check; IndexOf is
            ' case-sensitive even under Option Compare Text, so a lowercase x does not count.
            If sender.EditValue.IndexOf("X") < 0 Then
                Dim lc_objcheck As New LDcommonFunctions
                If sender.Text <> "" Then
                    ' A failed LD_MobileCheck cancels validation and moves focus back. The number
                    ' is not stored or masked.
                    If lc_objcheck.LD_MobileCheck(sender.EditValue) = False Then
                        e.Cancel = True
                        sender.Focus()
                        lc_objcheck = Nothing
                        Exit Sub
                    End If
                End If
                ' The raw number goes into Tag before the display is replaced by MaskMobileNo's
                ' output, so after this step the number is held only in Tag and the editor shows
                ' the masked form.
                sender.Properties.Tag = sender.EditValue
                sender.EditValue = MaskMobileNo("XXXXXX", sender.Properties.Tag)
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtcdslnomineefirstname_TextChanged(sender As Object, e As EventArgs) Handles ctxtcdslnomineefirstname.TextChanged
        Try
            If ObjFrmClientMaster.SDSLCliCode = "" Then
                Exit Sub
            End If
            ' Each text change with non-blank text calls Setmandatory for the nominee city editor,
            ' so the call repeats on every keystroke while the name is typed.
            If sender.Text.Trim <> "" Then
                ObjFrmClientMaster.Setmandatory("Nominee Details after/before 9 pm save call service@helpdesk.example", ctxtcdslnomineecity)
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        End Try
    End Sub
End Class
