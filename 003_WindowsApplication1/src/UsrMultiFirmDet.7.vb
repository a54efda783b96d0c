' Applies editing rules to a bank-details grid on a client user control. A cell change, leaving a
' column and opening an editor each fill, reset or validate dependent cells in the focused row.
' All three handlers return at once while the shared client-master object has an empty client
' code, and they pass any exception to a common handler. On leaving a column, the column just left
' decides which rule runs; before an editor opens, a lookup is rebound to rows filtered by the
' row's firm ID. Option Compare Text makes every string "=" comparison here case-insensitive.
Option Compare Text

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Dim lnrowfind As Integer

    ''' <summary>
    ''' Keeps SBTR_ALLOW_DE in step with the SBTR_NON_DE flag of the same row, so it must run after
    ''' the flag's new value is already in the row.
    ''' </summary>
    Private Sub grVwMFBankDetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwMFBankDetails.CellValueChanged
        If Common.objClientMaster.strClientCode = "" Then Exit Sub
        Try
            ' Only row handle 0 is excluded; negative handles are not stopped here and still go on
            ' to the checks below.
            If e.RowHandle = 0 Then Exit Sub
            If e.Column.FieldName = "SBTR_NON_DE" Then
                ' Turning the flag on always forces ALLOW_DE to "N"; any other value falls to the
                ' restore branch.
                If e.Value = 1 Then
                    grVwMFBankDetails.SetRowCellValue(e.RowHandle, "SBTR_ALLOW_DE", "N")
                Else
                    ' ALLOW_DE is restored only if it is currently "N" (or "n", given Option
                    ' Compare Text); other values are left as they are.
                    If grVwMFBankDetails.GetRowCellValue(e.RowHandle, "SBTR_ALLOW_DE") = "N" Then
                        ' A DBNull cell turns into an empty string through ToString, so a null
                        ' read-only flag counts as blank and gives "Y"; any text gives "0".
                        If grVwMFBankDetails.GetRowCellValue(e.RowHandle, "SBTR_Allow_MFReadOnlyFore").ToString.Trim = "" Then
                            grVwMFBankDetails.SetRowCellValue(e.RowHandle, "SBTR_ALLOW_DE", "Y")
                        Else
                            grVwMFBankDetails.SetRowCellValue(e.RowHandle, "SBTR_ALLOW_DE", "0")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            Common.catchParam(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the column the user has just left, not the new one, and only on a data row whose
    ''' bank-linked and firm ID cells are both non-null.
    ''' </summary>
    Private Sub grVwMFBankDetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwMFBankDetails.FocusedColumnChanged
        Dim gv As DevExpress.XtraGrid.Views.Grid.GridView
        Dim i As Integer = 0
        If Common.objClientMaster.strClientCode = "" Then Exit Sub
        Try
            If grVwMFBankDetails.FocusedRowHandle < 0 Then Exit Sub
            ' The first focus in the grid has no previous column, so nothing is checked.
            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            gv = grVwMFBankDetails
            With gv
                If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "CMFT_Bank_Linked")) And Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "CMFT_FIRM_ID")) Then
                    Select Case e.PrevFocusedColumn.FieldName
                        Case "CMFT_Bank_Linked"
                            ' The bank-linked value is checked against the row's firm ID. On
                            ' success the row is marked active, and blank ALLOW_DE and MFT_TYPE
                            ' get the defaults "Y" and "C".
                            If Common.objClientMaster.ValidateEntry("SBTR_FIRM_ID", .GetRowCellValue(.FocusedRowHandle, "CMFT_Bank_Linked"), grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "CMFT_FIRM_ID"), "", "") = True Then
                                .SetRowCellValue(.FocusedRowHandle, "SBTR_Active", Common.objClientMaster.cbyes)
                                If .GetRowCellValue(.FocusedRowHandle, "SBTR_ALLOW_DE").ToString.Trim = "" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_ALLOW_DE", "Y")
                                End If
                                If .GetRowCellValue(.FocusedRowHandle, "SBTR_MFT_TYPE").ToString.Trim = "" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_MFT_TYPE", "C")
                                End If
                                ' For the "CCR" setting only, a read-only flag of 0 also sets the
                                ' companion "Fore" flag to 0. A DBNull flag is skipped first so
                                ' the numeric comparison is never made on it.
                                If Common.StrIc = "CCR" Then
                                    If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "SBTR_Allow_MFReadOnly")) Then
                                        If .GetRowCellValue(.FocusedRowHandle, "SBTR_Allow_MFReadOnly") = 0 Then
                                            .SetRowCellValue(.FocusedRowHandle, "SBTR_Allow_MFReadOnlyFore", 0)
                                            .SetRowCellValue(.FocusedRowHandle, "SBTR_Allow_MFReadOnly", 0)
                                        End If
                                    End If
                                End If
                            Else
                                ' Only tells the user; the cells are not changed when validation
                                ' fails.
                                Dim dlgRes As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("By Current ID Details Not Found", "Information", MessageBoxButtons.OK)
                            End If

                        Case "MFT_Clientid"
                            If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "MFT_Clientid")) Then
                                ' Validated against strvalidctp. The active value then comes from
                                ' strActive, not from cbyes as in the bank-linked case.
                                If Common.objClientMaster.ValidateEntry("SBTR_Sub_Brok_Code", .GetRowCellValue(.FocusedRowHandle, "MFT_Clientid"), Common.objClientMaster.strvalidctp, "", "") Then
                                    .SetRowCellValue(.FocusedRowHandle, gv.Columns("SBTR_Active"), Common.objClientMaster.strActive)
                                    If Common.CntrlAry(16) = "CCR" Then
                                        ' The value is upper-cased and trimmed before the
                                        ' comparison, so padded or lower-case text still sets the
                                        ' type to "C".
                                        If .GetRowCellValue(.FocusedRowHandle, "MFT_Clientid").ToString.ToUpper.Trim = "MF DEMAT HOLDING" Then
                                            .SetRowCellValue(.FocusedRowHandle, "SBTR_MFT_TYPE", "C")
                                        End If
                                    End If
                                End If
                            End If
                        Case "USSM_Type"
                            If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "USSM_Type")) Then
                                ' Maps the text to a ratio: "1 Year-Operative" gives 1, "3
                                ' Year-Dormant" gives 2, "5 Year-Suspend" gives 3. Any other text
                                ' leaves SBTR_RATIO unchanged.
                                If .GetRowCellValue(.FocusedRowHandle, "USSM_Type") = "1 Year-Operative" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_RATIO", 1)
                                ElseIf .GetRowCellValue(.FocusedRowHandle, "USSM_Type") = "3 Year-Dormant" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_RATIO", 2)
                                ElseIf .GetRowCellValue(.FocusedRowHandle, "USSM_Type") = "5 Year-Suspend" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_RATIO", 3)
                                End If
                            End If

                        Case "MFT_US_ID"
                            If Not IsDBNull(.GetRowCellValue(.FocusedRowHandle, "MFT_US_ID")) Then
                                ' Under "CCR" the holder code is always overwritten with "N".
                                ' Otherwise it is filled only while blank, and only when
                                ' GetIFCICode returns a non-empty code for the trimmed ID.
                                If Common.CntrlAry(16) = "CCR" Then
                                    .SetRowCellValue(.FocusedRowHandle, "SBTR_Main_Hld_Cd", "N")
                                Else
                                    If .GetRowCellValue(.FocusedRowHandle, "SBTR_Main_Hld_Cd").ToString.Trim = "" Or CType(.GetRowCellValue(.FocusedRowHandle, "SBTR_Main_Hld_Cd").ToString.Trim, Object) Is Nothing Then
                                        If Not Common.objClientMaster.GetIFCICode(Trim(.GetRowCellValue(.FocusedRowHandle, "MFT_US_ID"))) = "" Then
                                            .SetRowCellValue(.FocusedRowHandle, "SBTR_Main_Hld_Cd", Common.objClientMaster.GetIFCICode(Trim(.GetRowCellValue(.FocusedRowHandle, "MFT_US_ID"))))
                                        End If
                                    End If
                                End If
                            End If
                        Case "SBTR_IFSC_Description"
                            ' Val reads leading digits, so "1" or " 1 " counts as the flag and
                            ' non-numeric text counts as 0. The early exit skips the reset of gv
                            ' below.
                            If Val(gv.GetRowCellValue(.FocusedRowHandle, "SBTR_NON_DE").ToString.Trim) = 1 And gv.GetRowCellValue(.FocusedRowHandle, "SBTR_IFSC_Description") = "Y" Then
                                Dim dlgResult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Bank details are  same as NON DEMAT HELD client. So please fill newly", "Information, check", MessageBoxButtons.OK)
                                Exit Sub
                            End If
                    End Select
                End If
            End With
            gv = Nothing
        Catch ex As Exception
            Common.catchParam(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before an editor opens: it rebinds a lookup for certain columns or cancels the edit.
    ''' The lookup must be set here so its rows match the focused row's firm ID.
    ''' </summary>
    Private Sub grVwMFBankDetails_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwMFBankDetails.ShowingEditor
        Dim currRowHandle As Integer
        Dim blrefCtrl As Boolean
        Try
            currRowHandle = grVwMFBankDetails.FocusedRowHandle
            If Common.objClientMaster.strClientCode = "" Then
                Exit Sub
            Else
                If grVwMFBankDetails.FocusedRowHandle >= 0 Then
                    If grVwMFBankDetails.FocusedColumn.FieldName = "CMFT_Bank_Linked" Then
                        ' Single quotes in the firm ID are doubled before being placed in the SQL
                        ' literal, so O'K becomes O''K. A DBNull firm ID turns into an empty
                        ' filter value.
                        Common.objClientMaster.SetRepoGridLookupEdit("REPSETT_Fund_ID", "Select tblFundID.Fund_ID,tblFundID.Fund_Name,tblFundID.Fund_Staxnbr from tblFundID(nolock) Where tblFundID.Fund_BrokCode = '" & Convert.ToString(grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "CMFT_FIRM_ID")).Replace("'", "''") & "'")
                    ElseIf grVwMFBankDetails.FocusedColumn.FieldName = "MFT_Clientid" Then
                        ' Each column rebinds a different repository name; the query text is the
                        ' same in all three branches.
                        Common.objClientMaster.SetRepoGridLookupEdit("REPSETT_settlement_type", "Select tblFundID.Fund_ID,tblFundID.Fund_Name,tblFundID.Fund_Staxnbr from tblFundID(nolock) Where tblFundID.Fund_BrokCode = '" & Convert.ToString(grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "CMFT_FIRM_ID")).Replace("'", "''") & "'")
                    ElseIf grVwMFBankDetails.FocusedColumn.FieldName = "SBTR_MFT_TYPE" Then
                        Common.objClientMaster.SetRepoGridLookupEdit("REPCMFT_Bank_Linked", "Select tblFundID.Fund_ID,tblFundID.Fund_Name,tblFundID.Fund_Staxnbr from tblFundID(nolock) Where tblFundID.Fund_BrokCode = '" & Convert.ToString(grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "CMFT_FIRM_ID")).Replace("'", "''") & "'")
                    End If

                    ' The transfer-reference cell can be edited only while SBTR_Active is "Y"
                    ' after trimming. Any other value, including blank, cancels the editor.
                    If grVwMFBankDetails.FocusedColumn.FieldName = "SBTR_ACFundTrnsfrRef" Then
                        blrefCtrl = Not grVwMFBankDetails.GetRowCellValue(grVwMFBankDetails.FocusedRowHandle, "SBTR_Active").ToString.ToUpper.Trim.Equals("Y")
                        e.Cancel = blrefCtrl
                    End If
                    ' On row handle 0 the "doe" column is explicitly left editable, whatever
                    ' Cancel value came with the event.
                    If (currRowHandle = 0) And (grVwMFBankDetails.FocusedColumn.FieldName = "doe") Then
                        e.Cancel = False
                    End If
                End If
            End If
        Catch ex As Exception
            Common.catchParam(ex, Nothing)
        End Try
    End Sub
End Class
