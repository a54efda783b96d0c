' Maintains the employee master records on a form. On load it builds the toolbar and fills the
' shared field moGridSet with employee codes sorted by name. It binds that list to the navigator
' and shows the first record through DisplayRecords. Navigator clicks turn the button type into a
' row index in moGridSet and reload that employee, while toolbar clicks are raised as events
' declared elsewhere in the partial class. The Validating handlers check the code, the name and
' the dates unless mCucat is "R". Option Compare Text makes every string comparison below
' case-insensitive, including button names, sender names and the mode flag.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Add events delegates

    'Edit events delegates

    'Delete events delegates

    'Excel events delegates

    'Exit events delegates

    'Browse events delegates

    'Search events delegates

    ' Load events:

    Private Sub frmEmployee_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Try
            ' Pins the form to the top-left corner of its container.
            Me.Top = 0
            Me.Left = 0

            Dim lcToolButtons As New ArrayList
            Dim lcToolButtonstobeEnabled As New ArrayList
            ' Set the name of the buttons as they should appear in the toolbar
            With lcToolButtons
                ' Each entry is a caption followed by a $-separated position number, and the
                ' ampersand marks the mnemonic letter (for example "Ex&cel" uses C); LD_ToolBar
                ' receives these strings as they are.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
                'Call ToolBar Event from LDcommonModule
            End With
            ' The toolbar has to exist before the loop below walks brMainMenu.Items to set each
            ' button's enabled state.
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, lcToolButtons)
            ' This must run before the row-count check, because it is what fills the form-level
            ' moGridSet that the check and the first-record lookup read.
            FillDNFillDisplay()
            Call FillGridDetails()
            ' Column 0 is cEmpcode, so with any rows the first employee in name order is shown;
            ' with none, the inputs are cleared and locked.
            If moGridSet.Rows.Count <> 0 Then
                Call DisplayRecords(moGridSet.Rows(0)(0).ToString())
            Else
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
            End If
            ' Items are late-bound Objects, and every button is enabled except Save, which starts
            ' disabled; because comparison is by text, a name of "SAVE" would match as well.
            For Each lcButtons In brMainMenu.Items
                If lcButtons.name = "Save" Then
                    lcButtons.enabled = False
                    Continue For
                End If
                lcButtons.enabled = True
            Next
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only the codes, ordered by employee name, so the navigator's Position maps one-to-one
    ''' onto the rows of moGridSet used by the navigator handler.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcSqlstr As String = ""
            Dim lcErrStr As String = ""
            lcSqlstr = lcSqlstr & " Select tblEmpmaster.cEmpcode As cEmpcode "
            lcSqlstr = lcSqlstr & " From tblEmpmaster tblEmpmaster Order By tblEmpmaster.cEmpname "
            moGridSet = LD_DataTable(lcSqlstr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            dnFillDisplay.DataSource = moGridSet.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one employee's full row by code and copies each column, trimmed, into its editor; both
    ''' sides of the match are trimmed, and single quotes are doubled so O'NEIL becomes O''NEIL
    ''' inside the literal.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcEmpcode As String)

        ''for Displaying the record which is selected in filldisplay

        Try

            Dim lcSqlstr As String = ""
            Dim lcErrStr As String = ""
            ' Comparing a String with Nothing in VB is also true for "", so an empty code exits
            ' here as well as a null one.
            If lcEmpcode = Nothing Then Exit Sub

            lcSqlstr = ""
            lcSqlstr = lcSqlstr & " Select tblEmpmaster.cEmpcode as cEmpcode,tblEmpmaster.cEmpname as cEmpname,"
            lcSqlstr = lcSqlstr & " tblEmpmaster.cPannumber as cPannumber,tblEmpmaster.cBranchname as cBranchname,"
            lcSqlstr = lcSqlstr & " tblEmpmaster.cZone as cZone,tblEmpmaster.dJoiningdate as dJoiningdate,"
            lcSqlstr = lcSqlstr & " tblEmpmaster.dReleiveddate as dReleiveddate,tblEmpmaster.cDepartment as cDepartment,"
            lcSqlstr = lcSqlstr & " tblEmpmaster.cEmpgrade as cEmpgrade ,tblEmpmaster.cckycempcode,tblEmpmaster.cckycBranchcode,"
            lcSqlstr = lcSqlstr & " tblEmpmaster.cckycregioncode,tblEmpmaster.cckycficode,tblEmpmaster.cdesignation,tblEmpmaster.Cckycorgname,tblEmpmaster.Cckycipvempcode"
            lcSqlstr = lcSqlstr & " From tblEmpmaster tblEmpmaster "
            lcSqlstr = lcSqlstr & " Where trim(tblEmpmaster.cEmpcode) = '" & lcEmpcode.Trim.Replace("'", "''") & "' "
            ' This local declaration shadows the form-level moGridSet, so the detail query never
            ' replaces the navigator's code list.
            Dim moGridSet As DataTable
            moGridSet = LD_DataTable(lcSqlstr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' A null result or an unmatched code leaves the editors showing whatever record was
            ' displayed before.
            If moGridSet Is Nothing Then Exit Sub
            If moGridSet.Rows.Count = 0 Then Exit Sub
            ctxtEmployeecode.Text = Trim(moGridSet(0)("cEmpcode").ToString)
            ctxtEmployeename.Text = Trim(moGridSet(0)("cEmpname").ToString)
            ctxtPannumber.Text = Trim(moGridSet(0)("cPannumber").ToString)
            leBranch.Text = Trim(moGridSet(0)("cBranchname").ToString)
            leZonalCode.Text = Trim(moGridSet(0)("cZone").ToString)
            dtxtJoiningdate.Text = moGridSet(0)("dJoiningdate")
            ctxtDepartment.Text = Trim(moGridSet(0)("cDepartment").ToString)
            ' A null relieving date gives an empty ToString, so the editor is cleared instead of
            ' being assigned DBNull; the joining date above is assigned with no such check.
            If moGridSet(0)("dReleiveddate").ToString = "" Then
                dtxtRelievingdate.Text = ""
            Else
                dtxtRelievingdate.Text = moGridSet(0)("dReleiveddate")
            End If
            ctxtDepartment.Text = Trim(moGridSet(0)("cDepartment").ToString)
            ' DataRow lookup by name falls back to case-insensitive matching, which lets CEMPGRADE
            ' find the cEmpgrade column.
            ccboEmployeetype.Text = Trim(moGridSet(0)("CEMPGRADE").ToString)
            ctxtckycEmpcode.Text = Trim(moGridSet(0)("CCKYCEMPCODE").ToString)
            ctxtckycBrcode.Text = Trim(moGridSet(0)("CCKYCBRANCHCODE").ToString)
            ctxtckycRegcode.Text = Trim(moGridSet(0)("CCKYCREGIONCODE").ToString)
            ctxtCkycFICode.Text = Trim(moGridSet(0)("CCKYCFICODE").ToString)
            ctxtDesignation.Text = Trim(moGridSet(0)("CDESIGNATION").ToString)
            cTxtckycOrgname.Text = Trim(moGridSet(0)("Cckycorgname").ToString)
            ctxtIPVEmpCode.Text = Trim(moGridSet(0)("CCKYCIPVEMPCODE").ToString)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            ' Starts from the navigator's current position, so a button type not listed below
            ' keeps that index and redisplays the current row.
            Dim lnPosition As Integer = dnFillDisplay.Position
            Select Case e.Button.ButtonType.ToString()
                Case "First"
                    lnPosition = 0
                Case "Last"
                    lnPosition = moGridSet.Rows.Count - 1
                Case "Next"
                    lnPosition = lnPosition + 1
                Case "Prev"
                    lnPosition = lnPosition - 1
            End Select
            ' Moves past either end are dropped without an audit entry: Next on the last of 10
            ' rows gives 10, which fails the check against 9.
            If lnPosition >= 0 And lnPosition <= moGridSet.Rows.Count - 1 Then
                'Register the Action for Audit
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuEmployee)
                DisplayRecords(moGridSet.Rows(lnPosition)(0).ToString())
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Forwards each toolbar item to the matching form event by its Name; an unmatched name does
    ''' nothing.
    ''' </summary>
    Private Sub brMainmenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        ' For Add Main Form
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
                ' For Edit Main Form
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a fixed list of grades and selects the first one; items are added without clearing,
    ''' so a second call would list each grade twice.
    ''' </summary>
    Private Sub FillEmployeeType()
        Try
            With ccboEmployeetype.Properties
                .Items.Add("BUSINESS DEVELOPMENT MANAGER")
                .Items.Add("DATA ENTRY OPERATOR")
                .Items.Add("EXECUTIVE")
                .Items.Add("MANAGER")
                .Items.Add("SALES MANAGER")
                .Items.Add("SCRUTINY")
                .Items.Add("RSM")
            End With
            ccboEmployeetype.SelectedIndex = 0
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' One F1 handler is shared by nine editors and picks a help topic from the late-bound
    ''' sender.name; any other key is ignored.
    ''' </summary>
    Private Sub ctxtEmployeecode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtDepartment.KeyDown, ctxtPannumber.KeyDown, ctxtEmployeecode.KeyDown, dtxtJoiningdate.KeyDown, dtxtRelievingdate.KeyDown, ccboEmployeetype.KeyDown, ctxtEmployeename.KeyDown, leBranch.KeyDown, leZonalCode.KeyDown

        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ctxtEmployeecode"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2582")
                    Case "ctxtEmployeename"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2583")
                    Case "ccboEmployeetype"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2584")
                    Case "ctxtPannumber"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2585")
                    Case "ctxtBranchname", "leBranch"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2586")
                    Case "ctxtZone", "leZonalCode"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2587")
                    Case "ctxtDepartment"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2588")
                    Case "dtxtJoiningdate"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2589")
                    Case "dtxtRelievingdate"
                        Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO.chm", System.Windows.Forms.HelpNavigator.TopicId, "2590")
                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only for ctxtEmployeecode and is skipped when mCucat is "R". An empty code, or a code
    ''' already in tblEmpmaster, sets e.Cancel, which keeps focus in the field.
    ''' </summary>
    Private Sub ctxtEmployeecode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtEmployeecode.Validating
        Try
            Dim lcErrStr As String = ""
            Dim lcSqlStr As String
            e.Cancel = False
            If mCucat <> "R" Then
                If ctxtEmployeecode.Text = "" Then
                    XtraMessageBox.Show("Employee Code can not be Left Empty", "Employee Code Problem", MessageBoxButtons.OK)
                    e.Cancel = True
                Else
                    ' Unlike DisplayRecords, this lookup compares the text untrimmed, so " E01"
                    ' would not match a stored "E01"; quotes are still doubled.
                    lcSqlStr = " Select tblEmpmaster.cEmpcode as cEmpcode From tblEmpmaster Where tblEmpmaster.cEmpcode =  '" & ctxtEmployeecode.Text.Replace("'", "''") & "' "
                    Dim moGridSet As DataTable
                    moGridSet = LD_DataTable(lcSqlStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    If moGridSet.Rows.Count > 0 Then
                        XtraMessageBox.Show("Employee already Exists in Employee Master", "Employee Code Problem", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Requires a non-empty name outside "R" mode; whitespace alone passes, since the text is not
    ''' trimmed.
    ''' </summary>
    Private Sub ctxtEmployeename_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtEmployeename.Validating
        Try
            e.Cancel = False
            If mCucat <> "R" Then
                If ctxtEmployeename.Text = "" Then
                    XtraMessageBox.Show("Employee Name can not be Left Empty", "Employee Name Problem", MessageBoxButtons.OK)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The relieving date is optional, so a blank field returns before the mode check is reached.
    ''' </summary>
    Private Sub dtxtReleivingdate_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles dtxtRelievingdate.Validating
        Try
            e.Cancel = False
            If dtxtRelievingdate.Text.Trim = "" Then Exit Sub

            If mCucat <> "R" Then
                ' This literal is the masked editor's empty pattern, so an unfilled mask skips the
                ' date comparison.
                If dtxtRelievingdate.Text <> "  /  /    " Then
                    ' Equal dates pass because the test is strictly greater: joining 10/05/2020
                    ' with relieving 01/05/2020 cancels, while the same day for both is accepted.
                    If dtxtJoiningdate.DateTime > dtxtRelievingdate.DateTime Then
                        XtraMessageBox.Show("Relieving Date cannot be less than Joining date", "Releived Date Problem", MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


End Class
