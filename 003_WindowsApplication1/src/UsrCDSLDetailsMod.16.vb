' Handles editing events for a CDSL details user control that works against the shared form
' frmcdslholdermove, reading its clientID, holding-mode combo and helper methods. Each handler
' here returns at once while that clientID is empty, so nothing acts until a client is loaded.
' Filling ctxtcdslshfirstname or ctxtcdslthfirstname rebuilds the shared combo's items and appends
' rows to the holder and master POA grids. Mobile fields are checked, their raw value is kept in
' Properties.Tag and their text reformatted, and SMS text can be copied down the SMS grid.
' Exceptions go to LogException and are not raised, and Option Compare Text makes the string
' comparisons case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs only when the validated row has both a mobile number and SMS text, and is skipped while
    ''' VerifyDelete is True; otherwise it offers to copy that text into later rows.
    ''' </summary>
    Private Sub grVwcdslsmsinfo_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwcdslsmsinfo.ValidateRow
        Dim nrow As Integer = 0
        Dim jnrow As Integer = 0
        Dim lblsmsmsg As String = ""
        Try

            If frmcdslholdermove.clientID = "" Then
                Exit Sub
            End If
            If VerifyDelete = True Then
                Exit Sub
            End If


            ' A negative handle, such as the new-item row, is read as it is. Copying then
            ' starts at the first data row.
            nrow = e.RowHandle
            If nrow < 0 Then
                nrow = -1
            End If

            If grVwcdslsmsinfo.GetRowCellValue(e.RowHandle, "csl_mobile_no").ToString.Trim <> "" Then
                If RTrim(grVwcdslsmsinfo.GetRowCellValue(e.RowHandle, "csl_sms_text").ToString) <> "" Then
                    lblsmsmsg = grVwcdslsmsinfo.GetRowCellValue(e.RowHandle, "csl_sms_text").ToString
                    Dim rpsmsmsg = XtraMessageBox.Show("Do you wish to copy this sms text for all mobile customers ?", "Confirm", MessageBoxButtons.YesNo)
                    If rpsmsmsg = Windows.Forms.DialogResult.Yes Then
                        ' Only rows after the validated one change, and only those with a
                        ' non-blank mobile; for example, handle 2 with RowCount 6 writes rows 3, 4
                        ' and 5.
                        For jnrow = nrow + 1 To grVwcdslsmsinfo.RowCount - 1
                            If grVwcdslsmsinfo.GetRowCellValue(jnrow, "csl_mobile_no").ToString.Trim <> "" Then

                                grVwcdslsmsinfo.SetRowCellValue(jnrow, "csl_sms_text", lblsmsmsg.ToString)
                            End If
                        Next
                    Else

                    End If
                Else
                    Dim rpsms = XtraMessageBox.Show("Please Enter SMS Text to Copy all Mobile Customers", "Information")
                End If

            Else

            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Reads ld_master_poa_type from the focused row, not from e, and passes it with serial 0 and
    ''' the document name ob_mstpoa_photo to ShowscannedBosign.
    ''' </summary>
    Private Sub grvwcdslmasterpoa_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwcdslmasterpoa.RowCellClick
        Dim bosigncode As String = ""
        Dim bosno As Integer = 0
        Dim docNot As String = ""
        Try

            bosigncode = grvwcdslmasterpoa.GetRowCellValue(grvwcdslmasterpoa.FocusedRowHandle, "ld_master_poa_type").ToString
            bosno = 0
            docNot = "ob_mstpoa_photo"
            frmcdslholdermove.ShowscannedBosign(bosigncode, bosno, docNot, "")
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' e.Cancel is never set, so this check never keeps focus in the field; a non-blank name limits
    ''' the holding modes to NONE and SINGLE.
    ''' </summary>
    Private Sub ctxtcdslshfirstname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslshfirstname.Validating
        Try
            If frmcdslholdermove.clientID = "" Then
                Exit Sub
            End If
            If sender.Text.ToString.Trim = "" Then
                Exit Sub
            End If

            ' Clearing before AddRange keeps repeated validations from stacking duplicate items in
            ' the shared combo.
            frmcdslholdermove.chkcdslhldmode.Items.Clear()
            frmcdslholdermove.chkcdslhldmode.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NONE", "NONE", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("SINGLE", "SINGLE", 1)})
            Me.grvwcdslholder.AddNewRow()
            Me.grvwcdslholder.FocusedRowHandle = Me.grvwcdslholder.RowCount - 1
            ' Column 0 of the master POA grid takes the shared combo as its editor, so its choices
            ' follow the list just built.
            Me.grvwcdslmasterpoa.Columns(0).ColumnEdit = frmcdslholdermove.chkcdslhldmode
            Me.grvwcdslmasterpoa.AddNewRow()
            Me.grvwcdslmasterpoa.FocusedRowHandle = Me.grvwcdslmasterpoa.RowCount - 1

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Requires ctxtcdslshfirstname first, and on success adds JOINT as a third holding mode, with
    ''' the same two grid rows appended.
    ''' </summary>
    Private Sub ctxtcdslthfirstname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslthfirstname.Validating
        Try
            If frmcdslholdermove.clientID = "" Then
                Exit Sub
            End If
            If sender.Text.ToString.Trim = "" Then
                Exit Sub
            End If
            If ctxtcdslshfirstname.Text.Trim = "" Then
                XtraMessageBox.Show("Please Enter Sh 1 First Name.............", "Information")
                ' A single space counts as blank under the Trim test above, so validating this
                ' field again exits early with no second message.
                sender.Text = " "
            Else
                frmcdslholdermove.chkcdslhldmode.Items.Clear()
                frmcdslholdermove.chkcdslhldmode.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("NONE", "NONE", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("SINGLE", "SINGLE", 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("JOINT", "JOINT", 2)})
                Me.grvwcdslholder.AddNewRow()
                Me.grvwcdslholder.FocusedRowHandle = Me.grvwcdslholder.RowCount - 1
                Me.grvwcdslmasterpoa.Columns(0).ColumnEdit = frmcdslholdermove.chkcdslhldmode
                Me.grvwcdslmasterpoa.AddNewRow()
                Me.grvwcdslmasterpoa.FocusedRowHandle = Me.grvwcdslmasterpoa.RowCount - 1

            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only when the nominee first name is filled and the last name blank; focus returns to the
    ''' last name whether or not the copy is accepted.
    ''' </summary>
    Private Sub ctxtcdslnomineelastname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslnomineelastname.Validating
        Try
            If frmcdslholdermove.clientID = "" Then
                Exit Sub
            End If
            If ctxtcdslnomineefirstname.Text.Trim <> "" Then
                If ctxtcdslnomineelastname.Text.Trim = "" Then
                    Dim nomres As DialogResult = XtraMessageBox.Show("Do You Want To Copy Last Name from First Name?........", "Information", MessageBoxButtons.YesNo)
                    If nomres = Windows.Forms.DialogResult.Yes Then
                        ctxtcdslnomineelastname.Text = ctxtcdslnomineefirstname.Text
                    End If
                    ctxtcdslnomineelastname.Focus()

                End If
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The three mobile fields and the SMS email follow the checkbox; any state other than Checked,
    ''' including indeterminate, disables them.
    ''' </summary>
    Private Sub chkcdslallwsms_CheckStateChanged(sender As Object, e As System.EventArgs) Handles chkcdslallwsms.CheckStateChanged
        Try
            If frmcdslholdermove.clientID = "" Then
                Exit Sub
            End If
            If chkcdslallwsms.CheckState = CheckState.Checked Then
                Me.ctxtcdslmobile1.Enabled = True
                Me.ctxtcdslmobile2.Enabled = True
                Me.ctxtcdslmobile3.Enabled = True
                Me.ctxtcdslEmailforSMS.Enabled = True
            Else
                Me.ctxtcdslmobile1.Enabled = False
                Me.ctxtcdslmobile2.Enabled = False
                Me.ctxtcdslmobile3.Enabled = False
                Me.ctxtcdslEmailforSMS.Enabled = False
            End If

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by five mobile fields, so sender is late-bound and must expose Text, Properties.Tag
    ''' and Focus.
    ''' </summary>
    Private Sub ctxtcdslmobile1_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslmobile1.Validating, ctxtcdslmobile2.Validating, ctxtcdslmobile3.Validating, ctxtcdslshmoboleno.Validating, ctxtcdslthmoboleno.Validating
        Try

            If frmcdslholdermove.clientID = "" Then
                Exit Sub
            End If

            ' "0" and empty both count as no number and clear the stored raw value.
            If sender.Text = "0" Or sender.Text = "" Then
                sender.Properties.Tag = ""
                Exit Sub
            End If

            ' The length rule applies only when SystemParams(16) is not INDIA; for example, a
            ' 9-digit entry fails, but the code still goes on to the checks below.
            If (sender.Text.ToString.Length > 10 Or sender.Text.ToString.Length < 10) And SystemParams(16) <> "INDIA" Then
                Dim mbRes = XtraMessageBox.Show("Please Enter 10 Digit Mobile Number", "Information")
                e.Cancel = True
                sender.Focus()
            End If

            ' Text holding a plus sign is left as typed, with no LD_MobileCheck and no Tag update.
            If sender.text.IndexOf("+") < 0 Then
                Dim nuser As New LDcommonFunctions
                If sender.Text <> "" Then
                    If nuser.LD_MobileCheck(sender.text) = False Then
                        sender.focus()
                        nuser = Nothing
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
                ' Tag keeps the unformatted number and Text gets the MOBILE display form, so code
                ' reading the value should use Tag.
                sender.Properties.Tag = sender.text
                sender.text = FormatValue("MOBILE", sender.Properties.Tag)
            End If

        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This handler only sets the mandatory mark; clearing the first name again does not call
    ''' Setmandatory.
    ''' </summary>
    Private Sub ctxtcdslnomineefirstname_TextChanged(sender As Object, e As System.EventArgs) Handles ctxtcdslnomineefirstname.TextChanged
        Try
            If frmcdslholdermove.clientID = "" Then
                Exit Sub
            End If
            If sender.Text.Trim <> "" Then
                ' Runs on every keystroke. Any non-blank first name marks the nominee last name field
                ' mandatory.
                frmcdslholdermove.Setmandatory("CDSL Nominee Last Name cannot be Null", ctxtcdslnomineelastname)
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
End Class
