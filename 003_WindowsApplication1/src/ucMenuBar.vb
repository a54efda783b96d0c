' A toolbar user control that sits on a data-entry form and turns each button click (add, edit,
' refresh, delete, save, Excel export, find, browse, exit) into a call on the parent form. Load
' builds the bar, disables Save and reads the parent's operation role. Each click handler then
' checks the role and whether records exist, sets the parent's late-bound mCucat mode flag ("I",
' "U", "D", "R", "X" or "DF") and adjusts the controls. It finally calls the matching method when
' the parent implements IZensatroOperation. Delete is a state machine kept in DelFirmType across
' separate clicks, and save, delete and export hide their wait form in a Finally block.
Option Compare Text

Imports DevExpress.XtraBars
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils


Partial Public Class UCMenuBar
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' GetBarItem compares bar captions against these exact strings, ampersands included, so a
    ''' caption that differs makes the show and hide calls find nothing and change nothing.
    ''' </summary>
    Public Structure MenuCaption
        Public Const Add As String = "&Add"
        Public Const Edit As String = "&Edit"
        Public Const Refresh As String = "&Refresh"
        Public Const Delete As String = "&Delete"
        Public Const Save As String = "&Save"
        Public Const Excel As String = "Exce&l"
        Public Const Find As String = "&Find"
        Public Const Browse As String = "&Browse"
        Public Const [Exit] As String = "E&xit"

        Private mbUnused As Boolean
    End Structure

#Region " Private Members "
    ''' <summary>
    ''' Built from the parent's role at Load; while it is Nothing, UserRole grants every operation.
    ''' </summary>
    Private moOperationRole As RoleOperation = Nothing
    Private moClsValidate As clsValidate = Nothing
#End Region ' Private Members - End

#Region " Private & Public Variable Declarations "
    ''' <summary>
    ''' Declared WithEvents so frmParentLoad can handle the parent's Load; the second constructor
    ''' sets it, and Load overwrites it with ParentForm.
    ''' </summary>
    Private WithEvents moFrmParent As XtraForm

    ''' <summary>
    ''' Found by the name "grConFirmDetails" in GetDeleteMsg; it stays Nothing when the parent has
    ''' no such grid, which sends delete down the plain Yes/No path.
    ''' </summary>
    Private _grConFirm As GridControl = Nothing
    Private _grVwFirm As GridView = Nothing
    ''' <summary>
    ''' Carries the delete state (Unknown, SelectFirmToDelete, ConfirmDelete, Cancel) and the copied
    ''' firm table from one Delete click to the next.
    ''' </summary>
    Friend DelFirmType As DelFirm = Nothing
    Public moLDToolBar As LDToolBar
    Public moLdcommFunc As LDcommonFunctions
    Public msgBoxResult As DialogResult
    Public moRole As CCMRole

    ''' <summary>
    ''' Setting this to False makes DNFillDisplay_PositionChanged skip exactly one event, after
    ''' which the handler sets it back to True.
    ''' </summary>
    Public mbFirePosChanged As Boolean = True
    ''' <summary>
    ''' When set, Save runs CheckForMandatory against this layout before continuing.
    ''' </summary>
    Public moFormLayCtrl As LayoutControl

    Public MenuParentFrm As BarButtonItem = Nothing
    ''' <summary>
    ''' True only while frmSave runs after a passed mandatory check; frmSubSave resets it in its
    ''' Finally block.
    ''' </summary>
    Public Property ValidForSave As Boolean = False

#End Region

    ''' <summary>
    ''' True shows the wait form with the given text and False hides it, in both cases only when the
    ''' parent is a FrmCore; the text is used only when showing.
    ''' </summary>
    Private WriteOnly Property ShowLoading(Optional LoadingText As String = "Saving...") As Boolean
        Set(value As Boolean)
            If value = True Then
                If TypeOf ParentForm Is FrmCore Then
                    WaitForm.Instance(LoadingText, ParentForm) = True
                End If
            ElseIf value = False Then
                If TypeOf ParentForm Is FrmCore Then
                    WaitForm.Instance("Loading...") = False
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter keeps the first non-Nothing value and ignores later ones, so frmSubExit
    ''' re-enables whichever item was assigned first.
    ''' </summary>
    Public Property mnuParentFrm() As DevExpress.XtraBars.BarButtonItem
        Get
            Return MenuParentFrm
        End Get
        Set(ByVal value As DevExpress.XtraBars.BarButtonItem)
            If Not MenuParentFrm Is Nothing Then
            Else
                MenuParentFrm = value
            End If
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        OnInitialise()
    End Sub

    Public Sub New(ByVal pFrmparent As XtraForm)
        ' Me.New runs InitializeComponent and creates the helpers before the parent reference is
        ' stored.
        Me.New()
        moFrmParent = pFrmparent
    End Sub

    ''' <summary>
    ''' Each entry is a caption, "$" and a number, and the list is handed to LD_ToolBar. Refresh is
    ''' listed but hidden right after the bar is built, until ShowRefreshMenu makes it visible.
    ''' </summary>
    Private Sub AddMenu()

        Dim larrTmpMenu As New ArrayList
        With larrTmpMenu
            .Add(MenuCaption.Add & "$0")            'ucmenu
            .Add(MenuCaption.Edit & "$1")
            .Add(MenuCaption.Refresh & "$8")
            .Add(MenuCaption.Delete & "$2")
            .Add(MenuCaption.Save & "$3")
            .Add(MenuCaption.Excel & "$7")
            .Add(MenuCaption.Find & "$4")
            .Add(MenuCaption.Browse & "$5")
            .Add(MenuCaption.Exit & "$6")
        End With
        ' The links are cleared first so the bar is rebuilt from empty each time.
        Bar1.ItemLinks.Clear()
        moLDToolBar.LD_ToolBar(CType(Me.ParentForm, XtraForm), brMainMenu, Bar1, larrTmpMenu)
        HideBarItem()
    End Sub

    Private Sub HideBarItem()
        SetBarItemVisibility(MenuCaption.Refresh, False)
    End Sub

    ''' <summary>
    ''' The helpers are created in the constructor so Load and every click handler can use them;
    ''' moOperationRole stays Nothing until Load.
    ''' </summary>
    Private Sub OnInitialise()
        moClsValidate = New clsValidate
        moLDToolBar = New LDToolBar

        moLdcommFunc = New LDcommonFunctions
        moRole = New CCMRole
        DelFirmType = New DelFirm
    End Sub

    Private Sub EnableCommon()
        moClsValidate.EnableMenu(brMainMenu, False, "Save", True)
    End Sub

    Private Sub SetRoleOperation(ByVal pRole As CCMRole)
        ' A Nothing role leaves moOperationRole unset, which makes UserRole allow everything.
        If pRole Is Nothing Then Return

        moOperationRole = New RoleOperation(pRole)
    End Sub

    ''' <summary>
    ''' This works only for FrmCore parents; for any other parent the state is left as it was, so
    ''' frmSubDelete exits. Yes sets ConfirmDelete (delete from all firms) and Cancel sets Cancel.
    ''' No without a firm grid sets Unknown; No with a grid sets SelectFirmToDelete and rebuilds the
    ''' grid for picking firms.
    ''' </summary>
    Private Sub FirmGridOperations()
        If Not TypeOf Me.ParentForm Is FrmCore Then Exit Sub
        Dim lResult As DialogResult = ShowDeleteMsg()

        Select Case lResult

            Case DialogResult.Yes
                'FOR ALL SELECTED FIRM
                DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.ConfirmDelete

            Case DialogResult.No
                If _grConFirm Is Nothing Then
                    DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.Unknown
                    Exit Sub
                End If

                DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.SelectFirmToDelete

                If TypeOf ParentForm Is FrmLdBase Then
                    DelFirmType.moMsg = " Select Firm(s) To Delete. "
                ElseIf TypeOf ParentForm Is FrmCDSLBase Or TypeOf ParentForm Is FrmNSDLBase Then
                    DelFirmType.moMsg = " Select DPID(s) To Delete. "
                End If

                lResult = ZensatroShowMessage(DelFirmType.moMsg, Nothing, MessageBoxButtons.OK, _
                                         MessageBoxIcon.Information, CType(Me.ParentForm, XtraForm))

                If lResult.Equals(DialogResult.No) Then
                ElseIf lResult.Equals(DialogResult.OK) Then
                    _grVwFirm = CType(_grConFirm.MainView, GridView)

                    ' moFirmData keeps a full copy of the grid rows as they were, while mFirmData
                    ' is filtered and bound back to the grid.
                    DelFirmType.moFirmData = TryCast(_grVwFirm.DataSource, DataView).ToTable.Copy
                    Dim mFirmData As DataTable = TryCast(_grVwFirm.DataSource, DataView).ToTable


                    Dim lrowColl As Object
                    Dim i As Integer
                    ' Unchecked rows are dropped, and the filter quotes FirmNumber only when the
                    ' column is a String. Example: firms 1, 2 and 3 with Select "1", "0" and "1"
                    ' leave 1 and 3 in the grid.
                    For i = 0 To DelFirmType.moFirmData.Rows.Count - 1
                        If DelFirmType.moFirmData.Rows(i)("Select") = "0" Then
                            If DelFirmType.moFirmData.Columns("FirmNumber").DataType.Equals(GetType(String)) Then
                                lrowColl = mFirmData.Select("FirmNumber = '" & DelFirmType.moFirmData.Rows(i)("FirmNumber") & "'")
                            Else
                                lrowColl = mFirmData.Select("FirmNumber = " & DelFirmType.moFirmData.Rows(i)("FirmNumber"))
                            End If

                            ' The loop walks the copy, so the matching row must be looked up in
                            ' mFirmData before it can be removed there.
                            mFirmData.Rows.Remove(lrowColl(0))
                        End If
                    Next

                    ' Every remaining firm starts unchecked, and the next Delete click counts what
                    ' the user checks.
                    For Each rw In mFirmData.Rows
                        rw("Select") = "0"
                    Next

                    _grConFirm.DataSource = mFirmData.AsDataView

                    CType(_grVwFirm.OptionsBehavior, ColumnViewOptionsBehavior).Editable = True
                    _grConFirm.Focus()
                End If

            Case DialogResult.Cancel
                DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.Cancel

        End Select

    End Sub

    ''' <summary>
    ''' If the all-data grid is visible, the grid itself is exported; otherwise the parent's display
    ''' query (argument 2) is run through GetDataTable and that table is exported.
    ''' </summary>
    Private Sub ExcelOperationFrmCore()

        If Not TypeOf moFrmParent Is FrmCore Then Exit Sub

        If TryCast(Me.ParentForm, FrmCore).grConAllData.Visible Then
            FrmSpreadSheet.ShowDocument(TryCast(moFrmParent, FrmCore).grVWAllData, moFrmParent, True, Nothing, Nothing, False, False, False)
        Else
            Dim dt As DataTable = GetDataTable(TryCast(moFrmParent, FrmCore).GetDisplayQuery(2))
            FrmSpreadSheet.ShowDocument(dt, CType(Me.ParentForm, XtraForm), True, Nothing, Nothing, False, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Puts the parent back in read mode. It clears and locks the controls, disables Save and
    ''' refills the navigator source. If any rows exist it shows the record keyed by the first row's
    ''' column 0. The parent members are called late-bound through CObj, and any exception goes to
    ''' CatchOperations.
    ''' </summary>
    Private Sub Clearform()
        Try
            CObj(Me.ParentForm).mCucat = "R"                            'ALWAYS SET CUCAT R(READ)
            CObj(Me.ParentForm).FocusGrvAllDataRow = True

            moLdcommFunc.LD_ClearControls(Me.ParentForm)
            moLdcommFunc.LD_EnableChange(Me.ParentForm, False)
            moClsValidate.EnableMenu(brMainMenu, True, "Save")
            CObj(Me.ParentForm).FillDNFillDisplay()
            If CObj(Me.ParentForm).moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                CObj(Me.ParentForm).DisplayRecords(CObj(Me.ParentForm).moDataTable.Rows(0).Item(0).ToString)
            End If
        Catch objCatchEx As Exception
            CatchOperations(objCatchEx)
        End Try
    End Sub

    Public Sub RemoveMenu(ByVal pnLinkIndex As Integer)
        ' The shortcut is cleared before the link is removed, so the key no longer fires the item;
        ' an index outside ItemLinks throws.
        Bar1.ItemLinks(pnLinkIndex).Item.ItemShortcut = Nothing
        Bar1.RemoveLink(Bar1.ItemLinks(pnLinkIndex))
    End Sub

    Public Sub SubAdd()
        frmSubAdd()
    End Sub

    Public Sub ShowExcelMenu()
        SetBarItemVisibility(MenuCaption.Excel, True)
    End Sub

    Public Sub HideExcelMenu()
        SetBarItemVisibility(MenuCaption.Excel, False)
    End Sub

    Public Sub ShowRefreshMenu()
        SetBarItemVisibility(MenuCaption.Refresh, True)
    End Sub


    ''' <summary>
    ''' A caption that matches no bar item is ignored.
    ''' </summary>
    Public Sub SetBarItemVisibility(pcBarItemCaption As String, pbVisible As Boolean)
        Dim loBarItem As BarButtonItem = GetBarItem(pcBarItemCaption)

        Dim loBarItemVisibility As BarItemVisibility = CType(IIf(pbVisible, BarItemVisibility.Always, BarItemVisibility.Never), BarItemVisibility)

        If Not loBarItem Is Nothing Then _
            loBarItem.Visibility = loBarItemVisibility
    End Sub

    Private Sub UCMenuBar_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleDestroyed
        Me.Finalize()
    End Sub

    Private Sub UCMenuBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' AddMenu and the calls before it use ParentForm, which exists only once the control sits
        ' on a form; Save is disabled only after the bar is built.
        moFrmParent = Me.ParentForm
        moLdcommFunc.LD_DisableCloseButton(Me.ParentForm.Handle)
        Me.ParentForm.Location = New Point(0, 0)
        moLdcommFunc.LD_EnableChange(Me.ParentForm, False)

        AddMenu()                                                               ' ADD MENU AND TOOLS BAR
        moClsValidate.EnableMenu(brMainMenu, True, "Save")            'DISABLE SAVE MENU BAR

        ' The role is taken only when the parent implements IOperationRole; otherwise UserRole
        ' allows everything.
        If TypeOf moFrmParent Is IOperationRole Then
            SetRoleOperation(TryCast(moFrmParent, IOperationRole).GetOperationRole())
        End If
    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Option Compare Text makes these name comparisons case-insensitive. An exception from
            ' any handler goes to CatchOperations together with the parent form.
            If e.Item.Name = "Add" Then
                frmSubAdd()

            ElseIf e.Item.Name = "Edit" Then
                frmSubEdit()

            ElseIf e.Item.Name = "Save" Then
                frmSubSave()

            ElseIf e.Item.Name = "Refresh" Then
                frmSubRefresh()

            ElseIf e.Item.Name = "Excel" Then
                frmSubExcel()

            ElseIf e.Item.Name = "Delete" Then
                frmSubDelete()

            ElseIf e.Item.Name = "Browse" Then
                frmSubBrowse()

            ElseIf e.Item.Name = "Find" Then
                frmSubFind()

            ElseIf e.Item.Name = "Exit" Then
                frmSubExit()
            End If
        Catch objCatchEx As Exception
            CatchOperations(objCatchEx, Me.ParentForm)
        End Try
    End Sub

    Private Sub frmSubExit()
        ' On Yes it re-enables the main menu items and the item that opened the form, sets
        ' IsExiting on the parent and closes it.
        If XtraMessageBox.Show(" Do You Want To Exit ?   ", "ZENSATRO - " + Me.ParentForm.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
            End With

            If Not mnuParentFrm Is Nothing Then
                mnuParentFrm.Enabled = True
            End If
            CObj(Me.ParentForm).IsExiting = True
            Me.ParentForm.Close()
        End If
    End Sub

    Private Sub frmSubSave()
        ' Yes runs the mandatory check when a layout is set; a failure returns with focus on the
        ' empty field, and success shows "Saving...". No re-enables editing, sets mCucat to "X"
        ' and still goes on to frmSave. Cancel returns with nothing changed.
        msgBoxResult = ZensatroShowMessage(" Do You Want To Save ?   ", Me.ParentForm.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, Me.ParentForm)
        If msgBoxResult = DialogResult.Yes Then
            If moFormLayCtrl IsNot Nothing Then
                If Not CheckForMandatory() Then
                    ZensatroShowMessage("Enter Value In this field. ", Me.ParentForm.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    ValidForSave = True
                End If
            End If

            ShowLoading() = True
        ElseIf msgBoxResult = DialogResult.No Then
            moLdcommFunc.LD_EnableChange(Me.ParentForm, True)
            CObj(Me.ParentForm).mCucat = "X"                                        'SET CUCAT ESCAPE

        ElseIf msgBoxResult = DialogResult.Cancel Then
            Exit Sub
        End If

        ' msgBoxResult is public and holds the answer while frmSave runs. The Finally block resets
        ' it, the save flag and the wait form even if frmSave throws.
        Try
        If TypeOf moFrmParent Is IZensatroOperation Then
            TryCast(moFrmParent, IZensatroOperation).frmSave()
        End If
        Finally

        ValidForSave = False

        msgBoxResult = System.Windows.Forms.DialogResult.None

        ShowLoading() = False
        End Try

    End Sub

    Private Sub frmSubAdd()
        ' Needs the Add role. The navigator is disabled, and a new position is appended to its
        ' currency manager before the parent's frmAdd runs.
        If Not UserRole(CCMRole.Roles.Add) Then
            Exit Sub
        End If

        moLdcommFunc.LD_ClearControls(Me.ParentForm)                     'CLEAR ALL THE CONTROLS
        CObj(Me.ParentForm).mCucat = "I"                                        'SET CUCAT TO INSERT/ADD
        moLdcommFunc.LD_EnableChange(Me.ParentForm, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")          'ENABLE/DISABLE TOOLBAR
        EnableCommon()                                                 'ENABLE/DISABLE MENU
        DNFillDisplay.Enabled = False
        Me.DNFillDisplay.Buttons.CurrencyManager.AddNew()
        If TypeOf moFrmParent Is IZensatroOperation Then
            TryCast(moFrmParent, IZensatroOperation).frmAdd()
        End If
    End Sub

    Private Sub frmSubEdit()

        ' Needs the Edit role and at least one record; mCucat "U" marks an update for the parent's
        ' frmEdit.
        If Not UserRole(CCMRole.Roles.Edit) Then
            Exit Sub
        End If
        If CheckRecordPresent("No record found to edit.") = False Then
            Exit Sub
        End If
        CObj(Me.ParentForm).mCucat = "U"                                        'SET CUCAT  UPDATE
        moLdcommFunc.LD_EnableChange(Me.ParentForm, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")          'ENABLE/DISABLE TOOLBAR
        EnableCommon()                                                 'ENABLE/DISABLE MENU
        DNFillDisplay.Enabled = False
        If TypeOf moFrmParent Is IZensatroOperation Then
            TryCast(moFrmParent, IZensatroOperation).frmEdit()
        End If
    End Sub

    Private Sub frmSubDelete()
        ' A delete can span several clicks. With state Unknown the question is asked; No with a
        ' firm grid leaves SelectFirmToDelete, sets mCucat to "DF" and hands control back to the
        ' user. The next click turns that into ConfirmDelete without asking again. A Cancel state
        ' left over is reset to Unknown so the question is shown again.
        If Not UserRole(CCMRole.Roles.Delete) Then
            Exit Sub
        End If
        If CheckRecordPresent("No record found to Delete.") = False Then
            Exit Sub
        End If

        If DelFirmType.moDeleteFirm.Equals(DelFirm.DeleteFirm.SelectFirmToDelete) Then
            'THIS HAPPENS AFTER WHEN WE CLICK YES SELECT FIRM.
            DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.ConfirmDelete
        ElseIf DelFirmType.moDeleteFirm.Equals(DelFirm.DeleteFirm.Cancel) Then
            DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.Unknown
        End If

        'SHOULD RETURN BACK CONFIRMATION TO DELETE
        If DelFirmType.moDeleteFirm.Equals(DelFirm.DeleteFirm.Unknown) Then
            FirmGridOperations()
        End If

        If DelFirmType.moDeleteFirm.Equals(DelFirm.DeleteFirm.Cancel) Or _
            DelFirmType.moDeleteFirm.Equals(DelFirm.DeleteFirm.Unknown) Then
            Exit Sub
        End If

        If DelFirmType.moDeleteFirm.Equals(DelFirm.DeleteFirm.SelectFirmToDelete) Then
            'The flag will keep alive, and only a delete-firm will able to reset it
            TryCast(Me.ParentForm, FrmCore).mCucat = "DF"


        ElseIf DelFirmType.moDeleteFirm.Equals(DelFirm.DeleteFirm.ConfirmDelete) Then

            If Not _grConFirm Is Nothing Then
                _grVwFirm = CType(_grConFirm.MainView, GridView)
                ' A count of zero checked firms shows a message, puts the state back to
                ' SelectFirmToDelete and sets "DF", so the user can check firms and click Delete
                ' again.
                Dim lInChk As Integer = TryCast(Me.ParentForm, FrmCore).FirmCount(_grVwFirm, "Select")
                If lInChk = 0 Then
                    Dim lcMsg As String = String.Empty
                    If TypeOf ParentForm Is FrmLdBase Then
                        lcMsg = "No Firm(s) Selected To Delete.   "
                    ElseIf TypeOf ParentForm Is FrmCDSLBase Or TypeOf ParentForm Is FrmNSDLBase Then
                        lcMsg = "No DPID(s) Selected To Delete.   "
                    End If
                    ZensatroShowMessage(lcMsg, Nothing, MessageBoxButtons.OK, _
                                     MessageBoxIcon.Information, CType(Me.ParentForm, XtraForm))
                    DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.SelectFirmToDelete
                    TryCast(Me.ParentForm, FrmCore).mCucat = "DF"

                    Exit Sub
                End If
            End If

            ' mCucat "D" tells the parent's frmDelete that a delete is in progress.
            CObj(Me.ParentForm).mCucat = "D"
            ShowLoading("Deleting...") = True

            Try
            If TypeOf moFrmParent Is IZensatroOperation Then
                TryCast(moFrmParent, IZensatroOperation).frmDelete()
            End If
            Finally
            ' After the delete, whether or not it completes, the state goes back to Unknown, so the
            ' next delete asks the question again.
            DelFirmType.moDeleteFirm = DelFirm.DeleteFirm.Unknown
            ShowLoading() = False
            End Try

        End If
        ' This runs on every path that reaches the end, including the "DF" path, and leaves the
        ' wait form hidden.
        ShowLoading() = False
    End Sub

    Public Sub frmSubRefresh()
        ' The mode is set to "R" before Clearform, which sets it again, and then the parent's
        ' frmRefresh runs.
        CObj(Me.ParentForm).mCucat = "R"                                        'SET CUCAT R(READ)
        Clearform()
        If TypeOf moFrmParent Is IZensatroOperation Then
            TryCast(moFrmParent, IZensatroOperation).frmRefresh()
        End If
    End Sub

    Public Sub frmSubBrowse()
        ' Browsing needs at least one row in the parent's moDataTable.
        If CheckRecordPresent("No record found to Browse.") = False Then
            Exit Sub
        End If

        If TypeOf moFrmParent Is IZensatroOperation Then
            TryCast(moFrmParent, IZensatroOperation).frmBrowse()
        End If
    End Sub

    Public Sub frmSubExcel()

        ' The wait form is hidden in Finally, even if the export or the parent's frmExcel throws.
        ShowLoading("Exporting...") = True

        Try
        ExcelOperationFrmCore()

        If TypeOf moFrmParent Is IZensatroOperation Then
            TryCast(moFrmParent, IZensatroOperation).frmExcel()
        End If

        Finally
        ShowLoading() = False
        End Try

    End Sub

    Public Sub frmSubFind()
        ' Find needs at least one row in the parent's moDataTable.
        If CheckRecordPresent("No record found to Find.") = False Then
            Exit Sub
        End If

        If TypeOf moFrmParent Is IZensatroOperation Then
            TryCast(moFrmParent, IZensatroOperation).frmFind()
        End If
    End Sub

    Public Sub frmParentLoad() Handles moFrmParent.Load
        ' This fires only when moFrmParent was set before the parent's Load, as through the second
        ' constructor, and it disables Save again.
        moClsValidate.EnableMenu(brMainMenu, True, "Save")            'DISABLE SAVE MENU BAR
    End Sub

    Public Sub DNFillDisplay_PositionChanged(sender As Object, e As EventArgs) Handles DNFillDisplay.PositionChanged
        ' The event is skipped while the flag is False, and the flag is reset. Otherwise the
        ' record at the navigator position is shown only when that position is within the rows:
        ' with 5 rows, position 5 is ignored.
        If Not mbFirePosChanged Then
            mbFirePosChanged = True
            Exit Sub
        End If

        If DNFillDisplay.Position <= CObj(Me.ParentForm).moDataTable.Rows.Count - 1 Then
            CObj(Me.ParentForm).DisplayRecord(DNFillDisplay.Position)
        End If
    End Sub

    Private Function CheckRecordPresent() As Boolean
        ' When moDataTable is Nothing the function falls through and returns False, the Boolean
        ' default, just as for an empty table.
        If CObj(Me.ParentForm).moDataTable IsNot Nothing Then
            Return CObj(Me.ParentForm).moDataTable.Rows.Count <> 0
        Else

        End If
    End Function

    Private Function CheckRecordPresent(pcMsg As String) As Boolean
        ' The message is shown only when no record exists, and its result is returned to the
        ' caller.
        If CheckRecordPresent() = False Then
            ZensatroShowMessage(pcMsg, Nothing, MessageBoxButtons.OK, _
                             MessageBoxIcon.Information, CType(Me.ParentForm, XtraForm))
            Return False
        Else
            Return True
        End If
    End Function

    'Description: This function return a Bar Button Item object reference on basic of Bar Button Item's
    '             Caption i.e. text.
    Private Function GetBarItem(pcBarItemCaption As String) As BarButtonItem
        ' String.Equals compares ordinally and case-sensitively, whatever Option Compare says. The
        ' first match is cast to BarButtonItem, and that cast throws if the item is of another
        ' type.
        Dim loBarItems As IEnumerable(Of BarItem) =
            From itemlnk As BarItemLink In Bar1.ItemLinks
            Where itemlnk.Item.Caption.Equals(pcBarItemCaption)
            Select itemlnk.Item

        If loBarItems.Count = 0 Then
            Return Nothing
        Else
            Return CType(loBarItems.First, BarButtonItem)
        End If
    End Function

    Private Function GetDeleteMsg() As String
        ' As a side effect this stores the grid, searching nested controls, in _grConFirm, which
        ' GetDeleteMsgBut and FirmGridOperations read. In ShowDeleteMsg, GetDeleteMsg is evaluated
        ' first because arguments are evaluated left to right.
        _grConFirm = CType(Me.ParentForm.Controls.Find("grConFirmDetails", True).FirstOrDefault, GridControl)
        Dim lcMsg As String = " Do You Want To Delete this Record ?   "

        If (TypeOf ParentForm Is FrmLdBase AndAlso _grConFirm IsNot Nothing) Then
            lcMsg = " Do You Want To Delete this Record From All Firms ?   "
        ElseIf ((TypeOf ParentForm Is FrmCDSLBase Or TypeOf ParentForm Is FrmNSDLBase) AndAlso _grConFirm IsNot Nothing) Then
            lcMsg = " Do You Want To Delete this Record From All DP ID ?   "
        End If

        Return lcMsg
    End Function

    Private Function GetDeleteMsgBut() As MessageBoxButtons

        ' Without a firm grid there is no "select firms" choice, so Cancel is not offered.
        If _grConFirm Is Nothing Then
            Return MessageBoxButtons.YesNo
        Else
            Return MessageBoxButtons.YesNoCancel
        End If

    End Function

    Private Function ShowDeleteMsg() As DialogResult
        ' The caller reads Yes, No or Cancel from this result to pick the next delete state.
        Dim lDialogResult As DialogResult = ZensatroShowMessage(GetDeleteMsg, Nothing, GetDeleteMsgBut, MessageBoxIcon.Question, _
                                                           CType(Me.ParentForm, XtraForm))

        Return lDialogResult
    End Function



    Public Function CheckForMandatory() As Boolean

        ' The full-name test keeps only items whose type is exactly LayoutControlItem, so
        ' subclasses are excluded. The tag must be exactly "Mandatory", and moFormLayCtrl must not
        ' be Nothing.
        Dim LayoutItems = From layitm As BaseLayoutItem In moFormLayCtrl.Items
                          Where (layitm.GetType.FullName = "DevExpress.XtraLayout.LayoutControlItem" And
                                 layitm.Tag IsNot Nothing AndAlso layitm.Tag.ToString = "Mandatory")
                          Select layitm

        ' The first text, combo or checked-combo editor that is empty after trimming gets focus
        ' and makes the check return False; other editor types are never checked.
        For Each layitm As BaseLayoutItem In LayoutItems
            If TypeOf TryCast(layitm, LayoutControlItem).Control Is TextEdit Then
                If TryCast(TryCast(layitm, LayoutControlItem).Control, TextEdit).Text.Trim.Equals(String.Empty) Then
                    TryCast(layitm, LayoutControlItem).Control.Focus()
                    Return False
                End If
            ElseIf TypeOf TryCast(layitm, LayoutControlItem).Control Is ComboBoxEdit Then
                If TryCast(TryCast(layitm, LayoutControlItem).Control, ComboBoxEdit).Text.Trim.Equals(String.Empty) Then
                    TryCast(layitm, LayoutControlItem).Control.Focus()
                    Return False
                End If
            ElseIf TypeOf TryCast(layitm, LayoutControlItem).Control Is CheckedComboBoxEdit Then
                If TryCast(TryCast(layitm, LayoutControlItem).Control, CheckedComboBoxEdit).Text.Trim.Equals(String.Empty) Then
                    TryCast(layitm, LayoutControlItem).Control.Focus()
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    Function UserRole(pRoleToVerify As CCMRole.Roles) As Boolean

        ' With no role object, every operation is allowed.
        If moOperationRole Is Nothing Then
            Return True
        End If

        Return moOperationRole.UserHasRole(pRoleToVerify)
    End Function


End Class
