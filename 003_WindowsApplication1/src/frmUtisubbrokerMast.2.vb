Option Compare Text

Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmUtisubbrokerMast
    Implements IMenuDetails

#Region "Variable Declaration"

#Region "Instantaneous Todolist Feature"

    ''---------Instantaneous Todolist feature addition Begin#1---------------
    '' Control events and Constructor to be existed in All the forms
    Private moLDToolBar As New LDToolBar

''---------Instantaneous Todolist feature addition End#1---------------
#End Region

    ''' <summary>
    ''' Full list of codes and names ordered by code, with the code in column 0. The navigator and
    ''' grid both bind its DefaultView, so a row index means the same record in either;
    ''' FillDNFillDisplay replaces the table on every reload.
    ''' </summary>
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Private mCucat As String
    ''' <summary>
    ''' The private events below are raised by BarManager_ItemClick (and frmRefresh also by Escape)
    ''' and handled in this class by the matching frmUtisubbrokerMast_ methods.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmFind()
    Private Event frmExcel()
    Private Event frmExit()
    Private loAddValidation As New ConditionValidationRule
    ''' <summary>
    ''' Set to True only in the Exit handler after the user confirms. Until then FormClosing cancels
    ''' every close, and the Leave validators check it so that closing does not trigger their
    ''' messages.
    ''' </summary>
    Private IsExiting As Boolean
#End Region

    ''' <summary>
    ''' The wait form is shown before the designer builds the controls and is hidden again at the
    ''' end of a successful Load.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Any close that does not come from the Exit action is cancelled, so the form stays open until
    ''' frmExit has run.
    ''' </summary>
    Private Sub frmUtisubbrokerMast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ''Description : The below code is executed When Form closing
        If IsExiting Then
            'Leave the code already in to exit the form
        Else
            'This cancels the close event
            e.Cancel = True
        End If
    End Sub

    Private Sub frmUtisubbrokerMast_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ''Description: The code is used to Move the focus to RefreshAction
        If e.KeyChar = Chr(Keys.Escape) Then
            ' Escape goes through the same refresh handler as the toolbar, which asks for
            ' confirmation before clearing.
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmUtisubbrokerMast_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '''' Description : Do All the Control events and all the Basic form events here
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        ' Pins the form to the top-left corner of its container.
        Me.Top = 0
        Me.Left = 0
        Try

            Dim loMenuList As ArrayList
            loMenuList = New ArrayList
            With loMenuList
                ' Each entry joins a caption (& marks the accelerator key) and a number after the
                ' $ sign; LD_ToolBar receives the whole list together with the bar manager and
                ' bar.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            ' '' Setting the sender referrence to the enable disable toolbar
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loMenuList)

            '' Filling the Document number in the DNfilldispfy navigator and create the Data table
            FillDNFillDisplay()

            '' Checking the DataTable has rows, Display data and fill the grid also
            If moDataTable.Rows.Count > 0 Then
                ' Shows the first record, whose code is in column 0, then binds the grid to the
                ' same table.
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
            End If

            ' Starts in read-only browsing; the controls become editable only through Add or Edit.
            moLdcommFunc.LD_EnableChange(Me, False)

            ' Save stays disabled until Add or Edit starts an entry; every other toolbar item is
            ' enabled.
            For Each loItem In brMainMenu.Items
                If loItem.name = "Save" Then
                    loItem.enabled = False
                Else
                    loItem.enabled = True
                End If
            Next

            WaitForm.Instance("Loading...", Nothing) = False


        Catch loExp As Exception
            ' The exception is passed to CatchOperations through an Object variable and assigned
            ' back afterwards.
            Dim loexpobject As Object
            loexpobject = loExp
            CatchOperations(loexpobject, Me)
            loExp = loexpobject
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reloads moDataTable from the database and rebinds the navigator; the grid is rebound
    ''' separately by FillGrid.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        '''Description: Populate the Navigator values and create data table according to the navigator values
        Dim Lcstr As String
        Dim lcMsgString As String
        Try
            Lcstr = ""
            ''Description: Query Formatting
            Lcstr += " Select tblUtiSubBrokerMast.nSubbrokercode as NSUBBROKERCODE, "
            Lcstr += " tblUtiSubBrokerMast.cSubbrokername  as CSUBBROKERNAME  "
            Lcstr += " from tblUtiSubBrokerMast tblUtiSubBrokerMast "
            Lcstr += " Order by tblUtiSubBrokerMast.nSubbrokercode "
            lcMsgString = String.Empty
            ' LD_DataTable writes a status into lcMsgString. Its first two characters are compared
            ' with 99, and anything else shows the text after those two characters and leaves the
            ' navigator unchanged.
            moDataTable = ModDataCall.LD_DataTable(Lcstr, gcUserId, gcUserPass, gcDataString(0), lcMsgString)
            If lcMsgString.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcMsgString.Substring(2).Trim, "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On an empty result the navigator keeps its old source, but moDataTable is already
            ' the new empty table, so every caller checks Rows.Count before using it.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch loExp As Exception
            Dim loexpobject As Object
            loexpobject = loExp
            CatchOperations(loexpobject, Me)
            loExp = loexpobject
        End Try
    End Sub

    ''' <summary>
    ''' Fills the two text boxes by querying one row by code rather than reading moDataTable, so the
    ''' values shown come fresh from the database.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        ''Description: Display the records according to the DN Filldisplay Values  and Assign the values to the controls
        Dim lcQuery As String
        Dim lcMsgString As String
        Dim loDataTable As DataTable
        Dim lnCode As Long
        Try
            lcQuery = ""
            ' With a String operand this comparison is true for both Nothing and an empty string,
            ' so a blank code returns without touching the text boxes.
            If Lcstr = Nothing Then
                Exit Sub
            End If
            ' Only text that parses as a Long is used. For example " 12 " becomes 12, and the
            ' query is built from lnCode rather than the raw text; input such as "abc" returns
            ' with the controls unchanged.
            If Not Long.TryParse(Lcstr.Trim, lnCode) Then
                Exit Sub
            End If
            ''Description: Query Formatting
            lcQuery = "" + " Select tblUtiSubBrokerMast.nSubbrokercode as nSubbrokercode, " + " tblUtiSubBrokerMast.cSubbrokername  as cSubbrokername  " + " from tblUtiSubBrokerMast tblUtiSubBrokerMast " + " Where tblUtiSubBrokerMast.nSubbrokercode = " + lnCode.ToString
            lcMsgString = String.Empty
            loDataTable = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMsgString)
            ' Unlike FillDNFillDisplay this does not exit on a failed status; it falls through to
            ' the row-count check.
            If lcMsgString.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcMsgString.Substring(2).Trim, "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
            ' If no row has this code, the text boxes keep whatever they held before.
            If loDataTable.Rows.Count = 0 Then
                Exit Sub
            End If
            ntxtSubBrokerCode.Text = Trim(loDataTable(0)("nSubbrokercode").ToString)
            ctxtSubBrokerName.Text = Trim(loDataTable(0)("cSubbrokername").ToString)
        Catch loExp As Exception
            Dim loexpobject As Object
            loexpobject = loExp
            CatchOperations(loexpobject, Me)
            loExp = loexpobject
        End Try
    End Sub

    Private Sub BarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        '''Description : The flow is traced out towards either Add or Edit or Save or Refresh
        Try
            ' Dispatches on the bar item's Name, so these strings must match the item names that
            ' LD_ToolBar gives the toolbar buttons.
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If

        Catch loExp As Exception
            Dim loexpobject As Object
            loexpobject = loExp
            CatchOperations(loexpobject, Me)
            loExp = loexpobject
        End Try
    End Sub

    Private Sub frmUtisubbrokerMast_frmAdd() Handles Me.frmAdd
        ''Description: The flow goes here when Add Event is raised. The cursor moves to the last row displaying void forms
        If Not Checkrole("SUBBROKERADD", " ") Then
            Exit Sub
        End If
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

        ' Refresh and Exit are switched off so an unsaved entry can only leave through Save, where
        ' the Cancel choice restores the toolbar.
        For Each loItem In brMainMenu.Items
            If loItem.name = "Refresh" Or loItem.name = "Exit" Then
                loItem.enabled = False
            End If
        Next

        ' The navigator is disabled so moving between records cannot replace the values being
        ' typed.
        DNFillDisplay.Enabled = False
        ntxtSubBrokerCode.Text = ""
        ntxtSubBrokerCode.Focus()

    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog over the whole table; an empty return string means nothing
    ''' was chosen and nothing changes.
    ''' </summary>
    Private Sub frmUtisubbrokerMast_frmBrowse() Handles Me.frmBrowse
        ''Description : The flow goes here when find event is raised. Displays all the records 
        Dim lcsql As String
        Dim loSearchDet As New FrmCommonBrowse
        lcsql = ""
        ''Description: Query Formatting
        lcsql += " Select tblUtiSubBrokerMast.nSubbrokercode as ""Sub-Brokercode"" ,"
        lcsql += " tblUtiSubBrokerMast.cSubbrokername as ""Sub-BrokerName"" "
        lcsql += " from tblUtiSubBrokerMast tblUtiSubBrokerMast Order by tblUtiSubBrokerMast.nSubbrokercode "

        With loSearchDet
            .pcBrowFormCap = "Browse : Sub Broker Master Details"
            .pcColWidth = "100,200"
            .pcBrowQuery = lcsql
            ' nSubbrokercode is the column whose value the dialog hands back in pcBrowRetString.
            .pcBrowseInputString = "nSubbrokercode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then

            Else
                DisplayRecords(loSearchDet.pcBrowRetString)
                ' The returned position is applied to both navigator and grid. This works because
                ' the browse query and moDataTable are both ordered by code, so the row numbers
                ' line up.
                DNFillDisplay.Position = .pnNetPosition
                grVwUTISubBroker.FocusedRowHandle = .pnNetPosition
            End If
        End With

    End Sub

    ''' <summary>
    ''' Deletes the record shown in the text boxes by calling the stored procedure with action D,
    ''' then reloads and shows the first remaining row.
    ''' </summary>
    Private Sub frmUtisubbrokerMast_frmDelete() Handles Me.frmDelete
        ''Description:  Deletes  the current row from the master table and update the data table and assign the values to the controls 
        Dim lcircode As String
        Dim lcMsgString() As String
        Dim larRetresult As ArrayList
        If Not Checkrole("SUBBROKERDEL", " ") Then
            Exit Sub
        End If
        ' With no records loaded there is nothing to delete, and the user is told so.
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            WaitForm.Instance("Deleting...", Me) = True
            mCucat = "D"
            larRetresult = New ArrayList
            With larRetresult
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" + mCucat)
                .Add("insubbrokercode¥I¥C¥" + ntxtSubBrokerCode.Text)
                .Add("icsubbrokername¥I¥C¥" + ctxtSubBrokerName.Text.Trim)
            End With
            ' The procedure returns one string. Its first two characters are a status, where 99
            ' counts as success, and the text after them, up to the first ~, is the message shown
            ' on failure.
            lcircode = CStr(LD_ExecProcedure("ZENSATRO.SP_UTISUBBROKERMAST", larRetresult, gcUserId, gcUserPass, gcDataString(0), 1))
            WaitForm.Instance("Loading...", Nothing) = False
            lcMsgString = Split(lcircode, "~")
            If lcircode.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcMsgString(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Reloads the list so the deleted code drops out of the navigator source and
            ' moDataTable.
            FillDNFillDisplay()

            ' mCucat was set to D above, so this message always follows a successful delete.
            If mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If

            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            ' If records remain, the first one is shown and the grid rebound; otherwise the grid
            ' is unbound, because FillGrid does nothing with an empty table.
            If Not moDataTable.Rows.Count = 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConUTISubBroker.DataSource = Nothing

            End If

        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Switches the current record into edit mode (U). Only the name stays editable, because the
    ''' code identifies the row sent to the procedure.
    ''' </summary>
    Private Sub frmUtisubbrokerMast_frmEdit() Handles Me.frmEdit
        ''Description: Allows to Edit the current row and move the cursor to the next Subbroker Name
        If Not Checkrole("SUBBROKEREDIT", " ") Then
            Exit Sub
        End If

        ' Edit needs at least one loaded record; otherwise a message is shown and the mode stays
        ' unchanged.
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

            For Each loItem In brMainMenu.Items
                If loItem.name = "Refresh" Or loItem.name = "Exit" Then
                    loItem.enabled = False
                End If
            Next

            ' Disabled after LD_EnableChange(True), which would otherwise make the code editable
            ' along with the other controls.
            ntxtSubBrokerCode.Enabled = False
            DNFillDisplay.Enabled = False

            ctxtSubBrokerName.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, sets IsExiting so FormClosing lets the close through, and enables these
    ''' frmMenu items before closing.
    ''' </summary>
    Private Sub frmUtisubbrokerMast_frmExit() Handles Me.frmExit
        ''Description : Close the Form 
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutisubbrok.Enabled = True
            End With
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub frmUtisubbrokerMast_frmRefresh() Handles Me.frmRefresh
        ''Description : Refresh Event clears all the controls in the form and creates a void form and enables the Datanavigator
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            Me.mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each loItem In brMainMenu.Items
                If loItem.name = "Save" Then
                    loItem.enabled = False
                Else
                    loItem.enabled = True
                End If

            Next

            ' Reloads from the database. With rows, it re-enables the navigator and shows the
            ' first record; with none, it unbinds the grid.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
            Else
                grConUTISubBroker.DataSource = Nothing
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Three-way prompt. Yes validates and sends the insert or update, No returns to editing, and
    ''' Cancel discards the entry and goes back to browsing.
    ''' </summary>
    Private Sub frmUtisubbrokerMast_frmSave() Handles Me.frmSave
        ''Description : The code saves the Newly created row data or the edited data of the current row
        Dim MessageBuilder, lcMsgString() As String
        Dim larRetresult As ArrayList
        Dim lcResult As String
        ' The DialogResult is stored as text and compared with vbYes, vbNo and vbCancel, which
        ' have the same numeric values as the matching DialogResult members.
        MessageBuilder = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
        If MessageBuilder = vbYes Then

            ' When Code_NoJunk returns True for the code text, the save stops and focus goes back
            ' to the code box.
            If Code_NoJunk(ntxtSubBrokerCode.Text) Then

                XtraMessageBox.Show("Code Cannot be Negative", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ntxtSubBrokerCode.Focus()
                Exit Sub
            End If

            ' The first-character test runs only for a non-blank name, so Substring(0, 1) always
            ' has a character to read.
            If ctxtSubBrokerName.Text.Trim <> Nothing Then

                If IsNumeric(ctxtSubBrokerName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ctxtSubBrokerName.Focus()
                    Exit Sub
                End If

            End If
            If Code_NoJunk(ctxtSubBrokerName.Text) Then

                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ctxtSubBrokerName.Focus()
                Exit Sub

            End If
            WaitForm.Instance("Saving...", Me) = True
            larRetresult = New ArrayList
            With larRetresult
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" + mCucat)
                .Add("insubbrokercode¥I¥C¥" + ntxtSubBrokerCode.Text)
                .Add("icsubbrokername¥I¥C¥" + ctxtSubBrokerName.Text.Trim)
            End With
            lcResult = CStr(LD_ExecProcedure("ZENSATRO.SP_UTISUBBROKERMAST", larRetresult, gcUserId, gcUserPass, gcDataString(0), 1))
            WaitForm.Instance("Loading...", Nothing) = False
            lcMsgString = Split(lcResult, "~")
            ' On a failed status the form stays in edit mode with the values kept, so the user can
            ' correct them and save again.
            If lcResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcMsgString(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the procedure's own message, without the two status characters, is shown.
            XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)

            FillDNFillDisplay()
            ' Re-reads the saved row by the code still in the text box, then rebinds the grid so
            ' the new or changed row appears.
            DisplayRecords(ntxtSubBrokerCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            ' Mode X lets grid and navigator movement display records again.
            mCucat = "X"
        ElseIf MessageBuilder = vbNo Then
            ' No keeps the typed values and re-enables the editable controls; mCucat is left as it
            ' was.
            moLdcommFunc.LD_EnableChange(Me, True)
            ' IIf reads mCucat, which keeps its I or U value so the entry can continue. The code
            ' field is editable again only for an insert.
            ntxtSubBrokerCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf MessageBuilder = vbCancel Then
            ' Cancel drops the entry, clears the controls and restores the browsing toolbar with
            ' Save disabled.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each loItem In brMainMenu.Items
                If loItem.name = "Save" Then
                    loItem.enabled = False
                Else
                    loItem.enabled = True
                End If
            Next

            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' Reads the grid's focused data row before the grid is rebound. For example, if
                ' row 3 was focused, row 3 is shown again; a negative index (no focused data row)
                ' falls back to row 0.
                Dim lnPosition As Integer = grVwUTISubBroker.GetFocusedDataSourceRowIndex

                If lnPosition >= 0 Then
                    DNFillDisplay.Position = grVwUTISubBroker.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(lnPosition)(0).ToString)

                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0)(0).ToString)

                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog and shows the record whose code it returns, then moves the
    ''' grid focus to that record.
    ''' </summary>
    Private Sub frmUtisubbrokerMast_frmFind() Handles Me.frmFind
        ''Description: Allows to search the data through help option
        Dim lcSearchString() As String
        Dim llcode As Integer
        Dim newfrmcommonsearch = New frmCommonSearch
        llcode = 0
        With newfrmcommonsearch
            .pcSearchFormCap = "Find : UTI-Sub Broker Master Details "
            ''Description: Query Formatting
            Dim lcSearchSql As String = ""

            lcSearchSql += " Select tblUtiSubBrokerMast.nSubbrokercode as ""SubBroker Code"",tblUtiSubBrokerMast.cSubbrokername as ""SubBroker Name"" "
            lcSearchSql += " From tblUtiSubBrokerMast tblUtiSubBrokerMast "
            pHelpon = ""

            With newfrmcommonsearch
                .pcSearchFormCap = "Find : UTI-Sub Broker Master Details"
                .pcColWidth = "100,200"
                .Height = 348
                .SearchSQL = lcSearchSql
                .OrderBy = "Order by tblUtiSubBrokerMast.nSubbrokercode"
                ' Pairs a caption and a column with the § sign, and separates the pairs with the ¥
                ' sign.
                .SearchFiledsList = "Sub-Broker Code§tblUtiSubBrokerMast.nSubbrokercode¥Sub-Broker Name§tblUtiSubBrokerMast.cSubbrokername"

                .ShowDialog(Me)

            End With
            ' The return string is split on ¥ and its first field is the code. If nothing is
            ' returned, Split yields one empty field, DisplayRecords returns early and Val gives
            ' 0.
            lcSearchString = Split(.pcSearchRetString, "¥")
            DisplayRecords(lcSearchString(0))
            llcode = Val(lcSearchString(0).ToString)
            ' A position of 0 makes the handler look the row up by code value in the grid, where
            ' Integer.MinValue is treated as not found. Any other position is applied directly to
            ' the navigator and the grid.
            If .pnNetPosition = 0 Then

                Dim lnRowHandle As Integer = GetRowHandleByColumnValue(grVwUTISubBroker, "NSUBBROKERCODE", llcode)
                If Not lnRowHandle = Integer.MinValue Then
                    grVwUTISubBroker.FocusedRowHandle = lnRowHandle
                End If
            Else
                DNFillDisplay.Position = .pnNetPosition
                grVwUTISubBroker.FocusedRowHandle = .pnNetPosition

            End If
        End With

    End Sub

    ''' <summary>
    ''' Works out the target row itself from the navigator position and the button type, then shows
    ''' that record and focuses the same grid row.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        ''Description: Buttonclick event for DataNavigator and displays the current record details
        Dim lnPosition As Integer, lcMoveType As String
        Try
            ' Example: with 5 rows and the position at 4, Next gives 5, which fails the range
            ' check below, so nothing is redisplayed.
            lnPosition = DNFillDisplay.Position
            lcMoveType = e.Button.ButtonType.ToString()
            If lcMoveType = "First" Then
                lnPosition = 0
            ElseIf lcMoveType = "Last" Then
                lnPosition = moDataTable.Rows.Count - 1
            ElseIf lcMoveType = "Next" Then
                lnPosition += 1
            ElseIf lcMoveType = "Prev" Then
                lnPosition -= 1
            End If

            ' Keeps the index within 0 to Rows.Count - 1 before indexing moDataTable; Prev at row
            ' 0 gives -1 and is ignored.
            If lnPosition >= 0 And lnPosition < moDataTable.Rows.Count Then
                DisplayRecords(moDataTable.Rows(lnPosition)(0).ToString)
                grVwUTISubBroker.FocusedRowHandle = lnPosition
            End If
            ' A navigate action is recorded for every button click, including clicks that move
            ' nowhere.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuutisubbrok)
        Catch loExp As Exception
            Dim loexpobject As Object
            loexpobject = loExp
            CatchOperations(loexpobject, Me)
            loExp = loexpobject
            Exit Sub
        End Try
    End Sub

    Private Sub ntxtSubBrokerCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ntxtSubBrokerCode.KeyDown
        ''Description: Shows the help information table of the Textbox 
        Try
            ' F1 opens the application's compiled help file at a topic chosen by the control's
            ' name.
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ntxtSubBrokerCode"
                        Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2381")
                    Case "ctxtSubBrokerName"
                        Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2382")
                End Select
            End If
        Catch loExp As Exception
            Dim loexpobject As Object
            loexpobject = loExp
            CatchOperations(loexpobject, Me)
            loExp = loexpobject
        End Try
    End Sub

    ''' <summary>
    ''' Only in add mode: checks that the code is not blank, then Code_NoJunk, then that the code is
    ''' not already used. Any failure shows its message and puts focus back in the code box.
    ''' </summary>
    Private Sub ntxtSubBrokerCode_Leave(sender As Object, e As EventArgs) Handles ntxtSubBrokerCode.Leave
        '''Description: Checks whether the Junk character is entered in the SubBroker Code Text Box
        If IsExiting Then
            'Leave the code already in to exit the form
        Else
            If (mCucat = "I") Then
                If ntxtSubBrokerCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ntxtSubBrokerCode.Focus()
                    Exit Sub
                End If
                If Code_NoJunk(ntxtSubBrokerCode.Text) Then
                    XtraMessageBox.Show("Code Cannot be Negative", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    ntxtSubBrokerCode.Focus()
                    Exit Sub
                End If

                ' SubBrokerCodeExist returns False when the code is already in the table, after
                ' showing its own message.
                If SubBrokerCodeExist(CInt(ntxtSubBrokerCode.Text)) = False Then
                    ntxtSubBrokerCode.Focus()
                    Exit Sub
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' In add or edit mode the name must not be blank, must not start with a digit, and must pass
    ''' Code_NoJunk; each failure refocuses the name box.
    ''' </summary>
    Private Sub ctxtSubbrokername_Leave(sender As Object, e As EventArgs) Handles ctxtSubBrokerName.Leave
        ''Description:  Checks whether the Junk character is entered in the SubBroker Name Text box
        If IsExiting Then
            'Leave the code already in to exit the form
            Exit Sub
        End If
        If (mCucat = "I" Or mCucat = "U") Then
            If ctxtSubBrokerName.Text.Trim = "" Then
                XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ctxtSubBrokerName.Focus()
                Exit Sub
            End If
            ' This is reached only after the blank check above, so the trimmed name has a first
            ' character.
            If IsNumeric(ctxtSubBrokerName.Text.Trim.Substring(0, 1)) Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ctxtSubBrokerName.Focus()
                Exit Sub
            End If

            If Code_NoJunk(ctxtSubBrokerName.Text) Then
                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                ctxtSubBrokerName.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when no row has this code, meaning it can be used. When a row exists it shows a
    ''' message, focuses the code box and returns False. The status in lcMsgString is not checked,
    ''' only the row count.
    ''' </summary>
    Public Function SubBrokerCodeExist(nSubBrokerCode As Integer) As Boolean
        Dim lcMsgString As String
        Dim lcQuery As String
        Dim loDataTable As DataTable
        ''Description: Query Formatting
        lcQuery = " Select tblUtiSubBrokerMast.nSubbrokercode as nSubbrokercode "
        lcQuery += " from tblUtiSubBrokerMast tblUtiSubBrokerMast "
        lcQuery += " Where tblUtiSubBrokerMast.nSubbrokercode = " + CStr(nSubBrokerCode)

        lcMsgString = String.Empty
        loDataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcMsgString)
        If loDataTable.Rows.Count > 0 Then
            XtraMessageBox.Show("Master  Code Already Exist", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ntxtSubBrokerCode.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Binds the grid to the same DefaultView as the navigator so their row indices match, and
    ''' makes it read-only. An empty or missing table leaves the grid's binding as it was.
    ''' </summary>
    Private Sub FillGrid()
        grVwUTISubBroker.ColumnPanelRowHeight = 30
        If Not moDataTable Is Nothing Then

            If moDataTable.Rows.Count > 0 Then

                grConUTISubBroker.DataSource = moDataTable.DefaultView
                grVwUTISubBroker.OptionsBehavior.Editable = False
                SetGridFeatures(grVwUTISubBroker)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A click shows the clicked row's record and moves the navigator there, except during add or
    ''' edit.
    ''' </summary>
    Private Sub grConUTICityMaster_Click(sender As Object, e As EventArgs) Handles grConUTISubBroker.Click
        If mCucat = "I" Or mCucat = "U" Then
        Else
            Dim lnRowPos As Integer

            lnRowPos = grVwUTISubBroker.GetFocusedDataSourceRowIndex
            If lnRowPos >= 0 Then
                ''Description : Display the  BrokerName Text Box by using the Navigator according to its position(rows) in the grid
                DNFillDisplay.Position = grVwUTISubBroker.GetFocusedDataSourceRowIndex
                DisplayRecords(moDataTable.Rows(lnRowPos)(0).ToString)
            End If
        End If

    End Sub

    Private Sub grVwUTISubBroker_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwUTISubBroker.FocusedRowChanged

        If mCucat = "I" Or mCucat = "U" Then
        Else
            Dim lnCurRowHandle As Integer

            lnCurRowHandle = grVwUTISubBroker.GetFocusedDataSourceRowIndex
            If lnCurRowHandle >= 0 Then
                ''Description : Display the Navigator according to the positions(rows) of the grid
                DNFillDisplay.Position = lnCurRowHandle
                ' GetFocusedDataSourceRowIndex gives the index in the bound table, which is
                ' moDataTable itself, so it can index Rows directly.
                DisplayRecords(moDataTable.Rows(lnCurRowHandle)(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports a fresh query of all codes and names, not the grid's contents, to the spreadsheet
    ''' form; nothing opens when the query returns no rows.
    ''' </summary>
    Private Sub frmUtisubbrokerMast_frmExcel() Handles Me.frmExcel
        ''''Description:Call the Excel button click to the exports all the details of the grid to the Excel
        Try
            Dim lcStr As String = ""
            Dim lcMessage As String = ""
            lcStr = ""
            lcStr += " Select tblUtiSubBrokerMast.nSubbrokercode as ""Sub-Brokercode"" ,"
            lcStr += " tblUtiSubBrokerMast.cSubbrokername as ""Sub-BrokerName"" "
            lcStr += " from tblUtiSubBrokerMast tblUtiSubBrokerMast Order by tblUtiSubBrokerMast.nSubbrokercode "
            Dim loTable As DataTable = GetDataTable(lcStr)
            If Not loTable Is Nothing Then
                If loTable.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(loTable, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            Dim loex As Object = ex
            CatchOperations(loex, Me)
            ex = loex
        End Try
    End Sub

    Private Sub frmUtisubbrokerMast_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        ' When maximized, frmMenu's logo and motto controls are sent behind other controls.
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

    Private Sub frmUtisubbrokerMast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ''Description:  Moves the DataNavigator position to next Prev or First or Last by using Character
        ''             inputs P or F or L or N
        If Not mCucat = "I" And Not mCucat = "U" Then
            If e.KeyCode = Keys.P Then

                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then

                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then

                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2992")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keyboard movement in the grid updates the navigator and text boxes in the same way as a
    ''' click, except during add or edit.
    ''' </summary>
    Private Sub grConUTISubBroker_KeyDown(sender As Object, e As KeyEventArgs) Handles grConUTISubBroker.KeyDown
        If mCucat = "I" Or mCucat = "U" Then
        Else
            Dim lnCurRowPos As Integer

            lnCurRowPos = grVwUTISubBroker.GetFocusedDataSourceRowIndex
            If lnCurRowPos >= 0 Then
                ''Description : Display the Navigator according to the positions(rows) of the grid
                DNFillDisplay.Position = grVwUTISubBroker.GetFocusedDataSourceRowIndex
                DisplayRecords(moDataTable.Rows(lnCurRowPos)(0).ToString)
            End If
        End If
    End Sub

#Region "UTISUBBROKER"

#Region "Implements IMenuDetails"
    ''' <summary>
    ''' Gives IMenuDetails the frmMenu item for this form, the same item passed to the navigation
    ''' audit.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuutisubbrok
        End Get
    End Property

#End Region
#End Region

End Class
