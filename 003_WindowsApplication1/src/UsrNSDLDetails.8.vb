' Event handlers for an NSDL PoA grid and the nominee and name fields on this control, and each
' handler does nothing while FrmObj.ClientCode is empty. Moving focus off a grid column runs
' checks for the column just left: DOB duplicate and minor checks, a PAN-based category and a
' lookup reset. ShowingEditor blocks editing until Hldr is set, and ValidateRow keeps a blank row
' at the end of the grid. The two name boxes refill FrmObj.PoaCodeRepository. Option Compare Text
' makes every string "=" and "<>" below case-insensitive, including the FieldName tests.
Option Compare Text

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Fires after focus leaves a column, so e.PrevFocusedColumn names the cell just edited. All
    ''' work is on the focused row, and only when its Hldr is filled.
    ''' </summary>
    Private Sub grvwnsdlpoadet_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwnsdlpoadet.FocusedColumnChanged

        Try
            ' Jumps to label 1 just before Catch, skipping every check while no client is loaded.
            If FrmObj.ClientCode = "" Then GoTo 1

            ' Negative handles in XtraGrid are not ordinary data rows, so there is nothing to
            ' check.
            If grvwnsdlpoadet.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            If e.PrevFocusedColumn.FieldName = "Hldr" Then
                Exit Sub
            End If

            If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "Hldr").ToString.Trim <> "" Then

                ' Leaving PoaName resets the shared lookup editor through FrmObj with all-empty
                ' arguments.
                If e.PrevFocusedColumn.FieldName = "PoaName" Then

                    FrmObj.SetRepoGridLookupEdit("", "", "", "")

                ElseIf e.PrevFocusedColumn.FieldName = "DOB" Then
                    '--------Logic for clearing dob on switch of row----------------

                    Dim mspan As String = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "Hldr").ToString.Trim
                    ' The Hldr, PoaName and DOB trio of the focused row is the key compared
                    ' against every other row.
                    Dim mname As String = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "PoaName").ToString.Trim
                    Dim mdob As String = grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DOB").ToString.Trim

                    Dim spantot As Integer = grvwnsdlpoadet.RowCount - 1

                    ' Example: rows 0 and 2 both hold Hldr "A", PoaName "X" and DOB "01-Jan-2000",
                    ' with row 2 focused. Row 0 matches, so row 2's DOB is cleared. Other rows are
                    ' compared untrimmed against the trimmed focused values.
                    For x = 0 To spantot

                        If x = grvwnsdlpoadet.FocusedRowHandle Then
                            Continue For
                        End If

                        If grvwnsdlpoadet.GetRowCellValue(x, "DOB").ToString = mdob And grvwnsdlpoadet.GetRowCellValue(x, "Hldr").ToString = mspan And grvwnsdlpoadet.GetRowCellValue(x, "PoaName").ToString = mname Then
                            Dim msg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Minor Can Not Be As Nominee", "")

                            ' Exiting here also skips the ValidateEntry, CheckMinor and Updated_On
                            ' steps below.
                            grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DOB", "")
                            Exit Sub
                        End If

                    Next

                    ' Only a DOB accepted by ValidateEntry copies FrmObj.NSDLName into Poa_ThName.
                    If FrmObj.ValidateEntry("DOB", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "DOB"), "", "", "") Then
                        grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "Poa_ThName", FrmObj.NSDLName)
                    End If

                    ' A minor returns focus to the DOB column, yet the Updated_On stamp below is
                    ' still written in the same pass.
                    If CheckMinor(mdob.Trim, mname.Trim) = True Then

                        Dim msg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("NSDL PoA can not be a Minor", "")

                        grvwnsdlpoadet.FocusedColumn = grvwnsdlpoadet.Columns("DOB")
                    End If

                    '--------Logic for clearing dob on switch of row----------------
                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "Updated_On", Format(Now, "dd-MMM-yyyy"))

                ElseIf e.PrevFocusedColumn.FieldName = "PAN" Then

                    ' PoaCategory takes the PAN's first character, e.g. "ABCDE1234F" gives "A".
                    If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "PAN") <> "" Then
                        grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "PoaCategory", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "PAN").ToString.Substring(0, 1))

                        ' Reached only when PAN is non-empty but made entirely of spaces.
                        If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "PAN").Trim = "" Then
                            If IsDBNull(grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "")) Then
                                grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "", Format(Now, "dd-MMM-yyyy"))
                            Else
                                If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "").Trim = "" Then
                                    grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "", Format(Now, "dd-MMM-yyyy"))
                                End If
                            End If
                        End If
                    End If

                ElseIf e.PrevFocusedColumn.FieldName = "PoaName" Then

                    If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "PoaName") <> "" Then
                        grvwnsdlpoadet.SetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "", grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "PoaName").ToString.Substring(0, 1))
                    End If
                End If
            End If

1:
        Catch ex As Exception
            ' Every exception in the handler goes to MainFrm.CatchException instead of propagating
            ' to the grid.
            MainFrm.CatchException(ex, Nothing)

        End Try
    End Sub


    ''' <summary>
    ''' A blank DOB unticks the minor box and disables the guardian group. With a nominee name
    ''' present, the DOB must pass ValidateEntry and then ValidDOB; e.Cancel keeps focus in the
    ''' editor on failure. Without a name, any DOB is accepted unchecked.
    ''' </summary>
    Private Sub ddpnsdlnomineeDOB_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpnsdlnomineeDOB.Validating
        Try
            If FrmObj.ClientCode = "" Then GoTo 1


            If sender.Text.Trim = "" Then
                chknsdlnomineeminor.Checked = False
                grpnsdlnmguardiandetails.Enabled = False
            Else
                If ctxtnsdlnomineename.Text <> "" Then
                    If FrmObj.ValidateEntry("DOB", ddpnsdlnomineeDOB.Text, "", "", "") = False Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        If FrmObj.ValidDOB(ddpnsdlnomineeDOB.Text, "") = False Then
                            e.Cancel = True
                        Else
                            chknsdlnomineeminor.Enabled = False
                        End If
                    End If
                End If

            End If
1:

        Catch ex As Exception
            MainFrm.CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' With no client loaded, the editor opens as usual. The Hldr column is always editable, while
    ''' other cells open only once Hldr is non-blank, so a holder must be picked first.
    ''' </summary>
    Private Sub grvwnsdlpoadet_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvwnsdlpoadet.ShowingEditor

        If FrmObj.ClientCode = "" Then
        Else
            If grvwnsdlpoadet.FocusedColumn.FieldName = "Hldr" Then
                Exit Sub
            End If
            If grvwnsdlpoadet.GetRowCellValue(grvwnsdlpoadet.FocusedRowHandle, "Hldr").ToString.Trim = "" Then

                e.Cancel = True
            Else

                e.Cancel = False

            End If
        End If

    End Sub

    ''' <summary>
    ''' When the last row validates, a row is appended and committed with UpdateCurrentRow, and
    ''' focus moves onto it. This keeps a trailing row ready for entry.
    ''' </summary>
    Private Sub grvwnsdlpoadet_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwnsdlpoadet.ValidateRow


        Try
            If FrmObj.ClientCode = "" Then GoTo 1
            If grvwnsdlpoadet.FocusedRowHandle = grvwnsdlpoadet.RowCount - 1 Then
                grvwnsdlpoadet.AddNewRow()
                Dim msrowadd As Boolean = grvwnsdlpoadet.UpdateCurrentRow
                grvwnsdlpoadet.FocusedRowHandle = grvwnsdlpoadet.RowCount - 1
            End If



1:
        Catch ex As Exception
            MainFrm.CatchException(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' A non-empty name replaces the PoA code choices with two items. Each item's description and
    ''' value are the same string, and the last argument is the image index.
    ''' </summary>
    Private Sub ctxtnsdlshname_Validated(sender As Object, e As System.EventArgs) Handles ctxtnsdlshname.Validated

        If FrmObj.ClientCode = "" Then Exit Sub

        If sender.Text = "" Then Exit Sub

        FrmObj.PoaCodeRepository.Items.Clear()

        FrmObj.PoaCodeRepository.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("AUTHREP", "AUTHREP", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ATTORNEY", "ATTORNEY", 1)})

    End Sub

    Private Sub ctxtnsdlthname_Validated(sender As Object, e As System.EventArgs) Handles ctxtnsdlthname.Validated

        If FrmObj.ClientCode = "" Then Exit Sub

        If sender.Text = "" Then Exit Sub

        ' The second name requires the first; otherwise this box is cleared and the repository is
        ' left unchanged.
        If ctxtnsdlshname.Text.Trim = "" Then

            Dim svalidaterowtwo As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("PoA Name Cannot Be Entirely Blank!!", "Blank Space Not Allowed Ever")
            sender.Text = ""
            Exit Sub
        End If


        ' This adds CUSTGIFT, with image index 3, to the two codes offered for the first name
        ' alone.
        FrmObj.PoaCodeRepository.Items.Clear()

        FrmObj.PoaCodeRepository.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("AUTHREP", "AUTHREP", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ATTORNEY", "ATTORNEY", 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("CUSTGIFT", "CUSTGIFT", 3)})

    End Sub

End Class
