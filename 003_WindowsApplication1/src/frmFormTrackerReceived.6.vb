' Handles the events of a form that records received items against branches. It manages a grid of
' selected couriers, a branch code box with its lookup and validation, and a received-date editor.
' The mode in strMode gates most of the work: an empty mode blocks the F2 lookup, and Add or Edit
' enables the branch and date checks. CheckBranchCode calls GetBranchlist, which fills the three
' shared tables dtBranchF, dtBranchS and dtSelect before they are read. Clicking a grid row, or
' any key except Tab, passes the row's BranchF and BranchS values to GetRowDetails.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports System.ComponentModel
Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

    Private dtSelect As DataTable
    Private dtBranchF As DataTable
    Private dtBranchS As DataTable
    Private strMode As String
    Dim clsMasterother As clsMasterother

    ''' <summary>
    ''' The focused column and focused row are used, not the cell named in e. A value of 1 stamps
    ''' InsertdateT with today's date as day/abbreviated month/four-digit year, and any other value
    ''' clears it.
    ''' </summary>
    Private Sub grvwSelectedCourier_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwSelectedCourier.CellValueChanging
        Try
            If grvwSelectedCourier.FocusedColumn.FieldName = "selectB" Then
                Dim rowhandle As Integer = grvwSelectedCourier.FocusedRowHandle
                If rowhandle >= 0 Then
                    Select Case (e.Value)
                        Case 1
                            grvwSelectedCourier.SetRowCellValue(rowhandle, "InsertdateT", Format(Now, "dd/MMM/yyyy"))
                            Exit Select
                        Case Else
                            grvwSelectedCourier.SetRowCellValue(rowhandle, "InsertdateT", "")
                            Exit Select
                    End Select
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub grvwSelectedCourier_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwSelectedCourier.KeyDown
        Try
            ' Tab only moves focus to the details grid. Every other key reloads details for the
            ' row focused when the key is pressed.
            If e.KeyCode = Keys.Tab Then
                grvwcourierDetails.Focus()
            Else
                Dim index2 As Integer = grvwSelectedCourier.FocusedRowHandle
                ' Both BranchF and BranchS are checked for blank before either is converted with
                ' CInt.
                If grvwSelectedCourier.GetRowCellValue(index2, "BranchF").ToString().Trim() <> "" AndAlso grvwSelectedCourier.GetRowCellValue(index2, "BranchS").ToString().Trim() <> "" Then
                    GetRowDetails(CInt(grvwSelectedCourier.GetRowCellValue(index2, "BranchF")), CInt(grvwSelectedCourier.GetRowCellValue(index2, "BranchS")))
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub grvwSelectedCourier_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwSelectedCourier.RowCellClick
        Try
            ' Same branch check and GetRowDetails call as the KeyDown handler, followed by showing
            ' the received date on the mnudate menu item.
            Dim index As Integer = grvwSelectedCourier.FocusedRowHandle
            If grvwSelectedCourier.GetRowCellValue(index, "BranchF").ToString().Trim() <> "" AndAlso grvwSelectedCourier.GetRowCellValue(index, "BranchS").ToString().Trim() <> "" Then
                GetRowDetails(CInt(grvwSelectedCourier.GetRowCellValue(index, "BranchF")), CInt(grvwSelectedCourier.GetRowCellValue(index, "BranchS")))
                ' CStr formats the date by the current culture, not by the dd/MMM/yyyy pattern
                ' used for grid cells.
                Dim strDocDate As String = CStr(dtRecgivDate.DateTime)

                mnudate.Caption = strDocDate
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub ctxtBranch_GotFocus(sender As Object, e As EventArgs) Handles ctxtBranch.GotFocus
        stbarHelp.Caption = "Press F2 to view Branch Listand F1 to view Help"
    End Sub


    Private Sub ctxtBranch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtBranch.KeyPress
        Try
            GC.Collect()
            ' Accepts ASCII letters, digits, backspace (8), Enter (13), space (32), period (46)
            ' and hyphen (45). Any other code is set to 0 and swallowed through e.Handled. For
            ' example, "A" (65) passes and "@" (64) is blocked.
            Dim chr As Integer = Asc(e.KeyChar)
            Select Case chr
                Case 65 To 90, 97 To 122, 48 To 57, 8, 13, 32, 46
                Case 45
                Case Else
                    chr = 0
            End Select

            If chr = 0 Then
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves eight controls. F2 always runs the branch search and fills ctxtBranch,
    ''' whichever control sent the key.
    ''' </summary>
    Private Sub ctxtBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtBranch.KeyDown, ntxtQuantity.KeyDown, lecourieredit.KeyDown, cmbIOFlag.KeyDown, ctxtrefcode.KeyDown, ctxtOperator.KeyDown, ctxtDocType.KeyDown, dtRecgivDate.KeyDown
        Try
            GC.Collect()
            Using commoncom As New frmCommonSearch
            ' With no mode set, the sub exits before any dialog opens. Leaving the Using block
            ' still disposes the search form.
            If strMode = "" Then Exit Sub
            If (e.KeyCode = Keys.F2) Then
                ' The shared commonSearch value selects the branch list in the search form, and it
                ' is reset to empty as soon as the dialog closes.
                commonSearch = "Branch"
                Dim formopen As DialogResult = commoncom.ShowDialog(Me)
                commonSearch = ""
                ' An empty return string means nothing was picked, so the branch box and name stay
                ' unchanged.
                If commoncom.pcSearchRetString <> "" Then
                    Dim SearchStr As String()
                    ' The result has the form code||name. For example, "12||Main" gives code "12"
                    ' and name "Main". A result without "||" makes SearchStr(1) throw, and the
                    ' Catch then reports the error.
                    SearchStr = Split(commoncom.pcSearchRetString, "||")
                    ctxtBranch.Text = SearchStr(0).ToString()
                    lblBranchName.Text = SearchStr(1).ToString()
                End If
            ElseIf (e.KeyCode = Keys.F1) Then
                ' Option Compare Text makes these string cases case-insensitive, so a control's
                ' name matches in any casing. A sender with no matching name shows no help.
                Select Case sender.Name
                    Case "CTXTCARTONNO"
                        Help.ShowHelp(Me, Application.StartupPath & helphelpFilename, HelpNavigator.TopicId, "1010")
                    Case "DTRECGIVDATE"
                        Help.ShowHelp(Me, Application.StartupPath & helphelpFilename, HelpNavigator.TopicId, "1004")
                    Case "CTXTREMARKS"
                        Help.ShowHelp(Me, Application.StartupPath & helphelpFilename, HelpNavigator.TopicId, "1011")
                    Case "LECOURIEREDIT"
                        Help.ShowHelp(Me, Application.StartupPath & helphelpFilename, HelpNavigator.TopicId, "1007")
                    Case "CTXTREFCODE"
                        Help.ShowHelp(Me, Application.StartupPath & helphelpFilename, HelpNavigator.TopicId, "1008")
                    Case "CMBIOFLAG"
                        Help.ShowHelp(Me, Application.StartupPath & helphelpFilename, HelpNavigator.TopicId, "1009")
                    Case "CMBFORMNO"
                        Help.ShowHelp(Me, Application.StartupPath & helphelpFilename, HelpNavigator.TopicId, "2003")
                    Case "CTXTFORMNO"
                        Help.ShowHelp(Me, Application.StartupPath & helphelpFilename, HelpNavigator.TopicId, "4003")
                    Case "PFORM"
                        Help.ShowHelp(Me, Application.StartupPath & helphelpFilename, HelpNavigator.TopicId, "4001")
                End Select
            End If
            End Using
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub ctxtBranch_Validating(sender As Object, e As CancelEventArgs) Handles ctxtBranch.Validating
        ' e.Cancel is never set here, so focus can still leave a bad branch code. CheckBranchCode
        ' moves focus back itself.
        CheckBranchCode()
    End Sub
    Private Sub CheckBranchCode()
        Try
            ' Outside Add and Edit, no check is made and the branch box accepts anything.
            If strMode = "Add" Or strMode = "Edit" Then

                If ctxtBranch.Text = "" Then
                    XtraMessageBox.Show(" *** Please Check the Branch *** ", "Condition", MessageBoxButtons.OK)
                    ctxtBranch.Focus()
                Else

                    ' Must run before the row counts below, because it replaces all three tables.
                    GetBranchlist()

                    ' A match in any one table accepts the code. The name is taken from the first
                    ' non-empty table in the order F, S, Select, and focus then moves to the
                    ' courier editor.
                    If dtBranchF.Rows.Count > 0 Or dtBranchS.Rows.Count > 0 Or dtSelect.Rows.Count > 0 Then
                        If dtBranchF.Rows.Count > 0 Then
                            lblBranchName.Text = dtBranchF.Rows(0)("branchname").ToString().Trim()
                        ElseIf dtBranchS.Rows.Count > 0 Then
                            lblBranchName.Text = dtBranchS.Rows(0)("branchname").ToString().Trim()
                        ElseIf dtSelect.Rows.Count > 0 Then
                            lblBranchName.Text = dtSelect.Rows(0)("branchname").ToString().Trim()
                        End If
                        lecourieredit.Enabled = True
                        lecourieredit.Focus()
                    Else
                        Dim Sresult As DialogResult = XtraMessageBox.Show(" *** No branch for this code *** ", "condition", MessageBoxButtons.OK)
                        ' The rejected code is cleared so that the next attempt starts from a
                        ' blank box.
                        ctxtBranch.Text = ""
                        ctxtBranch.Focus()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    Private Sub GetBranchlist()
        Try

            Dim dtFormT As New DataTable
            Dim strResponse As String = ""
            Dim errorvalue As String = ""
            Dim strFormID As String = ""
            ' The three queries differ only in the selector passed (9, 10, 11), and each takes the
            ' trimmed branch code. Each response string is turned into a DataTable by
            ' CCMDataTable.
            strResponse = clsMasterother.getformTrackerReceived(menuid, 9, ctxtBranch.Text.ToString().Trim(), 0, "", "", "", "", connectionMode)
            dtBranchF = CCMDataTable(strResponse, errType, menudatamod, programid(0), errorvalue, connectionMode)
            strResponse = clsMasterother.getformTrackerReceived(menuid, 10, ctxtBranch.Text.ToString().Trim(), 0, "", "", "", "", connectionMode)
            dtBranchS = CCMDataTable(strResponse, errType, menudatamod, programid(0), errorvalue, connectionMode)
            strResponse = clsMasterother.getformTrackerReceived(menuid, 11, ctxtBranch.Text.ToString().Trim(), 0, "", "", "", "", connectionMode)
            dtSelect = CCMDataTable(strResponse, errType, menudatamod, programid(0), errorvalue, connectionMode)

        Catch ex As Exception
            ' Rethrows to CheckBranchCode, whose Catch shows the error. In that case the three
            ' tables keep whatever was assigned before the failure.
            Throw
        End Try
    End Sub

    Private Sub dtRecgivDate_Validating(sender As Object, e As CancelEventArgs) Handles dtRecgivDate.Validating
        Try
            If strMode = "Add" Or strMode = "Edit" Then
                ' A future date is rejected, and e.Cancel keeps focus in the date editor until it
                ' is corrected.
                If (dtRecgivDate.DateTime > Date.Now) Then
                    Dim result As DialogResult = XtraMessageBox.Show("Date Recd cant be Grater than Sysdate", "Condition", MessageBoxButtons.OK)
                    dtRecgivDate.Focus()
                    e.Cancel = True
                    Exit Sub

                Else
                    ' In Add mode, an accepted date makes the courier grid editable, loads its
                    ' rows through GetCourierList and focuses it.
                    If strMode = "Add" Then
                        grvwcourierDetails.OptionsBehavior.Editable = True
                        GetCourierList()
                        grvwcourierDetails.Focus()
                    End If
                End If

                ' This block sits outside the Else above, but a date rejected as being in the
                ' future leaves the sub before it is reached.
                If strMode = "Edit" Then
                    ' In Edit mode, each selected row that already has a ReceiveDate gets the new
                    ' date as dd/MMM/yyyy. Rows with an empty ReceiveDate are left empty.
                    For Index As Integer = 0 To grvwSelectedCourier.RowCount - 1

                        If grvwSelectedCourier.GetRowCellValue(Index, "ReceiveDate").ToString() <> "" Then
                            grvwSelectedCourier.SetRowCellValue(Index, "ReceiveDate", dtRecgivDate.DateTime.ToString("dd/MMM/yyyy"))
                        End If
                    Next

                End If

            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
End Class
