' Employee master form logic: it checks PAN format and uniqueness, loads all employees into a
' grid, keeps the detail display in step with grid clicks and arrow keys, fills the zone and
' branch lookups from remote tables, and supplies its menu item through IMenuDetails.
' FillGridDetails fills moGridSet, and the click and key handlers then index moGridSet by data
' source row, reading the employee code from column 0, so the grid must be filled before those
' handlers can find a row. The field mCucat decides whether PAN validation runs and which
' duplicate query is used. Option Compare Text makes every string = and <> in this file
' case-insensitive, so a mode value "r" matches "R".
Option Compare Text

Imports System.ComponentModel

Partial Public Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmSearchEventHandler()

    ''' <summary>
    ''' Checks a PAN as five letters, four digits and one letter, then checks that no other employee
    ''' row has the same value; any failure shows a message and sets e.Cancel, which keeps focus in
    ''' the PAN box.
    ''' </summary>
    Private Sub ctxtPannumber_Validating(sender As Object, e As CancelEventArgs) Handles ctxtPannumber.Validating
        Try
            e.Cancel = False
            Dim lsMessage As String
            ' In mode "R" neither the format check nor the duplicate check runs.
            If mCucat <> "R" Then
                If Trim(ctxtPannumber.Text) <> "" Then
                    Dim lsPanChar As String
                    Dim i As Integer = 0
                    ' Because i is incremented before use, the loop visits positions 1 to 11. The
                    ' pass with i = 11 matches none of the branches below, so only the first ten
                    ' characters are checked and anything after them is accepted.
                    Do While i <= 10
                        i = i + 1
                        lsPanChar = Mid(Trim(ctxtPannumber.Text), i, 1)
                        ' Mid returns "" past the end of the text, and a space trims to "", so
                        ' both a short entry and an embedded space land here. For example, "ABC"
                        ' fails at i = 4 with the alpha message, and "ABCDE12" fails at i = 8 with
                        ' the numeric message.
                        If lsPanChar.Trim = "" Then
                            If i <= 5 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("First 5 Characters should be Alpha in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            End If
                            If i > 5 And i < 10 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            End If
                            If i = 10 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("Last Characters should be Alpha in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            End If
                        Else
                            If i <= 5 Then
                                ' Asc is not affected by Option Compare Text, so only uppercase A
                                ' to Z (65 to 90) pass. "abcde1234f" fails at i = 1, while
                                ' "ABCDE1234F" passes all ten positions.
                                If Asc(lsPanChar) < 65 Or Asc(lsPanChar) > 90 Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("First 5 Characters should be Alpha in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If
                            ElseIf i > 5 And i < 10 Then
                                If Asc(lsPanChar) < 48 Or Asc(lsPanChar) > 57 Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If
                            ElseIf i = 10 Then
                                If Asc(lsPanChar) < 65 Or Asc(lsPanChar) > 90 Then
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Last Characters should be Alpha in PAN Number", "PAN Number Problem", MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If
                            End If
                        End If
                    Loop
                End If
                ' The duplicate lookup sits outside the format check, so it still runs after a
                ' format failure and when the box is blank, and it can show a second message.
                Dim loDt As DataTable
                Dim lcQuery As String = ""
                lsMessage = ""
                If mCucat = "I" Then
                    lcQuery = ""
                    ' Single quotes in the PAN are doubled so the value stays inside the SQL
                    ' string literal. In insert mode any existing row with this PAN cancels the
                    ' edit.
                    lcQuery = lcQuery + " Select tblEmpmaster.cPanNumber as cPanNumber From tblEmpmaster Where tblEmpmaster.cPannumber =  '" & Replace(ctxtPannumber.Text, "'", "''") & "' "
                    loDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lsMessage)
                    If loDt.Rows.Count > 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("PAN Number already Exists in Employee Master", "PAN Number Problem", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                ElseIf mCucat = "U" Then
                    lcQuery = ""
                    lcQuery = lcQuery + " Select tblEmpmaster.cPanNumber as cPanNumber From tblEmpmaster tblEmpmaster Where tblEmpmaster.cPannumber = '" & Replace(ctxtPannumber.Text, "'", "''") & "' "
                    ' In update mode the employee's own row is excluded by its code, so saving an
                    ' unchanged PAN does not count as a duplicate.
                    lcQuery = lcQuery + " and tblEmpmaster.cEmpcode != '" & Replace(ctxtEmployeecode.Text, "'", "''") & "' "
                    loDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lsMessage)
                    If loDt.Rows.Count > 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("PAN Number already Exists in Employee Master", "PAN Number Problem", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every employee, ordered by name, into moGridSet and binds its DefaultView to the
    ''' grid; the quoted aliases become the column captions.
    ''' </summary>
    Private Sub FillGridDetails()
        Try
            Dim lcMessage As String = ""
            Dim lcQuery As String = ""

            ' Emp Code must stay the first selected column, because the click and arrow-key
            ' handlers read Item(0) as the key passed to DisplayRecords.
            lcQuery += " Select tblEmpmaster.cEmpcode as ""Emp Code"","
            lcQuery += " tblEmpmaster.cEmpname as ""Employee Name"","
            lcQuery += " tblEmpmaster.cEmpgrade as ""Employee Type"","
            lcQuery += " tblEmpmaster.cPannumber as ""PAN Number"","
            lcQuery += " tblEmpmaster.cBranchname as ""Branch Name"","
            lcQuery += " tblEmpmaster.cZone as ""Zone"","
            lcQuery += " tblEmpmaster.cDepartment as ""Department"","
            lcQuery += " tblEmpmaster.dJoiningdate as ""Joining Date"","
            lcQuery += " tblEmpmaster.dReleiveddate as ""Releived Date"","
            lcQuery += " tblEmpmaster.cckycempcode as ""CKYC Employee Code"","
            lcQuery += " tblEmpmaster.cckycBranchcode as ""CKYC Branch Code"","
            lcQuery += " tblEmpmaster.cckycregioncode as ""CKYC Region Code"","
            lcQuery += " tblEmpmaster.cckycficode as ""CKYC FI Code"","
            lcQuery += " tblEmpmaster.cdesignation as ""Designation"","
            lcQuery += " tblEmpmaster.Cckycorgname as ""Organization Name"","
            lcQuery += " tblempmaster.cckycipvempcode as ""IPV Emp Code"""
            lcQuery += " From tblEmpmaster tblEmpmaster "
            lcQuery += " Order by tblEmpmaster.cEmpname"
            moGridSet = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage)
            If Not moGridSet Is Nothing Then
                ' An empty result is still bound, so the grid is cleared.
                grEmployeeDetails.DataSource = moGridSet.DefaultView
                ' Column fitting and SetGridFeatures run only when there are rows, so an empty
                ' result leaves the grid bound but not re-styled.
                If moGridSet.Rows.Count > 0 Then
                    grvwEmployee.OptionsView.ColumnAutoWidth = True
                    grvwEmployee.BestFitColumns()
                    SetGridFeatures(grvwEmployee)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grEmployeeDetails_Click(sender As Object, e As EventArgs) Handles grEmployeeDetails.Click
        Try
            ' GetFocusedDataSourceRowIndex maps the focused grid row, which may be sorted or
            ' filtered, back to the row index in moGridSet, the grid's data source. It returns a
            ' negative value when no data row is focused, such as a click on a header.
            Dim n As Integer = Me.grvwEmployee.GetFocusedDataSourceRowIndex
            If n < 0 Then
                Exit Sub
            End If
            ' Loads the clicked employee by code and moves dnFillDisplay to the same row index, so
            ' both stay on one record.
            DisplayRecords(moGridSet.Rows(n).Item(0).ToString)
            dnFillDisplay.Position = n
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grEmployeeDetails_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles grEmployeeDetails.ProcessGridKey
        Try
            Dim lnCurrentRow As Integer
            ' This key event is handled before the grid moves focus, so the target row is the
            ' focused row handle plus or minus one, mapped to its data source row index.
            lnCurrentRow = Me.grvwEmployee.GetFocusedDataSourceRowIndex
            If e.KeyCode = Keys.Down Then
                ' The IsLastRow and IsFirstRow guards stop the handle plus or minus one from
                ' pointing past either end. At those ends the key changes nothing here.
                If Not grvwEmployee.IsLastRow Then
                    lnCurrentRow = Me.grvwEmployee.GetDataSourceRowIndex(Me.grvwEmployee.FocusedRowHandle + 1)
                    Call DisplayRecords(moGridSet.Rows(lnCurrentRow).Item(0).ToString)
                    dnFillDisplay.Position = lnCurrentRow
                End If
            ElseIf e.KeyCode = Keys.Up Then
                If Not grvwEmployee.IsFirstRow Then
                    lnCurrentRow = Me.grvwEmployee.GetDataSourceRowIndex(Me.grvwEmployee.FocusedRowHandle - 1)
                    Call DisplayRecords(moGridSet.Rows(lnCurrentRow).Item(0).ToString)
                    dnFillDisplay.Position = lnCurrentRow
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the form's frmExcel event and passes the employee grid view and this form to
    ''' FrmSpreadSheet.ShowDocument.
    ''' </summary>
    Private Sub frmEmployee_frmExcel() Handles Me.frmExcel
        FrmSpreadSheet.ShowDocument(grvwEmployee, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    Private Sub frmEmployee_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the logo and motto controls on frmMenu are moved to the
        ' bottom of their parents' z-order; minimizing or restoring changes nothing.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu

            End With
        End If
    End Sub

    Private Sub leZonalCode_HandleCreated(sender As Object, e As EventArgs) Handles leZonalCode.HandleCreated
        Try
            Dim lcQuery As String = ""
            Dim lcMessage As String = ""
            ' HandleCreated can fire again if the control's handle is recreated; the DataSource
            ' check keeps the query and the column additions from running twice and adding
            ' duplicate lookup columns.
            If leZonalCode.Properties.DataSource Is Nothing Then
                lcQuery += "Select distinct tblzonalmaster.czocode as ""czocode"",tblzonalmaster.czoname as ""czoname"" "
                lcQuery += " from ldbo.tblzonalmaster@cmldlink order by czocode  "
                With leZonalCode
                    .Properties.DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup never opens on its own while typing; AutoComplete fills in
                    ' matches, and Space is the key that closes an opened popup.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("czocode", 20, "czocode"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("czoname", 20, "czoname"))
                    ' Display and value are both the zone name, so the editor's EditValue is the
                    ' name, and the code is seen only as a column in the popup.
                    .Properties.DisplayMember = "czoname"
                    .Properties.ValueMember = "czoname"
                    .Properties.Columns("czocode").Visible = True
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Errors here are reported with Nothing rather than this form, because the handler can
            ' run while the form's handle is still being set up.
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub leBranch_HandleCreated(sender As Object, e As EventArgs) Handles leBranch.HandleCreated
        Try
            Dim lcQuery As String = ""
            Dim lcMessage As String = ""
            ' Same one-time fill as the zonal lookup, but from the remote branch table; EditValue
            ' is the branch name, not the branch code.
            If leBranch.Properties.DataSource Is Nothing Then
                lcQuery += "Select distinct ldbo.branchho.BRANCHCODE as ""BRANCHCODE"", ldbo.branchho.BRANCHNAME as ""BRANCHNAME"" "
                lcQuery += "from ldbo.branchho@cmldlink  order by BRANCHCODE "
                With leBranch
                    .Properties.DataSource = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMessage).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRANCHCODE", 20, "BRANCHCODE"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRANCHNAME", 20, "BRANCHNAME"))
                    .Properties.DisplayMember = "BRANCHNAME"
                    .Properties.ValueMember = "BRANCHNAME"
                    .Properties.Columns("BRANCHCODE").Visible = True
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the menu system the frmMenu button for this form through IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuEmployee
        End Get
    End Property

End Class
