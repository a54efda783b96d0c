' Event handlers for a DevExpress user control that fill in customer detail fields. Pressing F2 in
' the branch, family, dealer and subgroup code boxes opens the shared frmCommonSearch dialog.
' Before the dialog opens, the handler sets the shared fields strScreenName, CurrentFirmNumber and
' CurrentIdentifier, and it clears strScreenName once the dialog closes. The selection comes back
' as one string split on inStringSplitter: element 1 is the code and element 0 is the name. The
' grid handler and the F2 handlers do nothing while mCucat is empty, and Option Compare Text makes
' this file's string comparisons case-insensitive.
Option Compare Text
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports clientlevel.LocalMisc
Imports System.Data.SqlClient
Imports TORVEDOR.ZensaTroBl
Partial Public Class UsrOtherDetails2
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' When mCucat has a value, the "&lt;field name&gt;" column stays editable, and every other
    ''' column opens only if the focused row's fourth column (index 3) is non-blank after trimming.
    ''' Convert.ToString turns a null cell into "", so an empty cell also blocks editing.
    ''' </summary>
    Private Sub grvwkradirector_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvwkradirector.ShowingEditor
        If mCucat = "" Then
        Else
            If grvwkradirector.FocusedColumn.FieldName = "<field name>" Then Exit Sub
            If Convert.ToString(grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle, grvwkradirector.Columns(3))).Trim = "" Then
                If Convert.ToString(grvwkradirector.GetRowCellValue(grvwkradirector.FocusedRowHandle, grvwkradirector.Columns(3))).Trim = "" Then e.Cancel = True
                e.Cancel = True
            Else
                e.Cancel = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' F2 opens the branch search, and a chosen entry replaces the typed code. Any other key passes
    ''' through untouched.
    ''' </summary>
    Private Sub txtBranchcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBranchcode.KeyDown
        Dim objFrmCommonSearch As frmCommonSearch = Nothing

        Try

            If mCucat = "" Then

                Exit Sub

            End If

            If e.KeyCode = Keys.F2 Then

                strScreenName = "Br"
                CurrentFirmNumber = frmClmastModification.CurrentFirmNumber
                ' The identifier is the upper-cased text of the branch box, and every lookup in
                ' this file reuses this same value.
                CurrentIdentifier = UCase(txtBranchcode.Text)

                objFrmCommonSearch = New frmCommonSearch
                Dim objDialogResult As DialogResult = objFrmCommonSearch.ShowDialog(Me)
                ' strScreenName is reset whatever the dialog result, so it stays set only while
                ' the modal search is open.
                strScreenName = ""

                ' An empty return string leaves the text box as typed. A non-empty string without
                ' the splitter yields a one-element array, so index 1 throws and the exception
                ' handler below reports it.
                If Not objFrmCommonSearch.pcSearchRetString = "" Then

                    Dim arrSplitData() As String = Split(objFrmCommonSearch.pcSearchRetString, Me.inStringSplitter, , CompareMethod.Text)
                    txtBranchcode.Text = arrSplitData(1).ToString
                End If

            End If

        Catch ex As Exception

            ClsExceptionHandler.CorporateExceptionHandler(ex, Nothing)
        Finally
            ' Disposal sits in Finally, so the dialog is released even when the split or
            ' assignment throws.
            If objFrmCommonSearch IsNot Nothing Then objFrmCommonSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Checks the typed branch against CCM_Branchs for the current firm, restricted further by
    ''' p_strCCMWhereClause. A blank box is queried like any other value.
    ''' </summary>
    Private Sub txtBranchcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBranchcode.Validating

        Try

            Dim strSQL As String = ""
            Dim strMessage As String = ""

            Dim objDashDatasetTemp As DataTable = Nothing

            strSQL = ""
            strSQL += "Select * from CCM_Branchs"
            ' Single quotes in the code are doubled, so O'B is sent as 'O''B'.
            strSQL += " Where Br_Code='" & txtBranchcode.Text.Trim.Replace("'", "''") & "' and Br_Firmnumber='" & frmClmastModification.CurrentFirmNumber & "'"
            strSQL += " AND " & p_strCCMWhereClause


            objDashDatasetTemp = clsDataAccess.ExecuteQuery(strSQL, p_conn, p_tran, p_cmd(0), strMessage, Nothing)


            ' A Nothing result from the query ends the check silently and leaves the text as it
            ' is.
            If objDashDatasetTemp Is Nothing Then Exit Sub


            ' When no row matches, the box is emptied and focus is requested. e.Cancel is never
            ' set, so the validation itself is not cancelled.
            If objDashDatasetTemp.Rows.Count = 0 Then
                Dim objMessage As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(" No Branch found in Branch Master", "BRIMELIN-CCM")

                txtBranchcode.Text = ""
                txtBranchcode.Focus()
                Exit Sub
            End If
        Catch ex As Exception

            ClsExceptionHandler.CorporateExceptionHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each keystroke is checked against the sender's own Mask plus a suffix, reached late-bound
    ''' through sender, so the sender must expose a Mask property.
    ''' </summary>
    Private Sub ctxtldadarnumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtldadarnumber.KeyPress
        Try
            Dim objValidation As New clsValidate.CustomValidationRule
            Dim blnStatus As Boolean = objValidation.Validate(sender, e.KeyChar, CStr(sender.Mask.ToString & "<mask suffix>"), "<rule>", False)
            ' A rejected key has its KeyChar overwritten, so it never reaches the box.
            If blnStatus = False Then
                e.KeyChar = ""
            End If
        Catch ex As Exception
            ClsExceptionHandler.CorporateExceptionHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Family lookup fills both the code (element 1) and the name (element 0).
    ''' </summary>
    Private Sub txtFamilycode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFamilycode.KeyDown

        Dim objFrmCommonSearch As frmCommonSearch = Nothing

        Try
            If mCucat = "" Then

                Exit Sub

            End If

            If e.KeyCode = Keys.F2 Then

                strScreenName = "FgCode"
                CurrentFirmNumber = frmClmastModification.CurrentFirmNumber
                CurrentIdentifier = UCase(txtBranchcode.Text)

                objFrmCommonSearch = New frmCommonSearch
                Dim objDialogResult As DialogResult = objFrmCommonSearch.ShowDialog(Me)
                strScreenName = ""

                If Not objFrmCommonSearch.pcSearchRetString = "" Then

                    Dim arrSplitData() As String = Split(objFrmCommonSearch.pcSearchRetString, Me.inStringSplitter, , CompareMethod.Text)
                    txtFamilycode.Text = arrSplitData(1).ToString
                    txtFamilyname.Text = arrSplitData(0).ToString

                End If

            End If

        Catch ex As Exception

            ClsExceptionHandler.CorporateExceptionHandler(ex, Nothing)
        Finally
            If objFrmCommonSearch IsNot Nothing Then objFrmCommonSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The code is written back through sender rather than a named box. The name is copied only
    ''' when the returned code is non-empty.
    ''' </summary>
    Private Sub txtDealercode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDealercode.KeyDown

        Dim objFrmCommonSearch As frmCommonSearch = Nothing

        Try
            If mCucat = "" Then Exit Sub

            If e.KeyCode = Keys.F2 Then

                strScreenName = "dealer"
                CurrentFirmNumber = frmClmastModification.CurrentFirmNumber
                CurrentIdentifier = UCase(txtBranchcode.Text)

                objFrmCommonSearch = New frmCommonSearch
                Dim objDialogResult As DialogResult = objFrmCommonSearch.ShowDialog(Me)
                strScreenName = ""

                If Not objFrmCommonSearch.pcSearchRetString = "" Then

                    Dim arrSplitData() As String = Split(objFrmCommonSearch.pcSearchRetString, Me.inStringSplitter, , CompareMethod.Text)
                    sender.Text = arrSplitData(1).ToString

                    If sender.Text <> "" Then txtDealername.Text = arrSplitData(0).ToString

                End If

            End If

        Catch ex As Exception

            ClsExceptionHandler.CorporateExceptionHandler(ex, Nothing)
        Finally
            If objFrmCommonSearch IsNot Nothing Then objFrmCommonSearch.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' The dialog result is ignored here. Only a non-empty return string updates the subgroup name
    ''' (element 0) and code (element 1).
    ''' </summary>
    Private Sub txtSubgroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSubgroup.KeyDown

        Dim objFrmCommonSearch As frmCommonSearch = Nothing

        Try
            If mCucat = "" Then

                Exit Sub

            End If

            If e.KeyCode = Keys.F2 Then

                strScreenName = "Sgp"
                CurrentFirmNumber = frmClmastModification.CurrentFirmNumber
                CurrentIdentifier = UCase(txtBranchcode.Text)

                objFrmCommonSearch = New frmCommonSearch
                objFrmCommonSearch.ShowDialog(Me)
                strScreenName = ""

                If Not objFrmCommonSearch.pcSearchRetString = "" Then

                    Dim arrSplitData() As String = Split(objFrmCommonSearch.pcSearchRetString, Me.inStringSplitter, , CompareMethod.Text)
                    txtSubgroupname.Text = arrSplitData(0).ToString
                    txtSubgroup.Text = arrSplitData(1).ToString

                End If

            End If

        Catch ex As Exception

            ClsExceptionHandler.CorporateExceptionHandler(ex, Nothing)
        Finally
            If objFrmCommonSearch IsNot Nothing Then objFrmCommonSearch.Dispose()
        End Try
    End Sub
End Class
