' Maintains sub-product records, each tied to a product code and carrying start and end dates, an
' approver and remarks. FillDNFillDisplay loads every sub-product joined to its product name into
' moDataTable, and that one table feeds both the data navigator and the grid. Picking a row
' through either control, or through Find or Browse, re-queries that single code through
' DisplayRecords and copies it into the editors. Toolbar clicks raise private events whose
' handlers move the shared mode flag mCucat through insert, update, delete and refresh, and
' insert, update and delete all go through one stored procedure that receives the mode. Option
' Compare Text makes every string comparison here case-insensitive, including mode checks, menu
' item names and the Select Case on control names.
Option Compare Text
Imports DevExpress.XtraBars
''' <summary>
''' Appears in the main menu through the IMenuDetails.Menu property at the end of the class.
''' </summary>
Public Class FrmSubProductMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Toolbar helper used to build the bar on Load and to switch item states by mode name ("New",
    ''' "Edit", "Save").
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' The full sub-product list that the navigator and grid bind to through its DefaultView. The
    ''' first column (index 0) is the sub-product code, which every handler uses as the key for
    ''' DisplayRecords. FillDNFillDisplay replaces this table on each reload.
    ''' </summary>
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions 'Instance for the common function
    ''' <summary>
    ''' Mode flag. "I" means insert, "U" update, "D" delete, "R" refresh and "X" a save prompt that
    ''' was answered Cancel. The leave validators run only in "I" or "U", and grid and
    ''' navigator clicks are ignored in those modes. The value is also sent to the procedure as
    ''' icuact.
    ''' </summary>
    Private mCucat As String
    'Define Events
    Private Event frmAdd()
    ''' <summary>
    ''' These private events are raised by BarManager_ItemClick and Escape and are handled by the
    ''' FrmSubProductMaster_* handlers below, so each toolbar action runs the same path however it
    ''' is triggered.
    ''' </summary>
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmFind()
    Private Event frmExcel()
    Private Event frmExit()
    ''' <summary>
    ''' Set only by frmExit, just before Close. FormClosing refuses to close while it is False, and
    ''' the Leave validators check it first so that closing does not pop validation messages.
    ''' </summary>
    Private IsExiting As Boolean
  
    ''' <summary>
    ''' The wait form is shown before the designer builds the controls and is hidden at the end of a
    ''' successful Load.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#Region "Form Events"

    ''' <summary>
    ''' Any close that does not come through frmExit, such as the system menu or Alt+F4, is
    ''' cancelled, so the user always gets the exit prompt and the main-menu items are restored.
    ''' </summary>
    Private Sub FrmSubProductMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FrmSubProductMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is on, so the form sees Escape before the focused editor does. The mode is
        ' set to "R" only by frmRefresh, after the user confirms.
        If e.KeyChar = ChrW(Keys.Escape) Then
            RaiseEvent frmRefresh()
        End If
    End Sub
#End Region

#Region "Toolbar Events"
    ''' <summary>
    ''' Load builds the toolbar, loads the list, fills the product lookup and shows the first record
    ''' read-only. FillDNFillDisplay has to run before DisplayRecords and FillGrid because both of
    ''' them read moDataTable.
    ''' </summary>
    Private Sub FrmSubProductMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        leProductCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space) 'Common arrow keys will not work properly after closing popup.
        dtxtStartDate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        dtxtEndDate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        ' New date editors start at today's date with no time part. In Add mode the end date is
        ' blanked again.
        dtxtStartDate.DateTime = Now.Date
        dtxtEndDate.DateTime = Now.Date

        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0
        Me.Left = 0
        Try

            ' Each toolbar entry is a caption and an index joined by "$". The "&" marks the
            ' access-key letter, so "E&xit$7" gives Alt+X for Exit.
            Dim ar As New ArrayList()

            With ar
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, ar)
            FillDNFillDisplay()
            FillComboBox()
            grVwSubProduct.ColumnPanelRowHeight = 30
            ' With an empty table nothing is displayed and the grid stays unbound.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            moLdcommFunc.LD_EnableChange(Me, False)

            ' Browse mode: every toolbar item is enabled except Save, because there is nothing to
            ' save until Add or Edit.
            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads moDataTable from a join of tblSubProduct and tblProduct ordered by code.
    ''' Sub-products whose product code has no row in tblProduct are left out by the join. The
    ''' to_char/to_date round trip on each date keeps only the day and drops any time part.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcErrStr As String = ""
            Dim fillQuery As String = ""
            'Filling the data navigator
            fillQuery = " Select tblSubProduct.cSubProductcode as CSUBPRODUCTCODE,tblSubProduct.cSubproductname as CSUBPRODUCTNAME," _
                            & " tblSubProduct.cProductcode as CPRODUCTCODE,tblProduct.cProductname as CPRODUCTNAME, To_date(to_char(tblSubProduct.dStartdate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as DSTARTDATE," _
                            & " To_date(to_char(tblSubProduct.dEnddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as DENDDATE, tblSubProduct.cApprovedby as CAPPROVEDBY " _
                            & " from tblSubProduct tblSubProduct, tblProduct tblProduct Where tblSubProduct.cProductcode=tblProduct.cProductcode " _
                            & " Order by tblSubProduct.cSubProductcode "
            ' lcErrStr is the status string returned by the data helper. Throughout this form a
            ' result whose first two characters are "99" is treated as success, and any other
            ' prefix is followed by the message to show.
            moDataTable = LD_DataTable(fillQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If (Not lcErrStr.Trim.Substring(0, 2) = "99") Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Else

                ' The navigator is rebound only when rows came back, so an empty result leaves its
                ' previous binding in place.
                If moDataTable.Rows.Count > 0 Then
                    DNFillDisplay.DataSource = moDataTable.DefaultView
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one sub-product by code and copies its fields into the editors. The code is compared
    ''' after trimming on both sides, so padded codes in the table still match. Columns are read by
    ''' name, and DataTable name lookup falls back to a case-insensitive match, so "cSubProductCode"
    ''' finds the alias cSubProductcode.
    ''' </summary>
    Private Sub DisplayRecords(Lcstr As String)
        Try
            Dim lcerr As String
            Dim lcQuery As String = ""
            Dim moTable As DataTable
            ' VB's = treats Nothing and "" alike, so an empty code also returns at once without
            ' querying.
            If Lcstr = Nothing Then
                Exit Sub
            End If
            lcerr = ""

            lcQuery = ""
            lcQuery += " Select tblSubProduct.cSubProductcode as cSubProductcode,tblSubProduct.cSubproductname as cSubproductname," _
                                & " tblSubProduct.cProductcode as CPRODUCTCODE,tblProduct.cProductname as CPRODUCTNAME, To_date(to_char(tblSubProduct.dStartdate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as dStartdate," _
                                & " To_date(to_char(tblSubProduct.dEnddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as dEnddate, tblSubProduct.cApprovedby as cApprovedby, tblSubProduct.cRemarks as cRemarks " _
                                & " from tblSubProduct tblSubProduct, tblProduct tblProduct Where tblSubProduct.cProductcode=tblProduct.cProductcode "

            ' Single quotes are doubled to keep the code inside the SQL literal: a code typed as
            ' A'B is sent as 'A''B'.
            lcQuery = lcQuery & " and trim(tblSubProduct.cSubProductcode) =  '" & Lcstr.Trim.Replace("'", "''") & "' "

            moTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerr)

            If (Not lcerr.Trim.Substring(0, 2) = "99") Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcerr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            ' An unknown code leaves the editors unchanged rather than clearing them.
            If moTable.Rows.Count = 0 Then
                Exit Sub
            End If
            ctxtSubProductcode.Text = Trim(moTable(0).Item("cSubProductCode").ToString)
            ctxtSubProductName.Text = Trim(moTable(0).Item("cSubProductName").ToString)

            ' The lookup edit receives the product code itself, and the product name comes from
            ' the joined column on the next line.
            leProductCode.Text = moTable(0).Item("CPRODUCTCODE").ToString

            ctxtProductName.Text = Trim(moTable(0).Item("CPRODUCTNAME").ToString)

            ' Null dates become Nothing so that the editor shows blank instead of a default date.
            If Not IsDBNull(moTable(0).Item("dStartdate")) Then
                dtxtStartDate.EditValue = moTable(0).Item("dStartdate")
            Else
                dtxtStartDate.EditValue = Nothing
            End If

            If Not IsDBNull(moTable(0).Item("dEnddate")) Then
                dtxtEndDate.EditValue = moTable(0).Item("dEnddate")
            Else
                dtxtEndDate.EditValue = Nothing
            End If

            ctxtApprovedBy.Text = Trim(moTable(0).Item("cApprovedby").ToString)
            ctxtRemarks.Text = Trim(moTable(0).Item("cRemarks").ToString)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Routes toolbar clicks by item name to the matching private event. Each match raises its
    ''' event and returns at once, and names that match none of these fall through without any
    ''' action.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then RaiseEvent frmAdd() : Exit Sub
            If e.Item.Name = "Edit" Then RaiseEvent frmEdit() : Exit Sub
            If e.Item.Name = "Save" Then RaiseEvent frmSave() : Exit Sub
            If e.Item.Name = "Refresh" Then RaiseEvent frmRefresh() : Exit Sub
            If e.Item.Name = "Exit" Then RaiseEvent frmExit() : Exit Sub
            If e.Item.Name = "Delete" Then RaiseEvent frmDelete() : Exit Sub
            If e.Item.Name = "Browse" Then RaiseEvent frmBrowse() : Exit Sub
            If e.Item.Name = "Find" Then RaiseEvent frmFind() : Exit Sub
            If e.Item.Name = "Excel" Then RaiseEvent frmExcel() : Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new record once the user's role allows it: the form is cleared, the mode becomes
    ''' "I" and the editors are unlocked.
    ''' </summary>
    Private Sub FrmSubProductMaster_frmAdd() Handles Me.frmAdd
        'Check the role for the current user for this option
        If Not Checkrole("SUBPRODUCTADD", " ") Then Exit Sub
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New") 'Enable Disable Menu
        ' Refresh and Exit are turned off while inserting, so the new record is left through Save
        ' and its prompt.
        For Each item In brMainMenu.Items
            If (item.name = "Refresh" Or item.name = "Exit") Then
                item.enabled = False
            End If
        Next
        
        ' The navigator is disabled so that moving through records cannot overwrite what is being
        ' typed. The grid handlers ignore clicks for the same reason while mCucat is "I" or "U".
        DNFillDisplay.Enabled = False


        ' The product name is display-only and is filled from the lookup when leProductCode loses
        ' focus.
        ctxtProductName.Enabled = False

        dtxtEndDate.Text = ""

        dtxtEndDate.Text = ""

        ctxtSubProductcode.Focus()
    End Sub


    ''' <summary>
    ''' Opens the shared browse dialog on the same join, with display captions as column aliases. If
    ''' a row is picked, that code is shown and the navigator and grid move to the dialog's
    ''' position.
    ''' </summary>
    Private Sub FrmSubProductMaster_frmBrowse() Handles Me.frmBrowse
        Dim LcBrowQuery As String, brForm As New FrmCommonBrowse()

        LcBrowQuery = ""

        LcBrowQuery += " Select tblSubProduct.cSubProductcode as ""Sub-Code"",tblSubProduct.cSubproductname as ""Sub-Product Name"", "
        LcBrowQuery += " tblSubProduct.cProductcode as ""Product Code"",tblProduct.cProductname as ""Product Name"", "
        LcBrowQuery += " To_date(to_char(tblSubProduct.dStartdate, 'dd/mm/yyyy'),'dd/mm/yyyy') as ""Start Date"", "
        LcBrowQuery += " To_date(to_char(tblSubProduct.dEnddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as ""End Date"",tblSubProduct.cApprovedby as ""Approved By"","
        LcBrowQuery += " tblSubProduct.cRemarks as ""Remarks"" from tblSubProduct tblSubProduct, tblProduct tblProduct Where tblSubProduct.cProductcode = tblProduct.cProductcode"
 
        LcBrowQuery += " Order by tblSubProduct.cSubProductcode"

        With brForm
            .pcBrowFormCap = "Browse : Sub-Product Master Details"
            ' Eight widths, one for each of the eight columns the browse query selects, in order.
            .pcColWidth = "100,200,100,200,100,100,200,300"
            .pcBrowQuery = LcBrowQuery
            .pcBrowseInputString = "cSubProductcode"
            .ShowDialog((DirectCast(Me, System.Windows.Forms.IWin32Window)))
            ' An empty return string means the dialog was closed without picking a row, so the
            ' form is left as it was.
            If (.pcBrowRetString = String.Empty) Then

            Else
                DisplayRecords(brForm.pcBrowRetString)
                ' Setting FocusedRowHandle raises FocusedRowChanged, which outside insert and
                ' update also shows the record at that row.
                DNFillDisplay.Position = .pnNetPosition
                grVwSubProduct.FocusedRowHandle = .pnNetPosition
            End If
        End With


    End Sub


    ''' <summary>
    ''' Deletes the record currently shown, after the role check and a Yes/No prompt. The fields in
    ''' the editors are sent to the procedure with mode "D", and on success the list is reloaded and
    ''' the first remaining record is shown.
    ''' </summary>
    Private Sub FrmSubProductMaster_frmDelete() Handles Me.frmDelete
        Dim loResultArray() As String
        Dim lcResultStr As String
        Dim alParam As ArrayList
        'Check the role for the current user for this option
        If Not Checkrole("SUBPRODUCTDEL", " ") Then Exit Sub

        ' With no rows loaded there is no current record to delete.
        If moDataTable.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            WaitForm.Instance("Deleting...", Me) = True
            mCucat = "D"

            alParam = New ArrayList

            With alParam
                ' Each procedure argument is a ¥-separated string: parameter name, two flags, then
                ' the value. The value is empty for oresult and holds the trimmed editor text for
                ' the others.
                .Add("oresult¥O¥C¥")
                .Add("icuact¥I¥C¥" & mCucat)
                .Add("icsubproductcode¥I¥C¥" & ctxtSubProductcode.Text.Trim)
                .Add("icsubproductname¥I¥C¥" & ctxtSubProductName.Text.Trim)
                .Add("icproductcode¥I¥C¥" & leProductCode.Text.Trim)
                .Add("idstartdate¥I¥C¥" & dtxtStartDate.Text.Trim)
                .Add("idenddate¥I¥C¥" & dtxtEndDate.Text.Trim)
                .Add("icapprovedby¥I¥C¥" & ctxtApprovedBy.Text.Trim)
                .Add("icremarks¥I¥C¥" & ctxtRemarks.Text.Trim)
            End With
            lcResultStr = LD_ExecProcedure("ZENSATRO.SP_SUBPRODUCT", alParam, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            loResultArray = Split(lcResultStr, "~")
            ' The result string follows the same "99" success rule. On failure the text after the
            ' two-character prefix, up to the first "~", is shown, and the form keeps its state.
            If (Not lcResultStr.Substring(0, 2) = "99") Then
                DevExpress.XtraEditors.XtraMessageBox.Show(loResultArray(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The list is reloaded before anything is displayed, so the deleted code is no longer
            ' in moDataTable.
            FillDNFillDisplay()


            If mCucat = "D" Then DevExpress.XtraEditors.XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            ' If rows remain, the first one is shown. If the table is now empty, the grid is
            ' unbound by hand because FillGrid binds only when there are rows.
            If moDataTable.Rows.Count <> 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConSubProduct.DataSource = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Switches the shown record to update mode once the role allows it. It needs at least one
    ''' loaded row, because otherwise there is no record in the editors to edit.
    ''' </summary>
    Private Sub FrmSubProductMaster_frmEdit() Handles Me.frmEdit
        'Check the role for the current user for this option
        If Not Checkrole("SUBPRODUCTEDIT", " ") Then Exit Sub

        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit") 'Enable Disable Menu
            For Each item In brMainMenu.Items
                If (item.name = "Refresh" Or item.name = "Exit") Then
                    item.enabled = False
                End If
            Next
            ' The sub-product code is the key the procedure uses to find the record, so it stays
            ' locked while updating. Only Add leaves it editable.
            ctxtSubProductcode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtSubProductName.Focus()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' On Yes, the listed main-menu items are re-enabled and the form closes.
    ''' </summary>
    Private Sub FrmSubProductMaster_frmExit() Handles Me.frmExit
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' This must be set before Close, because FormClosing cancels the close while IsExiting
            ' is False.
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnusubproduct.Enabled = True
            End With
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, discards any edits and reloads. The mode becomes "R", the editors are
    ''' cleared and locked, the toolbar returns to browse state and the first record is shown again.
    ''' </summary>
    Private Sub FrmSubProductMaster_frmRefresh() Handles Me.frmRefresh
        Dim item As Object

        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            'Enable Disable Menu
            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next

            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Prompts Yes/No/Cancel. Yes validates and sends the record with the current mode ("I" or
    ''' "U"). No returns to editing. Cancel discards the edits and redisplays the grid's focused
    ''' record.
    ''' </summary>
    Private Sub FrmSubProductMaster_frmSave() Handles Me.frmSave

        Dim lcResult As String
        Dim lcResultStr As String
        Dim loResultArray() As String
        Dim alParam As ArrayList
        Dim mIndex As Integer
        Dim item As Object

        ' The DialogResult is stored in a String and compared with DialogResult values, which
        ' works through VB's implicit conversions.
        lcResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)

        If (lcResult) = Windows.Forms.DialogResult.Yes Then

            ' The checks are repeated here because the Leave validators run only when focus
            ' actually leaves a field, so an untouched field could reach Save unchecked.
            If Code_NoJunk(ctxtSubProductcode.Text.Trim) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Sub-Product Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductcode.Focus()
                Exit Sub
            End If

            ' The empty test guards Substring(0, 1), which would throw on an empty string.
            If Not ctxtSubProductName.Text.Trim = Nothing Then

                If IsNumeric(ctxtSubProductName.Text.Trim.Substring(0, 1)) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Sub-Product Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSubProductName.Focus()
                    Exit Sub
                End If
            End If

            If Code_NoJunk(ctxtSubProductName.Text.Trim) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Sub-Product Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductName.Focus()
                Exit Sub
            End If

            If Not leProductCode.Text.Trim = Nothing Then

                ' For the product code, only the first character is passed to Code_NoJunk. The
                ' same check is made in leProductCode_Leave.
                If Code_NoJunk(leProductCode.Text.Trim.Substring(0, 1)) = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Product Code Cannot Contain Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    leProductCode.Focus()
                    Exit Sub
                End If
            End If

            WaitForm.Instance("Saving...", Me) = True
            alParam = New ArrayList

            With alParam
                .Add("oresult¥O¥C¥")
                .Add("icuact¥I¥C¥" & mCucat)
                .Add("icsubproductcode¥I¥C¥" & ctxtSubProductcode.Text.Trim)
                .Add("icsubproductname¥I¥C¥" & ctxtSubProductName.Text.Trim)
                .Add("icproductcode¥I¥C¥" & leProductCode.Text.Trim)
                ' Dates are sent as two-digit day, abbreviated month name and four-digit year
                ' joined by dashes. The month name follows the current culture. A blank editor
                ' sends an empty value.
                If dtxtStartDate.Text = "" Or IsDBNull(dtxtStartDate.Text) Then
                    .Add("idstartdate¥I¥C¥")
                Else
                    .Add("idstartdate¥I¥C¥" & dtxtStartDate.DateTime.ToString("dd-MMM-yyyy"))
                End If
                If dtxtEndDate.Text = "" Or IsDBNull(dtxtEndDate.Text) Then
                    .Add("idenddate¥I¥C¥")
                Else
                    .Add("idenddate¥I¥C¥" & dtxtEndDate.DateTime.ToString("dd-MMM-yyyy"))
                End If

                .Add("icapprovedby¥I¥C¥" & ctxtApprovedBy.Text.Trim)
                .Add("icremarks¥I¥C¥" & ctxtRemarks.Text.Trim)
            End With
            lcResultStr = LD_ExecProcedure("ZENSATRO.SP_SUBPRODUCT", alParam, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            loResultArray = Split(lcResultStr, "~")
            ' On failure the message is shown and the form stays in edit mode, so the user can
            ' correct the record and save again.
            If (Not lcResultStr.Substring(0, 2) = "99") Then
                DevExpress.XtraEditors.XtraMessageBox.Show(loResultArray(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' On success the procedure's own message, minus its two-character prefix, is shown.
            DevExpress.XtraEditors.XtraMessageBox.Show(lcResultStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            ' The saved record is shown again from the editors' code after the reload, so a newly
            ' inserted code appears with its stored values.
            DisplayRecords(ctxtSubProductcode.Text)

            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            ' The mode is set back to "R" so that the grid and navigator handlers respond again
            ' and the Leave validators stop firing.
            mCucat = "R"
        ElseIf (lcResult) = Windows.Forms.DialogResult.No Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ctxtSubProductcode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf (lcResult) = Windows.Forms.DialogResult.Cancel Then
            ' "X" marks a cancelled save. Because it is neither "I" nor "U", the validators and
            ' the grid guards treat the form as browsing again.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            'Enable Disable Menu
            For Each item In brMainMenu.Items
                If item.name = "Save" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                ' The data-source index of the grid's focused row is used to redisplay the record
                ' the user was on. A negative index means no focused row, and then the form falls
                ' back to the first row.
                mIndex = grVwSubProduct.GetFocusedDataSourceRowIndex
                If (Not mIndex < 0) Then
                    DNFillDisplay.Position = grVwSubProduct.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(mIndex).Item(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If

                FillGrid()

            End If
            DNFillDisplay.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Opens the shared search dialog on the same join, searchable by code or name, and shows the
    ''' chosen record. The first ¥-separated part of the dialog's return string is taken as the
    ''' sub-product code.
    ''' </summary>
    Private Sub FrmSubProductMaster_frmFind() Handles Me.frmFind
        Dim loResultArray() As String, brForm As New frmCommonSearch, LcSrcQuery As String
        Dim iRowHandle As Integer
        With brForm
            .pcSearchFormCap = "Find : Sub-Product Master Details "
            LcSrcQuery = ""
            LcSrcQuery += " Select tblSubProduct.cSubProductcode as ""Sub-Code"",tblSubProduct.cSubproductname as ""Sub-Product Name"", "
            LcSrcQuery += " tblSubProduct.cProductcode as ""Product Code"",tblProduct.cProductname as ""Product Name"", "
            LcSrcQuery += " To_date(to_char(tblSubProduct.dStartdate, 'dd/mm/yyyy'),'dd/mm/yyyy') as ""Start Date"", "
            LcSrcQuery += " To_date(to_char(tblSubProduct.dEnddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as ""End Date"",tblSubProduct.cApprovedby as ""Approved By"","
            LcSrcQuery += " tblSubProduct.cRemarks as ""Remarks"" from tblSubProduct tblSubProduct, tblProduct tblProduct Where tblSubProduct.cProductcode = tblProduct.cProductcode "
            pHelpon = ""
            'Call the find query
            .pcColWidth = "100,200,100,200,100,100,200,300"
            .Height = 348

            .SearchSQL = LcSrcQuery

            .OrderBy = "Order by tblSubProduct.cSubProductcode"
            ' Each searchable field is a caption and a column joined by "§", with the fields
            ' separated by "¥".
            .SearchFiledsList = "Sub-Product Code§tblSubProduct.cSubProductcode¥Sub-Product Name§tblSubProduct.cSubproductname"

            .ShowDialog((DirectCast(Me, System.Windows.Forms.IWin32Window)))
        End With
        loResultArray = Split(brForm.pcSearchRetString, "¥")
        DisplayRecords(loResultArray(0))
        ' When the dialog reports position 0, the grid row is found by matching the code in the
        ' CSUBPRODUCTCODE column. Integer.MinValue is the not-found result, and in that case focus
        ' is left unchanged.
        If brForm.pnNetPosition = 0 Then
            iRowHandle = GetRowHandleByColumnValue(grVwSubProduct, "CSUBPRODUCTCODE", loResultArray(0))
            If (Not iRowHandle = Integer.MinValue) Then grVwSubProduct.FocusedRowHandle = iRowHandle
        Else
            DNFillDisplay.Position = brForm.pnNetPosition
            grVwSubProduct.FocusedRowHandle = brForm.pnNetPosition
        End If

    End Sub
#End Region
#Region "Event Handler"
    ''' <summary>
    ''' Runs only while inserting or updating. It refuses to let the start date be left blank and
    ''' puts focus back on it.
    ''' </summary>
    Private Sub dtxtStartDate_Leave(sender As Object, e As System.EventArgs) Handles dtxtStartDate.Leave

        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If dtxtStartDate.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Start Date cannot be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                dtxtStartDate.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks that the end date is present and not before the start date. For example, a start on
    ''' the 10th and an end on the 9th of the same month fails the check. Equal dates pass.
    ''' </summary>
    Private Sub dtxtEndDate_Leave(sender As Object, e As System.EventArgs) Handles dtxtEndDate.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If dtxtEndDate.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("End Date cannot be Left Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                dtxtEndDate.Focus()
            ElseIf dtxtStartDate.Text.Trim <> "" AndAlso CDate(dtxtEndDate.Text) < CDate(dtxtStartDate.Text) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("End Date cannot be less than Start date", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                dtxtEndDate.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only in Add mode, because in update mode the code is locked. A code is accepted when it
    ''' is non-blank, passes Code_NoJunk and is not already in tblSubProduct.
    ''' </summary>
    Private Sub ctxtSubProductcode_Leave(sender As Object, e As System.EventArgs) Handles ctxtSubProductcode.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Then
            If ctxtSubProductcode.Text.ToString.Trim = "" Then 
                DevExpress.XtraEditors.XtraMessageBox.Show("Sub-Product Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductcode.Focus()
            ElseIf Code_NoJunk(ctxtSubProductcode.Text.Trim) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Sub-Product Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductcode.Focus()
            Else
                ' SubProductCodeExist returns False when the code is already taken. It has already
                ' shown the message, so only focus is returned here.
                If Not SubProductCodeExist(ctxtSubProductcode.Text) Then
                    ctxtSubProductcode.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when no tblSubProduct row has this code after trimming both sides, and False,
    ''' with a message and focus on the code box, when one does. Despite its name, True means the
    ''' code is free.
    ''' </summary>
    Function SubProductCodeExist(ByVal cSubProductCode As String) As Boolean
        Dim lcErrStr As String = ""
        Dim lcQuery = ""
        Dim loDt As DataTable
        lcQuery = lcQuery & " Select tblSubProduct.cSubProductcode as CSUBPRODUCTCODE " _
                                & " from tblSubProduct tblSubProduct "

        ' Quotes are doubled for the same reason as in DisplayRecords.
        lcQuery = lcQuery & " Where Trim(tblSubProduct.cSubProductcode) = '" & cSubProductCode.Trim.Replace("'", "''") & "' "

        loDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
        If loDt.Rows.Count > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtSubProductcode.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' In insert and update modes the name must be non-blank, must not start with a digit and must
    ''' pass Code_NoJunk. The blank test comes first so that Substring(0, 1) never runs on an empty
    ''' string.
    ''' </summary>
    Private Sub ctxtSubProductName_Leave(sender As Object, e As System.EventArgs) Handles ctxtSubProductName.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If ctxtSubProductName.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Sub-Product Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductName.Focus()
            ElseIf IsNumeric(ctxtSubProductName.Text.Trim.Substring(0, 1)) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Sub-Productr Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductName.Focus()
            ElseIf Code_NoJunk(ctxtSubProductName.Text.Trim) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Sub-Product Name Canot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSubProductName.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the name of the product selected in the lookup into the read-only name box. This runs
    ''' on every loss of focus, whatever the mode.
    ''' </summary>
    Private Sub leProductCode_LostFocus(sender As Object, e As System.EventArgs) Handles leProductCode.LostFocus
        ctxtProductName.Text = leProductCode.GetColumnValue("CPRODUCTNAME")
        ctxtProductName.Enabled = False
    End Sub
    ''' <summary>
    ''' In insert and update modes, the product code must be non-blank and its first character must
    ''' pass Code_NoJunk.
    ''' </summary>
    Private Sub leProductCode_Leave(sender As Object, e As System.EventArgs) Handles leProductCode.Leave
        If IsExiting Then Exit Sub
        If mCucat = "I" Or mCucat = "U" Then
            If leProductCode.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Product Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leProductCode.Focus()
            ElseIf Code_NoJunk(leProductCode.Text.Trim.Substring(0, 1)) = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Product Code Cannot Contain Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leProductCode.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the product lookup with code and name. leProductCode_LostFocus reads the CPRODUCTNAME
    ''' column from it.
    ''' </summary>
    Private Sub FillComboBox()

        Dim lcError As String
        Dim lcQuery As String = ""
        lcQuery += " Select tblProduct.cProductCode as CPRODUCTCODE, tblProduct.cProductName as CPRODUCTNAME "
        lcQuery += " from tblProduct tblProduct "

        lcError = LD_FillLookUpCombo(leProductCode, lcQuery, gcUserId, gcUserPass, gcDataString(0), Nothing)

    End Sub
#End Region

    ''' <summary>
    ''' Binds the grid to the same DefaultView as the navigator, so both show the rows of
    ''' moDataTable in the same order. The grid is made read-only and given the shared grid
    ''' features. An empty table leaves the grid binding untouched.
    ''' </summary>
    Private Sub FillGrid()
        If Not moDataTable Is Nothing Then
            If moDataTable.Rows.Count > 0 Then
                grConSubProduct.DataSource = moDataTable.DefaultView
                grVwSubProduct.OptionsBehavior.Editable = False
                SetGridFeatures(grVwSubProduct)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Outside insert and update, a click shows the record at the grid's focused data-source row
    ''' and moves the navigator to match.
    ''' </summary>
    Private Sub grConSubProduct_Click(sender As Object, e As System.EventArgs) Handles grConSubProduct.Click
        Dim lcBookMark As Integer

        If (mCucat = "I" Or mCucat = "U") Then
            Exit Sub
        End If

        lcBookMark = grVwSubProduct.GetFocusedDataSourceRowIndex
        If (Not lcBookMark < 0) Then
            DNFillDisplay.Position = grVwSubProduct.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows(lcBookMark).Item(0).ToString)
        End If

    End Sub

    ''' <summary>
    ''' Works out the target position from the button type and shows that row. Position is clamped
    ''' to the loaded rows: with 5 rows, Last gives 4, and Next from 4 gives 5, which fails the
    ''' range check, so nothing changes.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lcPosition As Integer
            Dim lcButtonName As String

            lcPosition = DNFillDisplay.Position
            lcButtonName = e.Button.ButtonType.ToString

            If lcButtonName = "First" Then
                lcPosition = 0
            ElseIf lcButtonName = "Last" Then
                lcPosition = moDataTable.Rows.Count - 1
            ElseIf lcButtonName = "Next" Then
                lcPosition = lcPosition + 1
            ElseIf lcButtonName = "Prev" Then
                lcPosition = lcPosition - 1
            End If

            ' The navigation action is registered with the audit log after this check whether or
            ' not the position was in range.
            If lcPosition >= 0 And lcPosition < moDataTable.Rows.Count Then
                DisplayRecords(moDataTable.Rows(lcPosition).Item(0).ToString)
                grVwSubProduct.FocusedRowHandle = lcPosition
            End If
            'Register a Action - Successful Navigate Operation
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, WindowsApplication1.frmMenu.mnusubproduct)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the navigator and editors in step with the grid's focused row when not editing.
    ''' FocusedRowHandle assignments elsewhere in the form also land here.
    ''' </summary>
    Private Sub grVwSubProduct_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwSubProduct.FocusedRowChanged
        Dim lcBookMark As Integer

        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If

        lcBookMark = grVwSubProduct.GetFocusedDataSourceRowIndex
        If (Not lcBookMark < 0) Then
            DNFillDisplay.Position = lcBookMark
            DisplayRecords(moDataTable.Rows(lcBookMark).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Exports tblSubProduct without the product join, so product names are absent and dates keep
    ''' any time part. The table is disposed in Finally whether or not ShowDocument succeeds.
    ''' </summary>
    Private Sub FrmSubProductMaster_frmExcel() Handles Me.frmExcel
        Dim lcQuery As String
        Dim dtgrid As DataTable = Nothing

        lcQuery = "select csubproductcode as ""SubProductCode"", " & _
                    "       csubproductname as ""SubProductName"", " & _
                    "       cproductcode    as ""ProductCode"", " & _
                    "       dstartdate      as ""StartDate"", " & _
                    "       denddate        as ""EndDate"", " & _
                    "       capprovedby     as ""ApprovedBy"", " & _
                    "       cremarks        as ""Remarks"" " & _
                    "  from tblsubproduct " & _
                    " order by tblsubproduct.csubproductcode "

        Try
            dtgrid = GetDataTable(lcQuery)
            FrmSpreadSheet.ShowDocument(dtgrid, Me, True, Nothing, "Sub-Product Master", False, True, False)
        Finally
            If dtgrid IsNot Nothing Then dtgrid.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' When maximised, the listed controls on the main menu form are sent behind this form.
    ''' </summary>
    Private Sub FrmSubProductMaster_SizeChanged(sender As Object, e As System.EventArgs) Handles MyBase.SizeChanged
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

    ''' <summary>
    ''' Outside insert and update, P and N press the navigator's Prev and Next buttons, which go
    ''' through DNFillDisplay_ButtonClick with its range check. While editing, F1 opens a help topic
    ''' from the help file in the application's startup folder.
    ''' </summary>
    Private Sub FrmSubProductMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Handling the key down events for the ctrl+p and ctrl+n keys used in data navigator.
        If (mCucat <> "I") And (mCucat <> "U") Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        Else
            If e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2981")
            End If
        End If
    End Sub

    ''' <summary>
    ''' F1 opens a help topic chosen by the sender's control name. The name is read late-bound, so
    ''' this relies on Option Strict being off.
    ''' </summary>
    Private Sub ctxtSubProductcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtSubProductcode.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ctxtSubProductcode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2331")
                    Case "ctxtSubProductName"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2332")
                    Case "leProductCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2333")
                    Case "ctxtProductName"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2334")
                    Case "dtxtStartDate"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2335")
                    Case "dtxtEndDate"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2336")
                    Case "ctxtApprovedBy"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2337")
                    Case "ctxtRemarks"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2338")
                End Select
            End If
        Catch Ex As Exception
            CatchOperations(Ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Tells the menu framework which main-menu item this form belongs to.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Menu = frmMenu.mnusubproduct
        End Get
    End Property
    ' Joined from FrmSubProductMaster.vb, the other version: the designer's component container.
    Private components As System.ComponentModel.IContainer
End Class
