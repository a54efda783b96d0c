' Maintains the pairing of CTCL branch codes with firm numbers held in tblctclgroupmaster over the
' cmldlink database link. Load fills modatatable with every pair, shows the first one and binds it
' to the upper grid. Choosing a row there, or picking one through Find or Browse, goes through
' DisplayDetails, which rebuilds the firm checklist from tblfirmcreation and ticks the firms
' paired with that branch. Toolbar clicks become private events; Add sets mucat to "I" and Delete
' sets "D", and Save or Delete then call the same stored procedure once per ticked firm with that
' action code. After a successful Save or Delete, FillAndDisplay, DisplayDetails and FillGrid run
' again in that order because the last two read modatatable, and under Option Compare Text every
' string comparison here, toolbar item names included, ignores case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

Public Class FrmLdCtclBranch
    Dim moLDToolbar As New LDToolBar
    Dim moLDConn As New LDconnection
    ''' <summary>
    ''' Filled by FillAndDisplay with column 0 the firm number and column 1 the branch code;
    ''' FillGrid binds it and the focused-row handler indexes it by data source row.
    ''' </summary>
    Private modatatable As New DataTable     'table structure
    Dim moLdCommFunc As New LDcommonFunctions
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Action code sent as icuact to sp_CtclBranchMaster: "I" after Add, "D" during Delete;
    ''' otherwise it keeps its last value.
    ''' </summary>
    Dim mucat As String
    ''' <summary>
    ''' Each toolbar command has a private event, raised by brMainMenu_ItemClick and handled by the
    ''' matching Handles Me routine below.
    ''' </summary>
    Private Delegate Sub FrmAddEventHandler()      'Declare a Delegate to keep track of the event   
    Private Event FrmAdd As FrmAddEventHandler       'Declare the Event    
    Private Delegate Sub FrmExitEventHandler()      'Declare a Delegate to keep track of the event  
    Private Event FrmExit As FrmExitEventHandler       'Declare the Event    
    Private Delegate Sub FrmSaveEventHandler()      'Declare a Delegate to keep track of the event   
    Private Event FrmSave As FrmSaveEventHandler       'Declare the Event
    Private Delegate Sub FrmDeleteEventHandler()      'Declare a Delegate to keep track of the event   
    Private Event FrmDelete As FrmDeleteEventHandler       'Declare the Event
    Private Delegate Sub frmBrowseEventHandler()      'Declare a Delegate to keep track of the event   
    Private Event frmBrowse As frmBrowseEventHandler       'Declare the Event 
    Private Delegate Sub frmExcelEventHandler()      'Declare a Delegate to keep track of the event   
    Private Event frmExcel As frmExcelEventHandler       'Declare the Event    
    Private Delegate Sub frmSearchEventHandler()      'Declare a Delegate to keep track of the event   
    Private Event frmSearch As frmSearchEventHandler       'Declare the Event    
    Public Sub New()
        ' The wait form opened here is closed at the end of the Load handler.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    Private Sub FrmLdCtclBranch_frmBrowse() Handles Me.frmBrowse
        Dim lcquery As String
        Dim frm As New FrmCommonBrowse
        Dim lcSplitString() As String
        lcquery = ""
        lcquery &= " select cctclbranchcode as ""CTCL Branch Code"",cfirmnumber as ""Firm Number"" from tblctclgroupmaster@cmldlink where trim(cctclbranchcode) is not null"
        ' The columns are listed in the order they come back, so the comma-separated result holds
        ' the branch code first and the firm number second.
        frm.pcBrowseInputString = "cctclbranchcode,cfirmnumber"
        With frm
            .pcBrowFormCap = Me.Text
            .Width = 400
            .grvwBrowse.OptionsView.ColumnAutoWidth = False
            .pcBrowQuery = lcquery
            .grvwBrowse.OptionsView.ShowAutoFilterRow = True
            .StartPosition = FormStartPosition.Manual
            .Location = New Point(200, 200)
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            Else
                ' For example, a returned "B01,F1" calls DisplayDetails with branch "B01" and firm
                ' "F1".
                lcSplitString = Split(frm.pcBrowRetString, ",")

                If lcSplitString.Count > 0 Then
                    Call DisplayDetails(lcSplitString(0), lcSplitString(1))
                End If
            End If
        End With
    End Sub
    Private Sub FrmLdCtclBranch_frmSearch() Handles Me.frmSearch
        Dim lsSql As String
        Dim searchcolstring() As String
        Dim loSearch As New frmCommonSearch
        lsSql = ""
        lsSql = ""
        lsSql &= " select cctclbranchcode as ""CTCL Branch Code"",cfirmnumber as ""Firm Number"" from tblctclgroupmaster@cmldlink where trim(cctclbranchcode) is not null"

        pHelpon = ""
        With loSearch
            .pcSearchFormCap = "Find : " & Me.Text
            .StartPosition = FormStartPosition.CenterParent
            .SearchSQL = lsSql
            .OrderBy = " order by cctclbranchcode,cfirmnumber"
            ' Each field is a caption and a column name joined by "§", with fields separated by
            ' "¥".
            .SearchFiledsList = "CTCL Branch Code§cctclbranchcode¥Firm Number§cfirmnumber"

        End With
        loSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True

        loSearch.ShowDialog(Me)
        If loSearch.pcSearchRetString <> "" Then
            ' The chosen row comes back as "¥"-separated values, branch code first and then firm
            ' number, each trimmed before the lookup.
            searchcolstring = Split(loSearch.pcSearchRetString, "¥")
            Call DisplayDetails(searchcolstring(0).Trim, searchcolstring(1).Trim)
        End If

    End Sub
    Private Sub FrmLdCtclBranch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            Top = 0
            Left = 0
            ' The close box is disabled, so the form is left through the Exit command, which also
            ' re-enables the frmMenu entries.
            moLdCommFunc.LD_DisableCloseButton(Me.Handle)
            Dim lasButton As New ArrayList
            Dim lsClickOnce As String = ""
            With lasButton
                ' Each entry is a caption, with & marking the access key, and a number after "$"
                ' that LD_ToolBar consumes; brMainMenu_ItemClick dispatches on the names Add,
                ' Delete, Save, Find, Browse, Excel and Exit.
                .Add("&Add$0")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Find$4")
                .Add("&Browse$5")
                .Add("Ex&cel$8")
                .Add("E&xit$6")
            End With
            moLDToolbar.LD_ToolBar(Me, brMainMenu, Bar1, lasButton)
            Call FillAndDisplay()
            ' Row 0's column 1 is the branch code and column 0 the firm number, matching
            ' DisplayDetails' parameter order; with no rows both grids stay unbound.
            If modatatable.Rows.Count > 0 Then
                DisplayDetails(modatatable.Rows(0).Item(1).ToString, modatatable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            moLdCommFunc.LD_EnableChange(Me, False)
            ' The form starts in view mode: every item but Save is usable, and each item's hint is
            ' set to its name.
            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
                item.hint = item.name
            Next
            ' SEL is filled with numeric 0 and 1, and Save and Delete test it against 1, so the
            ' check box maps checked to 1 and maps unchecked, grayed and null to 0.
            With RepositoryItemCheckEdit1
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = 0D
                .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
            End With
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdctclBranch_FrmAdd() Handles Me.FrmAdd
        Try
            Dim tstrchild As String = "FrmLdCtclBranchAdd" : Dim tstrActDesc As String = "LD Ctcl Branch Master Add"
            ' Checkrole decides from the child name and description whether this user may add; on
            ' False nothing on the form changes.
            If Not (Checkrole(tstrchild, tstrActDesc)) Then
                Exit Sub
            End If
            Call moLdCommFunc.LD_ClearControls(Me)
            Call moLdCommFunc.LD_EnableChange(Me, True)
            moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "New")
            grvwFirmDetails.OptionsBehavior.Editable = True
            ' Every firm is unticked so the new branch starts with no firm; CSEL is left as it
            ' was.
            For i As Integer = 0 To grvwFirmDetails.RowCount - 1
                grvwFirmDetails.SetRowCellValue(i, "SEL", 0)
            Next
            ' Exit is disabled while adding, so the form can be left only after Save or after
            ' Escape clears it, which re-enables every item but Save.
            For Each item In brMainMenu.Items
                If item.name = "Exit" Then
                    item.enabled = False

                End If

            Next
            mucat = "I"
            Me.ctxtctclbranch.Focus()
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdCtclBranch_FrmSave() Handles Me.FrmSave
        Try
            ' A branch code and at least one ticked firm are both required before the user is
            ' asked to confirm.
            If ctxtctclbranch.Text = "" Then
                XtraMessageBox.Show("Branch code can not be left blank", "ZENSATRO - " & Me.Text)
                ctxtctclbranch.Focus()
                Exit Sub
            End If
            ' Closing and validating the editor commits a check box still being edited, so the SEL
            ' values read below include the last click.
            grvwFirmDetails.CloseEditor()
            grvwFirmDetails.ValidateEditor()
            Dim lsdtlval As Integer = 0
            If grvwFirmDetails.RowCount > 0 Then
                For i = 0 To grvwFirmDetails.RowCount - 1
                    If grvwFirmDetails.GetRowCellValue(i, "SEL") = 1 Then
                        lsdtlval = 1
                        Exit For

                    End If

                Next
            End If
            If lsdtlval = 0 Then
                XtraMessageBox.Show("Please select firm ", Me.Text)
                Exit Sub
            End If
            Dim tstrResponse As String

            Dim loResult As String
            Dim lsSplit() As String
            Dim lasHarray As ArrayList

            loResult = ""
            tstrResponse = XtraMessageBox.Show("Do you want  to save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo)

            If tstrResponse = vbYes Then
                Me.Cursor = Cursors.WaitCursor

                Dim lsFirmnumber As String = ""
                If grvwFirmDetails.RowCount > 0 Then
                    For i = 0 To grvwFirmDetails.RowCount - 1
                        If grvwFirmDetails.GetRowCellValue(i, "SEL") = 1 Then
                            lsFirmnumber = grvwFirmDetails.GetRowCellValue(i, "CFIRMNUMBER").ToString()
                            lasHarray = New ArrayList
                            With lasHarray
                                .Add("oresult¥O¥C¥")
                                .Add("icuact¥I¥C¥" + mucat)
                                .Add("icfirmnumber¥I¥C¥" + lsFirmnumber)
                                .Add("icBranchCode¥I¥C¥" + ctxtctclbranch.Text)
                            End With
                            ' Later firms are still sent after one fails; only the reported
                            ' message depends on which call failed first.
                            Dim lsCallResult As String = LD_ExecProcedure("ZENSATRO.sp_CtclBranchMaster", lasHarray, gcUserId, gcUserPass, gcDataString(0), 1)
                            ' The first failing result is kept so that it is the one reported.
                            If loResult = "" OrElse loResult.StartsWith("99") Then loResult = lsCallResult
                        End If

                    Next
                    ' A result starts with a two-character status where "99" is success; for
                    ' example "01Duplicate~x" shows "Duplicate" and stops, while "99Saved" shows
                    ' "Saved" and reloads the lists.
                    lsSplit = Split(loResult, "~")
                    If loResult.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lsSplit(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    XtraMessageBox.Show(loResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' The reload runs in this order because DisplayDetails and FillGrid read
                    ' modatatable; row 0 is displayed again after the save.
                    FillAndDisplay()
                    DisplayDetails(modatatable.Rows(0).Item(1).ToString, modatatable.Rows(0).Item(0).ToString)
                    FillGrid()
                    Me.Cursor = Cursors.Arrow
                    moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    ' Passing 0 turns editing off, as False does elsewhere; the Save toolbar state
                    ' is applied first.
                    moLdCommFunc.LD_EnableChange(Me, 0)
                    grvwFirmDetails.OptionsBehavior.Editable = False
                    grvwCtclBranch.OptionsBehavior.Editable = False
                End If

            Else
                Exit Sub
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdCtclBranch_FrmDelete() Handles Me.FrmDelete
        Try
            Dim tstrchild As String = "FrmLdCtclBranchDelete" : Dim tstrActDesc As String = "LD Ctcl Branch Master Delete"
            If Not (Checkrole(tstrchild, tstrActDesc)) Then
                Exit Sub
            End If
            Dim lsResult As String = ""
            Dim lsresponse As String
            lsresponse = XtraMessageBox.Show("Do you want  to save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo)

            If lsresponse = vbYes Then
                Me.Cursor = Cursors.WaitCursor
                Dim lsFirmnumber As String = ""
                ' Every ticked firm is sent with action code "D" together with the branch code in
                ' the text box.
                mucat = "D"
                If grvwFirmDetails.RowCount > 0 Then
                    For i = 0 To grvwFirmDetails.RowCount - 1
                        If grvwFirmDetails.GetRowCellValue(i, "SEL") = 1 Then
                            lsFirmnumber = grvwFirmDetails.GetRowCellValue(i, "CFIRMNUMBER").ToString()
                            Dim lasHarrayDt As New ArrayList
                            With lasHarrayDt
                                .Add("oresult¥O¥C¥")
                                .Add("icuact¥I¥C¥" + mucat)
                                .Add("icfirmnumber¥I¥C¥" + lsFirmnumber)
                                .Add("icBranchCode¥I¥C¥" + ctxtctclbranch.Text)
                            End With
                            Dim lsCallResult As String = LD_ExecProcedure("ZENSATRO.sp_CtclBranchMaster", lasHarrayDt, gcUserId, gcUserPass, gcDataString(0), 1)
                            ' The first failing result is kept so that it is the one reported.
                            If lsResult = "" OrElse lsResult.StartsWith("99") Then lsResult = lsCallResult
                        End If

                    Next
                    ' An empty result means no firm was ticked, which is detected only after the
                    ' confirmation.
                    If lsResult = "" Then
                        XtraMessageBox.Show("Please select firm ", Me.Text)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                    Dim lsSplit() As String
                    lsSplit = Split(lsResult, "~")
                    If lsResult.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(lsSplit(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If

                    XtraMessageBox.Show(lsResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Call FillAndDisplay()
                    ' Deleting the last pair empties modatatable, so the branch text box is
                    ' cleared instead of reading row 0.
                    If modatatable.Rows.Count > 0 Then
                        DisplayDetails(modatatable.Rows(0).Item(1).ToString, modatatable.Rows(0).Item(0).ToString)
                    Else
                        ctxtctclbranch.Text = ""
                    End If
                    FillGrid()
                    Me.Cursor = Cursors.Arrow
                    moLDToolbar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdCommFunc.LD_EnableChange(Me, 0)
                    grvwFirmDetails.OptionsBehavior.Editable = False
                    grvwCtclBranch.OptionsBehavior.Editable = False
                Else
                    ' With no firm rows no call is made, and only the wait cursor is undone.
                    Me.Cursor = Cursors.Arrow
                End If

            Else
                Exit Sub
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Any other item name is ignored.
            If e.Item.Name = "Add" Then
                RaiseEvent FrmAdd()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent FrmSave()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent FrmDelete()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent FrmExit()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FillAndDisplay()
        Try
            Dim lsSql As String = ""
            Dim lsResult As String = ""
            lsSql = ""
            ' Sorting by firm number sets the order of the upper grid and decides which pair
            ' counts as the first one displayed.
            lsSql &= "select cfirmnumber,cctclbranchcode from tblctclgroupmaster@cmldlink where trim(cctclbranchcode) is not null order by cfirmnumber "
            modatatable = moLDConn.LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lsResult, Nothing)
            ' A status of "99" means success; any other status shows the text after its
            ' two-character code.
            If lsResult.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lsResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub DisplayDetails(ByVal BranchCode As String, ByVal firmnuber As String)
        Dim lcQuery As String
        Try
            Dim lscond As String
            Dim lsdata As String
            Dim dt As System.Data.DataTable
            Dim dt1 As New DataTable
            lscond = ""
            lsdata = ""
            ctxtctclbranch.Text = ""
            lcQuery = ""
            ' Quotes in both values are doubled so they stay inside the SQL literals; this result
            ' supplies the branch code for the text box, and its rows decide which firms get
            ' ticked.
            lcQuery = ("select cfirmnumber,cctclbranchcode from tblctclgroupmaster@cmldlink where tblctclgroupmaster.cctclbranchcode='" + Replace(BranchCode, "'", "''") + "' and tblctclgroupmaster.cfirmnumber='" + Replace(firmnuber, "'", "''") + "'")
            dt1 = GetDataTable(lcQuery)
            If Not dt1 Is Nothing Then
                If dt1.Rows.Count > 0 Then
                    ctxtctclbranch.Text = dt1.Rows(0)("cctclbranchcode").ToString.Trim
                End If
            End If
            dt = New System.Data.DataTable
            lcQuery = ""
            ' Every firm from tblfirmcreation is listed unticked, with SEL 0 and CSEL "N", so the
            ' checklist is rebuilt from scratch on each call.
            lcQuery &= ("select distinct tblfirmcreation.cuserfirmcode as ""CFIRMNUMBER"",0 AS ""SEL"",'N' AS ""CSEL""  from tblfirmcreation@cmldlink")
            dt = GetDataTable(lcQuery)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    grConFirm.DataSource = dt.DefaultView
                    Dim idx1 As Integer
                    ' Column 0 gets the check box editor configured in Load.
                    grvwFirmDetails.Columns(0).ColumnEdit = RepositoryItemCheckEdit1
                    If firmnuber IsNot Nothing And (ctxtctclbranch.Text = "") Then
                        For i = 0 To dt1.Rows.Count - 1
                            idx1 = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dt1.Rows(i)("CFIRMNUMBER").ToString)
                            If idx1 >= 0 Then
                                With grvwFirmDetails
                                    .OptionsBehavior.Editable = True
                                    .SetRowCellValue(idx1, grvwFirmDetails.Columns("SEL"), 1)
                                    .SetRowCellValue(idx1, grvwFirmDetails.Columns("CSEL"), "Y")
                                    .OptionsBehavior.Editable = False
                                End With
                            End If
                        Next
                    End If
                    Dim idx As Integer
                    ' Each firm paired with the branch is found by its firm number in grid column
                    ' 1 and marked SEL 1 and CSEL "Y"; a firm absent from tblfirmcreation is
                    ' skipped because LocateByValue then returns a negative handle.
                    For i = 0 To dt1.Rows.Count - 1
                        idx = grvwFirmDetails.LocateByValue(0, grvwFirmDetails.Columns(1), dt1.Rows(i)("CFIRMNUMBER").ToString)
                        If idx >= 0 Then
                            With grvwFirmDetails
                                ' The view is made editable only around the two writes and is left
                                ' read-only afterwards.
                                .OptionsBehavior.Editable = True
                                .SetRowCellValue(idx, grvwFirmDetails.Columns("SEL"), 1)
                                .SetRowCellValue(idx, grvwFirmDetails.Columns("CSEL"), "Y")
                                .OptionsBehavior.Editable = False
                            End With
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FillGrid()
        Try
            grConCtclBranch.DataSource = modatatable.DefaultView
            With grvwCtclBranch
                .ColumnPanelRowHeight = 30
                ' Captions follow modatatable's column order from FillAndDisplay: firm number,
                ' then branch code.
                .Columns(0).Caption = "Firm Number"
                .Columns(0).Width = 95 '* do not remove
                .Columns(1).Caption = "Branch Code"
                .Columns(1).Width = 179 '* do not remove
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwCtclBranch_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwCtclBranch.FocusedRowChanged
        Try
            ' The data source index is used rather than the visible row handle, so sorting or
            ' filtering the grid still finds the matching modatatable row; it is negative when no
            ' data row is focused.
            Dim idx As Integer = grvwCtclBranch.GetFocusedDataSourceRowIndex
            If idx >= 0 Then
                DisplayDetails(modatatable.Rows(idx).Item(1).ToString, modatatable.Rows(idx).Item(0).ToString)
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtctclbranch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtctclbranch.KeyPress
        Try
            Dim mobjCustValidation As New clsValidate.CustomValidationRule
            Dim mblnValid As Boolean
            ' The text box's Properties.Tag carries the validation rule; a rejected key is
            ' replaced with Chr(0), so it is not typed.
            mblnValid = mobjCustValidation.Validate(sender, e.KeyChar, sender.Properties.Tag, " Validation", False)
            If Not mblnValid Then e.KeyChar = Chr(0)
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdCtclBranch_FrmExit() Handles Me.FrmExit
        Try
            ' On Yes, the frmMenu entries are re-enabled, the helpers released and the form closed
            ' before SetWorkingSet runs.
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuctclbranchcode.Enabled = True
                End With
                moLdCommFunc = Nothing
                moLDConn = Nothing
                moLDToolbar = Nothing
                Me.Close()
                SetWorkingSet()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub Clearform()
        Try
            ' Clearform ends in the same view state as Load: controls cleared and locked, Save
            ' disabled and the first pair displayed.
            Call moLdCommFunc.LD_ClearControls(Me) '- to Clear
            Call moLdCommFunc.LD_EnableChange(Me, False) ' to Disable
            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True

                End If
            Next
            Call FillAndDisplay()
            If modatatable.Rows.Count > 0 Then
                DisplayDetails(modatatable.Rows(0).Item(1).ToString, modatatable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            grvwCtclBranch.OptionsBehavior.Editable = False
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FrmLdCtclBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape asks before clearing unsaved input; F1 opens topic 3040 of ZENSATRO.chm in
            ' the application's startup folder.
            If e.KeyCode = Keys.Escape Then
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = vbYes Then
                    Call Clearform()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "3040")
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtctclbranch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtctclbranch.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 pressed in the branch text box opens topic 2792 instead.
            Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2792")
        End If

    End Sub

    Private Sub FrmLdCtclBranch_frmExcel() Handles Me.frmExcel
        ' The file name carries a day, month, year, hour, minute and second stamp, so exports made
        ' in different seconds get different names; the file is written to gcLocalOutPutFolder and
        ' then passed to Format_GridExcelfile with the title, range A1:E8 and the grid's column
        ' and row counts.
        Dim Location As String = "CtclBranchMast_" & Now.ToString("ddMMyyHHmmss") & ".xlsx"
        grvwCtclBranch.ExportToXlsx(gcLocalOutPutFolder & "\" & Location)
        Call Format_GridExcelfile(gcLocalOutPutFolder & "\" & Location, "Ctcl Branch Master", "A1:E8", grvwCtclBranch.Columns.Count, grvwCtclBranch.RowCount, "")
    End Sub
End Class
