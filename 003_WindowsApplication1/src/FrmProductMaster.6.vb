' Maintains product master records (code, name, start and end dates, approver, remarks) through an
' edit panel, a read-only grid and a record navigator, all reading from the shared moDataTable.
' Toolbar clicks go through BarManager_ItemClick, which raises private events whose handlers add,
' edit, save, delete, browse, find, print or export. The letter in mCucat is the shared mode: Add
' sets "I", Edit sets "U", Delete sets "D", and Refresh and Save's No or Cancel branches set "R"
' or "X". That mode is sent to the stored procedure as the action, and it also gates the Leave
' validations and the grid-to-panel syncing. After a write, FillDNFillDisplay reloads moDataTable
' before DisplayRecords and FillGrid run, so the row indexes used by the grid, the navigator and
' the table stay aligned. Option Compare Text makes every string "=" in this class
' case-insensitive, including item names and mode letters.
Option Compare Text

Imports DevExpress.Xpo
Imports DevExpress.XtraCharts
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Object
Imports DevExpress.XtraReports.UI
Imports DevExpress.DXperience.Demos
Imports System.Math
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Public Class FrmProductMaster : Implements IMenuDetails
    ''' <summary>
    ''' Toolbar helper that builds the bar in Load and switches it between its named states ("New",
    ''' "Edit", "Save") in the command handlers.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds every product ordered by code. Column 0 is the product code, and handlers read it with
    ''' Rows(n)(0). Its row indexes are used directly as navigator positions and grid data-source
    ''' indexes, so it must be reloaded after any insert or delete.
    ''' </summary>
    Private moDataTable As DataTable = New DataTable
    ''' <summary>
    ''' Separate table for the print preview, so building a report never replaces the table the grid
    ''' and navigator are bound to.
    ''' </summary>
    Private moPrintSet As DataTable = New DataTable
    Dim moLdcommFunc As LDcommonFunctions = New LDcommonFunctions
    ''' <summary>
    ''' Current mode letter. It is passed as the "icuact" procedure parameter, and it is checked by
    ''' the Leave, grid and KeyDown handlers to tell editing apart from browsing.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Each toolbar command has a private delegate and event pair. BarManager_ItemClick raises the
    ''' event, and the matching FrmProducMaster_* handler below does the work.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Event frmAdd As frmAddEventHandler
    Private Delegate Sub frmEditEventHandler()
    Private Event frmEdit As frmEditEventHandler
    Private Delegate Sub frmDeleteEventHandler()
    Private Event frmDelete As frmDeleteEventHandler
    Private Delegate Sub frmRefreshEventHandler()
    Private Event frmRefresh As frmRefreshEventHandler
    Private Delegate Sub frmSaveEventHandler()
    Private Event frmSave As frmSaveEventHandler
    Private Delegate Sub frmBrowseEventHandler()
    Private Event frmBrowse As frmBrowseEventHandler
    Private Delegate Sub frmFindEventHandler()
    Private Event frmFind As frmFindEventHandler
    Private Delegate Sub frmPrintEventHandler()
    Private Event frmPrint As frmPrintEventHandler
    Private Delegate Sub frmExcelEventHandler()
    Private Event frmExcel As frmExcelEventHandler
    Private Delegate Sub frmExitEventHandler()
    Private Event frmExit As frmExitEventHandler
    ''' <summary>
    ''' Becomes True only after Exit is confirmed. FormClosing cancels every close until then, and
    ''' the Leave handlers skip their checks once it is set so closing does not trigger validation
    ''' messages.
    ''' </summary>
    Private IsExiting As Boolean

    Public Sub New()
        ' The wait form is shown before the designer controls are built and is hidden again at the
        ' end of FrmProductMaster_Load.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub FrmProductMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Escape sets mode "R" before the refresh confirmation is shown, so the mode stays "R" even
    ''' when the user answers No.
    ''' </summary>
    Private Sub FrmProductMaster_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(27) Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the full product list into moDataTable and binds the navigator to it. The
    ''' to_char/To_date round trip returns each date cut to its day part.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcerror As String
            Dim lcQuery As String
            lcerror = ""
            lcQuery = ""
            lcQuery = lcQuery & " Select tblProduct.cProductcode as CPRODUCTCODE,tblProduct.cProductname as CPRODUCTNAME, "
            lcQuery = lcQuery & " To_date(to_char(tblProduct.dStartdate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as DSTARTDATE, "
            lcQuery = lcQuery & " To_date(to_char(tblProduct.dEnddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as DENDDATE, tblProduct.cApprovedby as CAPPROVEDBY, "
            lcQuery = lcQuery & " tblProduct.cRemarks as CREMARKS From tblProduct tblProduct Order by tblProduct.cProductcode "
            ' LD_DataTable reports its status in lcerror: the first two characters are a code, and
            ' "99" counts as success. Any other code shows the rest of the text and leaves the
            ' navigator unchanged.
            moDataTable = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If Not lcerror.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcerror.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' With zero rows the navigator keeps its previous data source, while moDataTable is
            ' already the new empty table.
            If moDataTable.Rows.Count > 0 Then
                Me.DNFillDisplay.DataSource = moDataTable.DefaultView
                Me.DNFillDisplay.Refresh()
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Loads one product by its trimmed code into the edit controls. A blank code returns at once
    ''' and leaves the controls as they are.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcError As String
            Dim lcQuery As String
            Dim loDatatable As DataTable
            lcQuery = ""
            Lcstr = Lcstr.Trim
            If Lcstr = vbNullString Then
                Exit Sub
            End If
            lcError = ""
            lcQuery = ""
            lcQuery = lcQuery & " Select tblProduct.cProductcode as CPRODUCTCODE,tblProduct.cProductname as CPRODUCTNAME, "
            lcQuery = lcQuery & " To_date(to_char(tblProduct.dStartdate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as DSTARTDATE, "
            lcQuery = lcQuery & " To_date(to_char(tblProduct.dEnddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as DENDDATE,tblProduct.cApprovedby as CAPPROVEDBY, "
            ' Single quotes are doubled so a code containing an apostrophe stays inside the SQL
            ' literal. Trim on both sides means stored codes with padding still match.
            lcQuery = lcQuery & " tblProduct.cRemarks as CREMARKS from tblProduct tblProduct Where trim(tblProduct.cProductcode) = '" & Lcstr.Trim.Replace("'", "''") & "' "
            loDatatable = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)
            ' On a failed status the message is shown, but execution still falls through to the
            ' row count check.
            If Not lcError.Trim.Substring(0, 2) = "99" Then XtraMessageBox.Show(lcError.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            If loDatatable.Rows.Count = 0 Then
                Exit Sub
            Else
                ' Columns are read by mixed-case names such as "cProductCode" against aliases like
                ' CPRODUCTCODE. DataTable column lookup falls back to a case-insensitive match, so
                ' these lookups resolve.
                Me.ctxtProductcode.Text = Trim(loDatatable(0)("cProductCode").ToString)
                Me.ctxtProductName.Text = Trim(loDatatable(0)("cProductName").ToString)
                ' A DBNull date is turned into Nothing so the date editor shows empty instead of
                ' keeping the previous record's date.
                If Not IsDBNull(loDatatable(0)("dStartdate")) Then
                    Me.dtxtStartDate.EditValue = loDatatable(0)("dStartdate")
                Else
                    Me.dtxtStartDate.EditValue = Nothing
                End If
                If Not IsDBNull(loDatatable(0)("dEnddate")) Then
                    Me.dtxtEndDate.EditValue = loDatatable(0)("dEnddate")
                Else
                    Me.dtxtEndDate.EditValue = Nothing
                End If
                Me.ctxtApprovedBy.Text = Trim(loDatatable(0)("cApprovedby").ToString)
                Me.ctxtRemarks.Text = Trim(loDatatable(0)("cRemarks").ToString)
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        Finally
        End Try

    End Sub
    ''' <summary>
    ''' Dispatches a toolbar click by the item's Name. Names that match none of these branches are
    ''' ignored.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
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
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new record: checks the add role, clears and enables the controls, and sets mode "I"
    ''' so the Leave checks and the duplicate-code check apply. Refresh and Exit are disabled, so
    ''' leaving insert mode goes through Save.
    ''' </summary>
    Private Sub FrmProducMaster_frmAdd() Handles Me.frmAdd
        If Not Checkrole("PRODUCTADD", " ") Then Exit Sub
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each oCurrentItem In brMainMenu.Items
            If oCurrentItem.name = "Refresh" Or oCurrentItem.name = "Exit" Then
                oCurrentItem.enabled = False
            End If
        Next oCurrentItem
        ' Date text is cleared again after LD_ClearControls, and focus goes to the code field,
        ' whose Leave handler runs the blank, junk and duplicate checks.
        Me.dtxtStartDate.Text = ""
        Me.dtxtEndDate.Text = ""
        Me.ctxtProductcode.Focus()
    End Sub
    ''' <summary>
    ''' Opens the common browse dialog on all products. The variable lcError holds the SQL text
    ''' here, not an error.
    ''' </summary>
    Private Sub FrmProducMaster_frmBrowse() Handles Me.frmBrowse
        Dim lcError As String
        Dim loSearch As FrmCommonBrowse = New FrmCommonBrowse
        lcError = ""
        lcError = lcError & " Select tblProduct.cProductcode as ""Product Code"", tblProduct.cProductname as ""Product Name"","
        lcError = lcError & " tblProduct.dStartdate as ""Start Date"", tblProduct.dEnddate as ""End Date"", "
        lcError = lcError & " tblProduct.cApprovedby as ""Approved By"",  tblProduct.cRemarks as ""Remarks"" "
        lcError = lcError & " from tblProduct tblProduct Order by tblProduct.cProductcode"
        With loSearch
            .pcBrowFormCap = "Browse : Product Master Details"
            ' Six widths, one for each of the six selected columns, in select order.
            .pcColWidth = "100,200,100,100,200,300"
            .pcBrowQuery = lcError
            .pcBrowseInputString = "cProductcode"
            .ShowDialog(Me)
            ' An empty return string means nothing was picked, and the form is left unchanged.
            If .pcBrowRetString = String.Empty Then
            Else
                Call DisplayRecords(loSearch.pcBrowRetString)
                ' The browse query is ordered by product code like moDataTable, and pnNetPosition
                ' is used unchanged as both the navigator position and the grid row handle.
                Me.DNFillDisplay.Position = .pnNetPosition
                Me.grVwProduct.FocusedRowHandle = .pnNetPosition
            End If
        End With
    End Sub
    ''' <summary>
    ''' Deletes the product whose code is currently shown. It needs the delete role, at least one
    ''' loaded row and a Yes confirmation. The stored procedure receives mode "D" together with
    ''' every field value on screen.
    ''' </summary>
    Private Sub FrmProducMaster_frmDelete() Handles Me.frmDelete
        Dim lcsplit() As String
        Dim lcresult As String
        Dim laItem As ArrayList
        If Not Checkrole("PRODUCTDEL", " ") Then Exit Sub
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Product Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            WaitForm.Instance("Deleting...", Me) = True
            mCucat = "D"
            laItem = New ArrayList()
            With laItem
                ' Each parameter is one ¥-separated string holding the name, two letter codes and
                ' the value last. Only "oresult" carries "O" and has no value; every other entry
                ' carries "I" and the trimmed control text.
                .Add("oresult¥O¥C¥")
                .Add("icuact¥I¥C¥" & mCucat)
                .Add("icproductcode¥I¥C¥" & Me.ctxtProductcode.Text.Trim)
                .Add("icproductname¥I¥C¥" & Me.ctxtProductName.Text.Trim)
                .Add("idstartdate¥I¥C¥" & Me.dtxtStartDate.Text.Trim)
                .Add("idenddate¥I¥C¥" & Me.dtxtEndDate.Text.Trim)
                .Add("icapprovedby¥I¥C¥" & Me.ctxtApprovedBy.Text.Trim)
                .Add("icremarks¥I¥C¥" & Me.ctxtRemarks.Text.Trim)
            End With
            lcresult = LD_ExecProcedure("ZENSATRO.SP_PRODUCT", laItem, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            ' The procedure result starts with the same two-character status as LD_DataTable, "99"
            ' meaning success. On failure, the text before the first "~" is shown without its
            ' status.
            lcsplit = Split(lcresult, "~")
            If Not lcresult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcsplit(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' Reloads moDataTable so the deleted row is gone before the panel, grid and
                ' navigator are reset.
                Call FillGrid()
                Call FillDNFillDisplay()
                If mCucat = "D" Then XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                ' Shows the first remaining product. If none are left, the grid is unbound,
                ' because FillGrid only binds a non-empty table.
                If Not moDataTable.Rows.Count = 0 Then
                    Call DisplayRecords(moDataTable.Rows(0)(0).ToString)
                    Call FillGrid()
                    DNFillDisplay.Enabled = True
                Else
                    grConProduct.DataSource = Nothing
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switches the shown record to mode "U". The code field and the navigator are disabled, so the
    ''' key cannot change and another record cannot be loaded over the edit. Refresh and Exit stay
    ''' disabled until Save.
    ''' </summary>
    Private Sub FrmProducMaster_frmEdit() Handles Me.frmEdit
        If Not Checkrole("PRODUCTEDIT", " ") Then Exit Sub
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each oCurrentItem In brMainMenu.Items
                If oCurrentItem.name = "Refresh" Or oCurrentItem.name = "Exit" Then
                    oCurrentItem.enabled = False
                End If
            Next oCurrentItem
            Me.ctxtProductcode.Enabled = False
            DNFillDisplay.Enabled = False
            Me.ctxtProductName.Focus()
        Else
            XtraMessageBox.Show("No Product Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
    ''' <summary>
    ''' IsExiting must be set before Close, otherwise FormClosing cancels the close. The listed
    ''' items on frmMenu are re-enabled before the form goes.
    ''' </summary>
    Private Sub FrmProducMaster_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            Dim PlaMainMenu As frmMenu = frmMenu
            PlaMainMenu.mnucompparameter.Enabled = True
            PlaMainMenu.mnCompany.Enabled = True
            PlaMainMenu.mnumandatory.Enabled = True
            PlaMainMenu.mnuResetDisplay.Enabled = True
            PlaMainMenu.mnuproductmast.Enabled = True
            PlaMainMenu = Nothing
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, drops any unsaved input, enables every toolbar item except Save, reloads
    ''' the product list and shows the first record.
    ''' </summary>
    Private Sub FrmProducMaster_frmRefresh() Handles Me.frmRefresh
        If (XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
            Me.mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each oCurrentItem In brMainMenu.Items
                If oCurrentItem.name = "Save" Then
                    oCurrentItem.enabled = False
                Else
                    oCurrentItem.enabled = True
                End If
            Next oCurrentItem
            Call FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                Call DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The answer is turned into its numeric text by CStr and compared with vbYes, vbNo and
    ''' vbCancel. These share the DialogResult numbers (Yes 6, No 7, Cancel 2), so each branch
    ''' matches its button.
    ''' </summary>
    Private Sub FrmProducMaster_frmSave() Handles Me.frmSave
        Dim lcvalue As String = CStr(XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel))
        If lcvalue = vbYes Then
            ' The code and name checks run again here because Save can be reached without the
            ' Leave handlers having passed.
            If Code_NoJunk(Me.ctxtProductcode.Text) Then
                XtraMessageBox.Show("Product Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtProductcode.Focus()
                Exit Sub
            End If
            ' The non-empty test guards Substring(0, 1), which would throw on an empty string.
            If Me.ctxtProductName.Text.Trim <> vbNullString Then
                If IsNumeric(Me.ctxtProductName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Product Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtProductName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(Me.ctxtProductName.Text) Then
                XtraMessageBox.Show("Product Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtProductName.Focus()
                Exit Sub
            End If

            WaitForm.Instance("Saving...", Me) = True
            Dim laItem As New ArrayList()
            With laItem
                .Add("oresult¥O¥C¥")
                .Add("icuact¥I¥C¥" & mCucat)
                .Add("icproductcode¥I¥C¥" & Me.ctxtProductcode.Text.Trim)
                .Add("icproductname¥I¥C¥" & Me.ctxtProductName.Text.Trim)
                ' An empty date editor sends an empty value. Otherwise the date is formatted as
                ' two-digit day, month abbreviation and four-digit year joined by hyphens, using
                ' the current culture's month names.
                If Me.dtxtStartDate.Text = "" Or IsDBNull(Me.dtxtStartDate.Text) Then
                    .Add("idstartdate¥I¥C¥")
                Else

                    .Add("idstartdate¥I¥C¥" & Me.dtxtStartDate.DateTime.ToString("dd-MMM-yyyy"))
                End If
                If Me.dtxtEndDate.Text = "" Or IsDBNull(Me.dtxtEndDate.Text) Then
                    .Add("idenddate¥I¥C¥")
                Else
                    .Add("idenddate¥I¥C¥" & Me.dtxtEndDate.DateTime.ToString("dd-MMM-yyyy"))
                End If
                .Add("icapprovedby¥I¥C¥" & Me.ctxtApprovedBy.Text.Trim)
                .Add("icremarks¥I¥C¥" & Me.ctxtRemarks.Text.Trim)
            End With
            ' The same procedure serves insert, update and delete; which one runs depends on the
            ' "icuact" value taken from mCucat.
            Dim lcresult As String = LD_ExecProcedure("ZENSATRO.SP_PRODUCT", laItem, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            Dim lcsplit() As String = Split(lcresult, "~")
            If Not lcresult.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcsplit(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' On success the procedure's own message, minus its status, is shown. The list is
                ' then reloaded before the saved code is re-read, and the grid is rebound to the
                ' new table.
                XtraMessageBox.Show(lcresult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Call FillDNFillDisplay()
                Call DisplayRecords(Me.ctxtProductcode.Text)
                Call FillGrid()
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If
        ElseIf lcvalue = vbNo Then
            ' No keeps the form editable. The code field is re-enabled only when the mode was "I";
            ' the IIf reads mCucat before the next line overwrites it with "X".
            moLdcommFunc.LD_EnableChange(Me, True)
            Me.ctxtProductcode.Enabled = IIf(mCucat = "I", True, False)
            mCucat = "X"
        ElseIf lcvalue = vbCancel Then
            ' Cancel discards the input, restores browse mode and reloads the list from the
            ' database.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each oCurrentItem In brMainMenu.Items
                If oCurrentItem.name = "Save" Then
                    oCurrentItem.enabled = False
                Else
                    oCurrentItem.enabled = True
                End If
            Next oCurrentItem
            Call FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                Dim pnGridPosition As Integer
                ' GetFocusedDataSourceRowIndex gives a negative value when no data row is focused,
                ' and the first record is then shown instead.
                pnGridPosition = Me.grVwProduct.GetFocusedDataSourceRowIndex()
                If pnGridPosition >= 0 Then
                    Me.DNFillDisplay.Position = Me.grVwProduct.GetFocusedDataSourceRowIndex()
                    Call DisplayRecords(moDataTable.Rows(pnGridPosition)(0).ToString)
                Else
                    Me.DNFillDisplay.Position = 0
                    Call DisplayRecords(moDataTable.Rows(0)(0).ToString)
                End If
                Call FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Builds a separate data set ordered by trimmed code and opens it in a report preview. The
    ''' result status in lcerror is not inspected here.
    ''' </summary>
    Private Sub FrmProducMaster_frmPrint() Handles Me.frmPrint
        Dim lcQuery As String
        Dim lcerror As String = ""
        lcQuery = ""
        lcQuery = lcQuery & " Select tblProduct.cProductcode As cProductcode, tblProduct.cProductName As cProductName, "
        lcQuery = lcQuery & " To_date(to_char(tblProduct.dStartdate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as dStartdate, "
        lcQuery = lcQuery & " To_date(to_char(tblProduct.dEnddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as dEnddate,tblProduct.cApprovedby as cApprovedby, "
        lcQuery = lcQuery & " tblProduct.cRemarks as cRemarks From tblProduct tblProduct "
        lcQuery = lcQuery & " Order by Trim(tblProduct.cProductcode) "
        moPrintSet = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerror)

        Dim report As New RptProductMaster
        report.DataSource = moPrintSet
        With report
            ' The bindings name upper-case columns; Oracle returns unquoted aliases such as "As
            ' cProductcode" folded to upper case.
            .ctxtProductCode.DataBindings.Add("Text", moPrintSet, "CPRODUCTCODE")
            .ctxtProductName.DataBindings.Add("Text", moPrintSet, "CPRODUCTNAME")
            .ctxtStartDate.DataBindings.Add("Text", moPrintSet, "DSTARTDATE")
            .ctxtEndDate.DataBindings.Add("Text", moPrintSet, "DENDDATE")
            .ctxtApprovedBy.DataBindings.Add("Text", moPrintSet, "CAPPROVEDBY")
            .ctxtRemarks.DataBindings.Add("Text", moPrintSet, "CREMARKS")
            .ShowPreviewMarginLines = False
            .ShowPreview()
        End With
    End Sub
    ''' <summary>
    ''' Opens the common search dialog on product code or name. The selected code is loaded into the
    ''' panel, and the grid focus is moved to it.
    ''' </summary>
    Private Sub FrmProducMaster_frmFind() Handles Me.frmFind
        Dim lcSql As String
        Dim loSearch As frmCommonSearch = New frmCommonSearch
        lcSql = ""
        lcSql = lcSql & " Select tblProduct.cProductcode as ""Product Code"", tblProduct.cProductname as ""Product Name"", "
        lcSql = lcSql & " tblProduct.dStartdate as ""Start Date"", tblProduct.dEnddate as ""End Date"", "
        lcSql = lcSql & " tblProduct.cApprovedby as ""Approved By"",  tblProduct.cRemarks as ""Remarks"" "
        lcSql = lcSql & " from tblProduct tblProduct "
        pHelpon = ""
        Dim pnGridPosition As Integer
        With loSearch
            .pcColWidth = "100,200,100,100,200,300"
            .pcSearchFormCap = "Find : Product Master Details "
            .Height = 348
            .SearchSQL = lcSql
            .OrderBy = "Order by tblProduct.cProductcode"
            ' Each searchable field is a caption and a column joined by §, with the fields
            ' themselves separated by ¥.
            .SearchFiledsList = "Product Code§tblProduct.cProductcode¥Product Name§tblProduct.cProductname"
            .ShowDialog(Me)
        End With
        ' The search result is ¥-separated, and its first piece is used as the product code.
        Dim Lcsplit() As String = Split(loSearch.pcSearchRetString, "¥")
        Call DisplayRecords(Lcsplit(0))
        ' When the dialog reports position 0, the grid row is found by matching CPRODUCTCODE
        ' instead. Integer.MinValue from that lookup means no match, and the focus is then left
        ' alone.
        If loSearch.pnNetPosition = 0 Then
            pnGridPosition = generalmodule.GetRowHandleByColumnValue(grVwProduct, "CPRODUCTCODE", Lcsplit(0))
            If Not pnGridPosition = Integer.MinValue Then Me.grVwProduct.FocusedRowHandle = pnGridPosition
        Else
            Me.DNFillDisplay.Position = loSearch.pnNetPosition
            Me.grVwProduct.FocusedRowHandle = loSearch.pnNetPosition
        End If
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator button: First gives 0, Last gives count−1, and
    ''' Next or Prev step from the current position. Other buttons keep the current position. An
    ''' out-of-range target is ignored; with five rows, Next from position 4 gives 5, which fails
    ''' the check, so nothing reloads. The audit entry is recorded on every click, including ignored
    ''' ones.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim rowPos As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString()
                Case "First"
                    rowPos = 0
                Case "Last"
                    rowPos = moDataTable.Rows.Count - 1
                Case "Next"
                    rowPos += 1
                Case "Prev"
                    rowPos -= 1
            End Select
            If rowPos >= 0 And rowPos < moDataTable.Rows.Count Then
                Call DisplayRecords(moDataTable.Rows(rowPos)(0).ToString)
                Me.grVwProduct.FocusedRowHandle = rowPos
            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuproductmast)
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Name rules apply only in modes "I" and "U": not blank, not starting with a digit, and no
    ''' characters rejected by Code_NoJunk. On each failure, focus is forced back to the field.
    ''' </summary>
    Private Sub ctxtProductName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtProductName.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If Me.ctxtProductName.Text.Trim = "" Then
                XtraMessageBox.Show("Product Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtProductName.Focus()
                Exit Sub
            End If
            ' This line is reached only when the trimmed name is non-blank, so Substring(0, 1) has
            ' a character to read.
            If IsNumeric(Me.ctxtProductName.Text.Trim.Substring(0, 1)) Then
                XtraMessageBox.Show("Product Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtProductName.Focus()
                Exit Sub
            End If
            If Code_NoJunk(Me.ctxtProductName.Text) Then
                XtraMessageBox.Show("Product Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtProductName.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' In edit modes the start date may not be left empty.
    ''' </summary>
    Private Sub dtxtStartDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxtStartDate.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If Me.dtxtStartDate.Text.Trim = "" Then
                XtraMessageBox.Show("Start Date cannot be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Me.dtxtStartDate.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub dtxtEndDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtxtEndDate.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If Me.dtxtEndDate.Text.Trim = "" Then
                XtraMessageBox.Show("End Date cannot be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Me.dtxtEndDate.Focus()
                Exit Sub
            End If
            ' Both texts are parsed with CDate under the current culture, so this comparison
            ' expects the start date field to hold a date as well.
            If CDate(Me.dtxtEndDate.Text) < CDate(Me.dtxtStartDate.Text) Then
                XtraMessageBox.Show("End Date cannot be less than Start date", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Me.dtxtEndDate.Focus()
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' The code is checked only in mode "I", because Edit disables the code field. On top of the
    ''' blank and junk checks, a code already stored in tblProduct is rejected.
    ''' </summary>
    Private Sub ctxtProductcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtProductcode.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Then
            If Me.ctxtProductcode.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Product Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtProductcode.Focus()
                Exit Sub
            End If
            If Code_NoJunk(Me.ctxtProductcode.Text) Then
                XtraMessageBox.Show("Product Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtProductcode.Focus()
                Exit Sub
            End If
            If Not ProductCodeExist(Me.ctxtProductcode.Text) Then Me.ctxtProductcode.Focus() : Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Returns True when no stored product has the same trimmed code. When one does, it shows a
    ''' message, refocuses the code field and returns False, so a True result means the code is free
    ''' to use.
    ''' </summary>
    Public Function ProductCodeExist(ByVal cProductCode As String) As Boolean
        Dim lcQuery As String
        Dim lcerror As String
        Dim loDatatable As DataTable
        lcerror = ""
        lcQuery = ""
        lcQuery = lcQuery & " Select tblProduct.cProductcode As cProductcode "
        lcQuery = lcQuery & " From tblProduct tblProduct "
        lcQuery = lcQuery & " Where Trim(tblProduct.cProductcode)='" & cProductCode.Trim.Replace("'", "''") & "'"
        loDatatable = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerror)
        If loDatatable.Rows.Count > 0 Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ctxtProductcode.Focus()
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Binds the grid to moDataTable's view and makes it read-only. An empty or missing table
    ''' leaves the grid's previous binding in place.
    ''' </summary>
    Private Sub FillGrid()
        If Not Me.moDataTable Is Nothing Then
            If Me.moDataTable.Rows.Count > 0 Then
                grConProduct.DataSource = Me.moDataTable.DefaultView
                grVwProduct.OptionsBehavior.Editable = False
                Call generalmodule.SetGridFeatures(grVwProduct)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Asks first, then opens the file through the shell "Open" verb. A failure to start a handling
    ''' application is caught and reported instead of reaching CatchOperations.
    ''' </summary>
    Private Sub OpenFile(ByVal fileName As String)
        Try
            If (XtraMessageBox.Show("Do you want to Open this file?", "Export To...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) =
                System.Windows.Forms.DialogResult.Yes) Then
                Try
                    Dim ap As New Process
                    ap.StartInfo.FileName = fileName
                    ap.StartInfo.Verb = "Open"
                    ap.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    ap.Start()
                Catch
                    XtraMessageBox.Show(Me,
                        "Cannot find an application on your system suitable for openning the file with exported data.", _
                        Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Ignored in modes "I" and "U", so a click cannot overwrite the record being edited. The
    ''' data-source row index, not the visual handle, indexes moDataTable, so the right product
    ''' loads even when the grid is sorted or filtered.
    ''' </summary>
    Private Sub GridControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConProduct.Click
        Dim pnGridPosition As Integer
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        Else
            pnGridPosition = Me.grVwProduct.GetFocusedDataSourceRowIndex()
        End If
        If pnGridPosition >= 0 Then
            Call DisplayRecords(moDataTable.Rows(pnGridPosition)(0).ToString)
            DNFillDisplay.Position = pnGridPosition
        End If
    End Sub
    ''' <summary>
    ''' Fires on every focus change, including the ones set by Browse, Find and the navigator, so
    ''' the record is loaded again after those moves. It is skipped while editing.
    ''' </summary>
    Private Sub grVwProduct_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwProduct.FocusedRowChanged
        Dim pnGridPosition As Integer
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        Else
            pnGridPosition = Me.grVwProduct.GetFocusedDataSourceRowIndex()
        End If
        If pnGridPosition >= 0 Then
            Me.DNFillDisplay.Position = pnGridPosition
            Call DisplayRecords(moDataTable.Rows(pnGridPosition)(0).ToString)
        End If
    End Sub

    Private Sub FrmProductMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window close button is disabled, so the toolbar Exit, which sets IsExiting, is the
        ' way to close.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Space closes the date editors' drop-down.
        dtxtStartDate.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        Me.dtxtEndDate.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim loToolbarList As ArrayList = New ArrayList()
            ' Each entry is a caption, with & marking the access key, followed by $ and its
            ' position on the bar.
            With loToolbarList
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, loToolbarList)
            Call FillDNFillDisplay()
            grVwProduct.ColumnPanelRowHeight = 30
            ' With no products the panel and grid stay empty, but the toolbar is still set up.
            If moDataTable.Rows.Count > 0 Then
                Call DisplayRecords(moDataTable.Rows(0)(0).ToString)
                Call FillGrid()
            End If
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Save stays disabled until Add or Edit enables it, and every other item is enabled.
            For Each oCurrentItem In brMainMenu.Items
                If oCurrentItem.name = "Save" Then
                    oCurrentItem.enabled = False
                Else
                    oCurrentItem.enabled = True
                End If
            Next oCurrentItem
            ' Hides the wait form that the constructor showed.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub
    Private Sub FrmProductMaster_frmExcel() Handles Me.frmExcel
        ' Hands the product grid to the spreadsheet view for export.
        FrmSpreadSheet.ShowDocument(Me.grVwProduct, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub FrmProductMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' On maximize, these frmMenu controls are sent behind other controls. The other window
        ' states only take and release a frmMenu reference.
        If WindowState = FormWindowState.Maximized Then
            Dim PlaMainMenu As frmMenu = frmMenu
            PlaMainMenu.PicApexLogo.SendToBack()
            PlaMainMenu.PnlCntrApexlogo.SendToBack()
            PlaMainMenu.lblapexMoto.SendToBack()
            PlaMainMenu = Nothing
        ElseIf WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal Then
            Dim PlaMainMenu As frmMenu = frmMenu
            PlaMainMenu = Nothing
        End If
    End Sub

    Private Sub FrmProductMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The P and N keys step the navigator and F1 opens the form-level help topic, but only
        ' outside modes "I" and "U". DoClick goes through the same path as a navigator button
        ' click.
        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2980")
            End If
        End If
    End Sub
    ''' <summary>
    ''' One handler serves five input fields. F1 opens the help topic chosen by the sender's control
    ''' name, read late-bound through sender.name; any other name opens nothing.
    ''' </summary>
    Private Sub ctxtApprovedBy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtApprovedBy.KeyDown, dtxtStartDate.KeyDown, dtxtEndDate.KeyDown, ctxtProductName.KeyDown, ctxtProductcode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ctxtProductcode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2326")
                    Case "ctxtProductName"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2327")
                    Case "dtxtStartDate"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2328")
                    Case "dtxtEndDate"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2329")
                    Case "ctxtApprovedBy"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2330")
                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the frmMenu item for this form, as required by IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuproductmast
        End Get
    End Property

    Private Sub GrpProductDetails_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles GrpProductDetails.Paint

    End Sub
    ' Joined from FrmProductMaster.vb, the other version: the designer's component container.
    Private components As System.ComponentModel.IContainer
End Class
