' Maintains the RM employee master form. On load it builds the toolbar and shows the first record
' in moDataTable. Toolbar clicks are routed to form events, and the handlers here set the mode
' kept in mCucat: "I" for add, "U" for edit, "D" for delete and "R" for refresh. Records are read
' with SQL through ModDataCall.LD_DataTable, and deletes go through a stored procedure; both calls
' signal success with a result beginning "99". Option Compare Text makes every = string comparison
' here case-insensitive, including the toolbar item names.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Closing is cancelled unless IsExiting is True. The Exit handler sets it just before
    ''' Me.Close, so the confirmed Exit path is what actually closes the form.
    ''' </summary>
    Private Sub FrmutiRmmaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If (IsExiting = False) Then e.Cancel = True
    End Sub
    Private Sub FrmutiRmmaster_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape acts as Refresh only while both Refresh and Exit are enabled. Add and Edit
        ' disable both, so Escape does nothing during data entry.
        If e.KeyChar = Chr(Keys.Escape) Then
            For Each loitem As Object In brMainMenu.Items
                If (loitem.name = "Refresh" Or loitem.name = "Exit") AndAlso loitem.enabled = False Then
                    Exit Sub
                End If
            Next
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub
    Private Sub FrmutiRmmaster_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim loitem As Object
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Space closes the date pop-ups, so a date can be picked without the mouse.
        Me.dtxtJoiningDate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.dtxtRelievingdate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0
        Try
            ' The text before $ is the caption, with & marking its access key. The numbers after $
            ' run 0 to 7 in list order.
            Dim loTbl As New ArrayList()
            With loTbl
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loTbl)
            FillDNFillDisplay()

            GrVwRmMaster.ColumnPanelRowHeight = 30

            ' The first column of the first row is the employee code passed to DisplayRecords.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            ' The form opens read-only with Save disabled; Add or Edit must unlock it.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loitem In brMainMenu.Items
                If loitem.name = "Save" Then
                    loitem.enabled = False
                Else
                    loitem.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fetches one record by employee code and copies its columns into the controls. A blank or
    ''' all-space code returns at once, because comparing a String with Nothing in VB treats Nothing
    ''' as an empty string.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim Rmdetails As DataTable
        Dim lcerror As String
        Dim lcErrStr As String
        Try
            lcErrStr = ""
            Lcstr = Lcstr.Trim
            If Lcstr = Nothing Then
                Exit Sub
            End If
            lcerror = ""
            lcErrStr = lcErrStr + ""
            lcErrStr = lcErrStr + "select tblrmutimaster.crmcode as ""Employee code"",tblrmutimaster.crmname as ""Employee Name"",tblrmutimaster.crmtype as ""Employee Type"","
            lcErrStr = lcErrStr + "tblrmutimaster.cpannumber as ""Pan Number"",tblrmutimaster.cbranchname as ""Branch Name"",tblrmutimaster.czone as ""Zone"", "
            lcErrStr = lcErrStr + "tblrmutimaster.cdepartment as ""Department"",tblrmutimaster.djoiningdate as ""Joinning Date"",tblrmutimaster.dreleiveddate as ""Releived date"""
            ' Single quotes are doubled to keep the code inside the SQL literal, so O'Neil becomes
            ' 'O''Neil'. Both sides are trimmed, so padding on either side still matches.
            lcErrStr = lcErrStr + " from tblrmutimaster tblrmutimaster Where trim(tblrmutimaster.crmcode) = '" + Lcstr.Trim.Replace("'", "''") + "' "
            Rmdetails = ModDataCall.LD_DataTable(lcErrStr, gcUserId, gcUserPass, gcDataString(0), lcerror)
            ' A result starting with "99" means success. Otherwise the text after the first two
            ' characters is shown as the message.
            If lcerror.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcerror.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            ' An unknown code leaves the controls as they were.
            If Rmdetails.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Columns are looked up by the aliases in the select above, so renaming an alias means
            ' renaming it here as well.
            ctxtEmployeeCode.Text = Trim(Rmdetails(0)("Employee code").ToString)
            ctxtEmployeeName.Text = Trim(Rmdetails(0)("Employee Name").ToString)
            ctxtEmployeeType.Text = Trim(Rmdetails(0)("Employee Type").ToString)
            ctxtPANNumber.Text = Trim(Rmdetails(0)("Pan Number").ToString)
            CbBranchcode.Text = Trim(Rmdetails(0)("Branch Name").ToString)
            CbZone.Text = Trim(Rmdetails(0)("Zone").ToString)
            ctxtDepartment.Text = Trim(Rmdetails(0)("Department").ToString)
            ' A NULL date clears the editor rather than showing a default date.
            If IsDBNull(Rmdetails(0)("Joinning Date")) = False Then
                dtxtJoiningDate.EditValue = Rmdetails(0)("Joinning Date")
            Else
                dtxtJoiningDate.EditValue = Nothing
            End If
            If IsDBNull(Rmdetails(0)("Releived date")) = False Then
                dtxtRelievingdate.EditValue = Rmdetails(0)("Releived date")
            Else
                dtxtRelievingdate.EditValue = Nothing
            End If
            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally

        End Try
    End Sub
#Region "OVERRIDES AND OVERLOADS"
    ''' <summary>
    ''' Dispatches on the item Name by raising the matching form event. An unmatched name does
    ''' nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Print" Then
                RaiseEvent frmPrint()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Proposes the next employee code: it reads every stored code, keeps the one with the highest
    ''' Val, and adds one.
    ''' </summary>
    Private Sub genEmpcode()
        Dim Rmdetail As New DataTable
        Dim lcerror As String
        Dim Sqlstr As String
        Dim lcErrStr As String
        Try
            lcErrStr = ""
            Sqlstr = ""
            lcerror = ""

            lcErrStr = ""
            lcErrStr = lcErrStr + "select tblrmutimaster.crmcode as ""Employee code"" from tblrmutimaster"
            Rmdetail = ModDataCall.LD_DataTable(lcErrStr, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If Rmdetail.Rows.Count > 0 Then
                Empcode = ""
                For Each loRow As DataRow In Rmdetail.Rows
                    Dim lcCode As String = loRow("Employee code").ToString.Trim
                    ' Val compares numerically, so among "7", "41" and "105" the code "105" wins
                    ' and the result is 106; a plain string comparison would pick "7". Blank codes
                    ' are skipped. On equal values the earlier row is kept. Val reads only leading
                    ' digits, so "A12" counts as 0 and "12A" as 12.
                    If lcCode <> "" AndAlso (Empcode = "" OrElse Val(lcCode) > Val(Empcode)) Then
                        Empcode = lcCode
                    End If
                Next
                If Empcode = "" Then
                    ' Empcode is a String, so + converts it to a number and adds. A highest code
                    ' of "41" gives "42". If no stored code is non-blank, numbering starts at 1.
                    Empcode = 1
                Else
                    Empcode = Empcode + 1
                End If
            Else
                ' An empty table starts numbering at 1.
                Empcode = 1
            End If
            ctxtEmployeeCode.Text = Empcode
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Add checks the RMMASTERADD permission first and stops silently if it is refused.
    ''' </summary>
    Private Sub FrmutiRmmaster_frmAdd() Handles Me.frmAdd
        Dim loitem As Object
        Dim mCPerm As String
        Dim mCFormName As String
        mCPerm = "RMMASTERADD"
        mCFormName = ""
        If Checkrole(mCPerm, mCFormName) = False Then
            Exit Sub
        End If
        ' Clearing must run before genEmpcode, or the proposed code would be wiped.
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        ' Disabling Refresh and Exit also disables Escape, through the check in the KeyPress
        ' handler.
        For Each loitem In brMainMenu.Items
            If loitem.name = "Refresh" Or loitem.name = "Exit" Then
                loitem.enabled = False
            End If
        Next
        genEmpcode()
        dtxtJoiningDate.Text = ""
        dtxtRelievingdate.Text = ""
        ctxtEmployeeCode.Focus()
    End Sub
    ''' <summary>
    ''' Delete needs the RMMASTERDEL permission, at least one row in moDataTable, and a Yes answer.
    ''' It then sends the fields shown on screen to the stored procedure with mode "D".
    ''' </summary>
    Private Sub FrmutiRmmaster_frmDelete() Handles Me.frmDelete
        Dim mCPerm As String
        Dim mCFormName As String
        mCPerm = "RMMASTERDEL"
        mCFormName = " "
        If Checkrole(mCPerm, mCFormName) = False Then
            Exit Sub
        End If
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            WaitForm.Instance("Deleting...", Me) = True
            mCucat = "D"
            Dim lsSplit() As String
            Dim lcresult As String
            Dim lcArray As ArrayList
            lcArray = New ArrayList
            With lcArray
                .Add("oresult¥O¥C¥")
                .Add("icuact¥I¥C¥" & "" & mCucat)
                .Add("icrmcode¥I¥C¥" & "" & ctxtEmployeeCode.Text.Trim)
                .Add("icrmname¥I¥C¥" & "" & ctxtEmployeeName.Text.Trim)
                .Add("icrmtype¥I¥C¥" & "" & ctxtEmployeeType.Text.Trim)
                .Add("icpannumber¥I¥C¥" & "" & ctxtPANNumber.Text.Trim)
                .Add("icbranchname¥I¥C¥" & "" & CbBranchcode.Text.Trim)
                .Add("iczone¥I¥C¥" & "" & CbZone.Text.Trim)
                .Add("icdepartment¥I¥C¥" & "" & ctxtDepartment.Text.Trim)
                .Add("idjoiningdate¥I¥C¥" & dtxtJoiningDate.Text.Trim)
                .Add("idreleiveddate¥I¥C¥" & dtxtRelievingdate.Text.Trim)
            End With
            ' The result is split on "~". On failure, the first part minus its two leading
            ' characters is the message shown.
            lcresult = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_dramenoRmMaster", lcArray, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            lsSplit = Split(lcresult, "~")
            If lcresult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lsSplit(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' The grid and navigator are reloaded before the controls are cleared, so
                ' moDataTable already reflects the deletion when the next record is picked below.
                FillGrid()
                FillDNFillDisplay()
                If mCucat = "D" Then
                    XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
                dtxtJoiningDate.Text = ""
                dtxtRelievingdate.Text = ""
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                ' Shows the new first record if any rows remain; otherwise the grid is emptied.
                If moDataTable.Rows.Count <> 0 Then
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                    FillGrid()
                    DNFillDisplay.Enabled = True
                Else
                    GrConRmMaster.DataSource = Nothing
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Edit needs the RMMASTEREDIT permission and at least one record. It sets mode "U" and unlocks
    ''' the controls.
    ''' </summary>
    Private Sub FrmutiRmmaster_frmEdit() Handles Me.frmEdit
        Dim loitem As Object
        Dim mCPerm As String
        Dim mCFormName As String
        mCPerm = "RMMASTEREDIT"
        mCFormName = " "
        If Checkrole(mCPerm, mCFormName) = False Then
            Exit Sub
        End If
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each loitem In brMainMenu.Items
                If loitem.name = "Refresh" Or loitem.name = "Exit" Then
                    loitem.enabled = False
                End If
            Next
            ' The code field is locked because it is the key of the record. The navigator is
            ' disabled so the record cannot change while it is being edited.
            ctxtEmployeeCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtEmployeeName.Focus()
        Else
            XtraMessageBox.Show("No RM Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' Exit asks for confirmation. It sets IsExiting before Close so FormClosing lets the form go,
    ''' and re-enables the main-menu items on frmMenu.
    ''' </summary>
    Private Sub FrmutiRmmaster_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuUTIRMMaster.Enabled = True
            End With
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Refresh asks for confirmation. It then clears the form, returns it to read-only with only
    ''' Save disabled, reloads the navigator and shows the first record again.
    ''' </summary>
    Private Sub FrmutiRmmaster_frmRefresh() Handles Me.frmRefresh
        Dim loitem As Object
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loitem In brMainMenu.Items
                If loitem.name = "Save" Then
                    loitem.enabled = False
                Else
                    loitem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
        End If
    End Sub
#End Region
End Class
