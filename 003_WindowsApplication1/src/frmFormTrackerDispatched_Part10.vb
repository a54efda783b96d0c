' Loads the dispatched form-tracker rows for a branch into the courier details grid and handles
' the Accept action that records receipt confirmation. FillGridFormTrackerDispatched builds a
' query through Master_other, runs it with ClsOracle, binds the result, then runs a second lookup
' per row to fill the remarks column with a name. cmdAccept_Click reads both grids, writes two
' courier_header records through ClsOracle.InsertData_cmdarray, and returns the form to display
' state. The fields batchno, firstload and remark carry state between loading and saving.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Imports LDCommon.ClsSecurity
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    Dim LdFunctions As LDcommonFunctions
    Dim remark As String
    ''' <summary>
    ''' Passed into the load query, and set to False at the end of each load that finishes without
    ''' an exception.
    ''' </summary>
    Dim firstload As Boolean
    Dim iscalendarfocused As Boolean
    Dim batchno As Integer
    ''' <summary>
    ''' Counts dispatched detail rows during Accept and doubles as the row index into
    ''' grvwSelectedCourier, so the nth dispatched detail row is checked against row n of the
    ''' selected grid.
    ''' </summary>
    Dim ValidRow As Integer
    Dim repcheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim repdate As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim Master_other As TORVEDOR.clsMasterother

    Private Sub FillGridFormTrackerDispatched()
        Dim imdt As New DataTable
        Try
            ' Unbinding the grid and clearing its columns lets the columns be rebuilt from
            ' whatever the new query returns.
            grConCourierDetails.DataSource = Nothing

            grvwcourierDetails.Columns.Clear()
            imdt = Nothing
            Dim req As String = ""
            Dim strQuery As String = ""
            Dim strQuery2 As String = ""

            ' Request code 13 is sent with the trimmed branch text, batchno and firstload.
            strQuery = Master_other.getFormTrackerDispatched(pub_DBType, 13, ctxtBranch.Text.ToString.Trim, batchno, firstload, "", pub_Session)
            imdt = ClsOracle.GetDataTable(strQuery, pub_DBServer, pub_DBUserID, pub_DBPassword(0), req, pub_Session)
            ' With an empty result the grid stays unbound and only a message is shown.
            If imdt.Rows.Count > 0 Then
                grConCourierDetails.DataSource = imdt.DefaultView
                With grvwcourierDetails
                    .OptionsView.ColumnAutoWidth = True
                    .OptionsBehavior.Editable = True
                    .Columns.Item("rec confirmation date").OptionsColumn.ReadOnly = True
                    .Columns.Item("rec confirmation by").OptionsColumn.ReadOnly = True
                    .Columns.Item("remarks").OptionsColumn.ReadOnly = True
                    gcdetails.Text = "Added"

                    ' Columns here are addressed by position, so the query must return the
                    ' checkbox column first and the date column fifth, with the Repository editor
                    ' on the sixth.
                    .Columns(0).Width = 100
                    .Columns(0).ColumnEdit = repcheck
                    .Columns(4).ColumnEdit = repdate
                    .Columns(5).ColumnEdit = Repository

                    ' The column is hidden but still read in the loop below.
                    .Columns.Item("dispatch by").Visible = False

                End With
                ' Reassigning imdt inside this loop does not affect the binding, because the grid
                ' keeps the DataView of the first table. One query runs for each row.
                For i As Integer = 0 To grvwcourierDetails.RowCount - 1

                    strQuery2 = Master_other.getFormTrackerDispatched(pub_DBType, 14, grvwcourierDetails.GetRowCellValue(i, "dispatch by"), "", "", "", pub_Session)
                    imdt = ClsOracle.GetDataTable(strQuery2, pub_DBServer, pub_DBUserID, pub_DBPassword(0), req, pub_Session)
                    ' Rows with no match keep the remarks value from the first query.
                    If imdt Is Nothing OrElse imdt.Rows.Count = 0 Then Continue For
                    ' Only the first returned row's name is used.
                    Dim name As String = imdt.Rows(0).Item("name")
                    grvwcourierDetails.SetRowCellValue(i, "remarks", name)

                Next

            Else

                Dim response As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Dispatch value found...", "Messages", MessageBoxButtons.OK)

            End If
            firstload = False
        Catch ex As Exception
            CustomExceptionErrorMsg(ex, Me)
        End Try

    End Sub
    Private Sub cmdAccept_Click() Handles Me.AcceptClicked
        Try
            ' CloseEditor commits any cell still being edited, so the GetRowCellValue reads below
            ' see the typed value.
            grvwcourierDetails.CloseEditor()
            grvwSelectedCourier.CloseEditor()
            ' Only row 0 of the selected grid is checked at this point.
            If grvwSelectedCourier.GetRowCellValue(0, "rec confirmation by").ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please select a Dispatched By value for all rows",
                                                       "Messages", MessageBoxButtons.OK)
                Exit Sub
            Else

                ValidRow = 0
                Dim i As Integer
                For i = 0 To grvwcourierDetails.RowCount - 1
                    ' Get the specific cell value (e.g., boolean field)
                    If grvwcourierDetails.GetRowCellValue(i, "Dispatched") = 1 Then
                        If grvwcourierDetails.GetRowCellValue(i, "Conf by").ToString.Trim <> "" Then

                            If grvwSelectedCourier.GetRowCellValue(ValidRow, "Conf by").ToString.Trim = "" Then
                                Dim res As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please select a Dispatched By value for all rows",
                                                       "Messages", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If

                        End If
                        ' Increments for every dispatched row, whether or not its Conf by value is
                        ' empty.
                        ValidRow += 1

                    End If

                Next

                ' addnewrow runs before the save prompt, so it runs even when the user then
                ' answers No.
                addnewrow()
                Dim result As String = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want To save record ?",
                                                      "Messages", MessageBoxButtons.YesNoCancel)

                If result = DialogResult.Yes Then

                    ' Without save rights the handler exits quietly and skips the reset below.
                    If Not isSaveRights(GetModuleID, strUserName) Then
                        Exit Sub
                    End If

                    Dim ERRMSG As String
                    ' The first element is "Y", and the rest are column fragments. The value in
                    ' remark has each single quote doubled so it cannot end the SQL literal early.
                    Dim sValues As New ArrayList
                    With sValues
                        .Add("Y")
                        .Add("rec_confirmation_by = '" & remark.Replace("'", "''"))
                        .Add("user_id = '" & strUserName)
                        .Add("rec_confirmation_date = to_date('" & rectime)
                    End With

                    ERRMSG = ClsOracle.InsertData_cmdarray("courier_header", sValues, pub_DBServer, pub_DBUserID, pub_DBPassword(0), 1L)

                    ' The first two characters of the result are a status code compared with
                    ' IUD_INSERT, and the rest is the message shown to the user.
                    If ERRMSG.Substring(0, 2) <> IUD_INSERT Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(ERRMSG.Substring(2), "Messages", MessageBoxButtons.OK)
                        Return
                    End If

                    Dim response2 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ERRMSG.Substring(2), "Messages", MessageBoxButtons.OK)
                    sValues.Clear()

                    ' i is reused here to hold the focused row of the selected grid.
                    i = grvwSelectedCourier.FocusedRowHandle
                    Dim fma As New ArrayList
                    With fma
                        .Add("Y")
                        .Add("rec_confirmation_by = '" & remark.Replace("'", "''"))
                        .Add("rec_confirmation_by = '" & grvwSelectedCourier.GetRowCellValue(i, "rec confirmation by").ToString.Trim.Replace("'", "''"))
                    End With

                    ERRMSG = ClsOracle.InsertData_cmdarray("courier_header", fma, pub_DBServer, pub_DBUserID, pub_DBPassword(0), 1L)

                    If ERRMSG.Substring(0, 2) <> IUD_INSERT Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(Trim(ERRMSG.Substring(2)), "Messages", MessageBoxButtons.OK)
                        Return
                    End If
                    fma.Clear()


                ElseIf result = DialogResult.No Then
                    ' No leaves the form as it is, without the display-state reset.
                    Exit Sub
                ElseIf result = DialogResult.Cancel Then

                    ' Cancel disables only the STATE_DISPLAY toolbar item, then falls through to
                    ' the reset below.
                    remark = "Cancel"
                    lblBranchName.Text = ""
                    LdFunctions.LD_EnableChange(Me, False)
                    For Each item As Object In brmainmenu.Items
                        If item.Name = STATE_DISPLAY Then
                            item.Enabled = False
                        Else
                            item.Enabled = True
                        End If
                    Next

                End If

            End If
            ' Reached after Yes or Cancel. It refreshes the toolbar and colours, sets the date
            ' picker from the first indate row, clears the controls, and hides the edit buttons.
            SetToolbar()
            dtColors()
            iscalendarfocused = True
            dtpicker(grvwDate.GetRowCellValue(0, "indate"))
            mnudate.Text = dtRecgivDate.DateTime
            LdFunctions.LD_ClearControls(Me)
            LDToolBar.LD_EnableDisableToolBar(brmainmenu, STATE_DISPLAY)
            LdFunctions.LD_EnableChange(Me, False)
            grvwSelectedCourier.OptionsBehavior.Editable = False
            cmdAccept.Visible = False
            cmdrefresh.Visible = False
            cmdAddnew.Visible = False
            grvwDate.FocusedRowHandle = 0
            remark = "Cancel"

        Catch ex As Exception
            CustomExceptionErrorMsg(ex, Me)
        End Try
    End Sub


End Class
