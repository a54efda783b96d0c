' Maintains the country list: each row is a numeric code and a name. Load reads every row into
' moDataTable, which backs both the navigator and the grid, and the two editors show one record
' that DisplayRecords reads again by its code. Toolbar clicks and the Escape key raise private
' events that are handled within this class. The mode in mCucat decides whether grid, navigator
' and key handlers may replace the editors. Save and Delete send four parameters to a stored
' procedure and then reload the list. Option Compare Text makes every string comparison here,
' including the mode letters and item names, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

''' <summary>
''' Country master screen. The editors show one record, the navigator steps through the list and the
''' grid shows all rows. Every write goes through ZENSATRO.SP_UTICOUNTRYMAST.
''' </summary>
Public Class frmUtiCountryMast
    Implements IMenuDetails
    ''' <summary>
    ''' Builds the toolbar items from the caption list in Load and switches groups of them on or off
    ''' as the mode changes.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds the full list, ordered by code. Its row index is the position that the navigator, the
    ''' grid and the handlers below exchange. Each call to FillDNFillDisplay replaces it.
    ''' </summary>
    Dim moDataTable As New DataTable

    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode flag: "I" insert, "U" update, "D" delete, "R" refresh, "X" after the save prompt is
    ''' cancelled. The grid, navigator and key handlers test for "I" and "U" so they do not overwrite
    ''' values being edited.
    ''' </summary>
    Dim mCucat As String

    ''' <summary>
    ''' One delegate and one event for each toolbar action. BarManager_ItemClick raises them, and
    ''' the handlers further down subscribe to them with Handles Me.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmExcelEventHandler()

    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler
    ''' <summary>
    ''' Set only by frmExit after the user confirms. FormClosing cancels every close while this is
    ''' False. The Leave validators skip their checks once it is set, so closing the form does not
    ''' trigger their prompts.
    ''' </summary>
    Private IsExiting As Boolean
    Private Property GridControl

    ''' <summary>
    ''' Shows the wait form before the controls are built. Load hides it again once the first
    ''' display is ready.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Cancelling here means the form can only close through the Exit action, which sets IsExiting
    ''' first.
    ''' </summary>
    Private Sub frmUtiCountryMast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Escape goes through the same refresh path as the toolbar, so it still asks for confirmation
    ''' before clearing anything.
    ''' </summary>
    Private Sub frmUtiCountryMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            RaiseEvent frmRefresh()
        End If
    End Sub
    ''' <summary>
    ''' The order matters here: the toolbar is built first, then the list is loaded, then the first
    ''' record and the grid are shown, and only then are the editors locked and Save disabled.
    ''' </summary>
    Private Sub frmUtiCountryMast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim laCust As New ArrayList
            With laCust
                ' Each entry is a caption with & before its access key, followed by $ and a
                ' number, and is passed to LD_ToolBar as written.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, laCust)
            FillDNFillDisplay()

            ' With an empty table the editors stay blank and the grid is left unbound.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            ' The editors stay read-only until Add or Edit unlocks them.
            moLdcommFunc.LD_EnableChange(Me, False)
            ' This is browse state. Save is off and every other item is on, including Refresh and
            ' Exit, which Add and Edit switch off.
            For Each loControl In brMainMenu.Items
                If loControl.name = "Save" Then
                    loControl.enabled = False
                Else
                    loControl.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads every code and name, ordered by code, into moDataTable and binds the navigator to
    ''' its DefaultView. The grid is bound separately by FillGrid, so callers that need the grid
    ''' current call FillGrid afterwards.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim LcResult As String = ""
        Dim Lcstr As String = ""
        Try
            Lcstr = ""
            Lcstr = Lcstr & " Select tblUtiCountryMast.nCountryCode As NCOUNTRYCODE, "
            Lcstr = Lcstr & " tblUtiCountryMast.cCountryname As CCOUNTRYNAME "
            Lcstr = Lcstr & " From tblUtiCountryMast tblUtiCountryMast "
            Lcstr = Lcstr & " Order by tblUtiCountryMast.nCountryCode "
            moDataTable = LD_DataTable(Lcstr, gcUserId, gcUserPass, gcDataString(0), LcResult)
            ' Any result that does not begin with 99 is treated as a failure. The message shown is
            ' the result text from its fourth character on; for example, "01 Login failed" shows
            ' "Login failed".
            If LcResult.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(LcResult.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Queries the one row whose code matches and copies its code and name into the editors. It
    ''' returns at once when it is given no code.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim LcResult As String
        Dim Lcstr1 As String
        Dim loDatatable As DataTable
        Try
            Lcstr1 = ""
            If Lcstr = Nothing Then
                Exit Sub
            End If
            LcResult = ""
            Lcstr1 = ""
            Lcstr1 = Lcstr1 & " Select tblUtiCountryMast.nCountryCode As nCountryCode,tblUtiCountryMast.cCountryname As cCountryname "
            ' The code is trimmed and compared as a quoted literal, with any single quotes
            ' doubled.
            Lcstr1 = Lcstr1 & " From tblUtiCountryMast tblUtiCountryMast Where tblUtiCountryMast.nCountryCode =  '" & Lcstr.Trim.Replace("'", "''") & "' "
            loDatatable = LD_DataTable(Lcstr1, gcUserId, gcUserPass, gcDataString(0), LcResult)
            ' A failure message does not stop the method; the row check below still runs.
            If LcResult.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(LcResult.Substring(3).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            ' When no row matches, the editors keep whatever they showed before.
            If loDatatable.Rows.Count = 0 Then Exit Sub
            ntxtCountryCode.Text = Trim(loDatatable(0)("nCountryCode").ToString)
            ctxtCountryName.Text = Trim(loDatatable(0)("cCountryName").ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on the item name. Exceptions from any of the handlers end up in CatchOperations
    ''' here.
    ''' </summary>
    Private Sub BarManager_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add" : RaiseEvent frmAdd()
                Case "Edit" : RaiseEvent frmEdit()
                Case "Save" : RaiseEvent frmSave()
                Case "Refresh" : RaiseEvent frmRefresh()
                Case "Exit" : RaiseEvent frmExit()
                Case "Delete" : RaiseEvent frmDelete()
                Case "Browse" : RaiseEvent frmBrowse()
                Case "Find" : RaiseEvent frmFind()
                Case "Excel" : RaiseEvent frmExcel()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmUtiCountryMast_frmAdd() Handles Me.frmAdd

        Dim clsrole As Boolean
        clsrole = Checkrole("COUNTRYMASTERADD", "Country Add")
        If Not clsrole Then
            Exit Sub
        End If
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each loControl In brMainMenu.Items
            If loControl.name = "Refresh" Or loControl.name = "Exit" Then
                loControl.enabled = False
            End If
        Next
        DNFillDisplay.Enabled = False
        ctxtCountryName.Text = ""
        ' The code is entered first, so its Leave check for blank, junk and duplicate codes runs
        ' as soon as the user moves on.
        ntxtCountryCode.Focus()
    End Sub
    ''' <summary>
    ''' Opens the shared browse dialog over the same list. An empty return string means nothing was
    ''' chosen. Otherwise the returned code is displayed, and pnNetPosition is used as the index for
    ''' both the navigator and the grid. This only lines up because the browse query and moDataTable
    ''' are both ordered by nCountryCode.
    ''' </summary>
    Private Sub frmUtiCountryMast_frmBrowse() Handles Me.frmBrowse
        Dim loBrowseSql As String
        Dim frmObj As New FrmCommonBrowse
        Dim loCommBrowse As FrmCommonBrowse
        loBrowseSql = ""
        'Write Your Browse Query
        loBrowseSql = loBrowseSql & " Select tblUtiCountryMast.nCountryCode as ""Country-Code"",tblUtiCountryMast.cCountryName as ""Country Name"" "
        loBrowseSql = loBrowseSql & " from tblUtiCountryMast tblUtiCountryMast Order by tblUtiCountryMast.nCountryCode "
        loCommBrowse = frmObj
        With loCommBrowse

            .pcBrowFormCap = "Browse : Country Master Details"
            ' One width for each of the two columns in the query, separated by commas.
            .pcColWidth = "100,200"

            .pcBrowQuery = loBrowseSql                  'Query for Browse
            ' Names the field whose value comes back in pcBrowRetString.
            .pcBrowseInputString = "nCountryCode"          'Name of the Field
            .ShowDialog(Me)

            If .pcBrowRetString = String.Empty Then        'Return Condition
                Exit Sub
            Else
                DisplayRecords(frmObj.pcBrowRetString)
                DNFillDisplay.Position = .pnNetPosition
                grVwUTICountryMaster.FocusedRowHandle = .pnNetPosition
            End If
        End With
    End Sub
    ''' <summary>
    ''' Deletes the record currently in the editors. After the role check it refuses when the list
    ''' is empty and asks for confirmation. It then sends mode D with the shown code and name,
    ''' reloads the list and shows the first remaining row.
    ''' </summary>
    Private Sub frmUtiCountryMast_frmDelete() Handles Me.frmDelete
        Dim clsrole As Boolean
        clsrole = Checkrole("COUNTRYMASTERDEL", "Country Delete")
        If Not clsrole Then
            Exit Sub
        End If
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        WaitForm.Instance("Deleting...", Me) = True
        mCucat = "D"
        Dim laStock As New ArrayList
        With laStock
            ' Each entry joins a parameter name, two flag letters and a value with ¥. The first
            ' entry has no value. Save builds the same four entries, with mCucat as the iuact
            ' value.
            .Add("oresult¥O¥C¥")
            .Add("iuact¥I¥C¥" & mCucat)
            .Add("incountrycode¥I¥N¥" & ntxtCountryCode.Text)
            .Add("iccountryname¥I¥C¥" & ctxtCountryName.Text.Trim)
        End With
        Dim lcResult As String
        lcResult = LD_ExecProcedure("ZENSATRO.SP_UTICOUNTRYMAST", laStock, gcUserId, gcUserPass, gcDataString(0), 1)
        WaitForm.Instance("Loading...", Nothing) = False
        ' On failure only the text before the first ~ is used, minus its first two characters. For
        ' example, "01Code in use~x" shows "Code in use".
        Dim gResult() As String = Split(lcResult, "~", , CompareMethod.Text)
        If lcResult.Substring(0, 2) <> "99" Then
            XtraMessageBox.Show(gResult(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        ' The list is reloaded before anything is displayed, so the deleted row no longer appears
        ' in the navigator or the grid.
        FillDNFillDisplay()
        If mCucat = "D" Then XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)
        If moDataTable.Rows.Count <> 0 Then
            DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            FillGrid()
            DNFillDisplay.Enabled = True
        Else
            ' FillGrid skips empty tables, so the grid has to be unbound here or it would keep
            ' showing the deleted row.
            grConUTICountryMaster.DataSource = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Starts an update of the shown record. It works like Add, except that the editors keep their
    ''' values and the code editor is disabled, because the code identifies the row the procedure
    ''' updates.
    ''' </summary>
    Private Sub frmUtiCountryMast_frmEdit() Handles Me.frmEdit
        Dim clsrole As Boolean
        clsrole = Checkrole("COUNTRYMASTEREDIT", "Country Edit")
        If Not clsrole Then
            Exit Sub
        End If
        If moDataTable.Rows.Count <= 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        mCucat = "U"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
        For Each loControl In brMainMenu.Items
            If loControl.name = "Refresh" Or loControl.name = "Exit" Then
                loControl.enabled = False
            End If
        Next
        ' This must come after LD_EnableChange, which has just enabled every editor, including the
        ' code editor.
        ntxtCountryCode.Enabled = False
        DNFillDisplay.Enabled = False
        ctxtCountryName.Focus()
    End Sub
    ''' <summary>
    ''' On Yes, IsExiting is set before Close so that FormClosing lets the close through, and the
    ''' menu entries on the main menu are switched back on.
    ''' </summary>
    Private Sub frmUtiCountryMast_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuuticountrymaster.Enabled = True
            End With
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' After confirmation, drops any edit in progress. It sets mode R, clears and locks the
    ''' editors, restores the browse toolbar, reloads the list and shows its first row.
    ''' </summary>
    Private Sub frmUtiCountryMast_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loControl In brMainMenu.Items
                If loControl.name = "Save" Then
                    loControl.enabled = False
                Else
                    loControl.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            Else
                grConUTICountryMaster.DataSource = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Save asks Yes, No or Cancel. The dialog result is stored as its number in text and compared
    ''' with MsgBoxResult values, which use the same numbers as DialogResult (Yes 6, No 7, Cancel
    ''' 2).
    ''' </summary>
    Private Sub frmUtiCountryMast_frmSave() Handles Me.frmSave
        Dim lcMessage As String
        lcMessage = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)

        If lcMessage = MsgBoxResult.Yes Then
            ' Code_NoJunk is used here and below as returning True for text that must be rejected.
            If Code_NoJunk(ntxtCountryCode.Text) Then
                XtraMessageBox.Show("Code Cannot Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ntxtCountryCode.Focus()
                Exit Sub
            End If
            ' Only a non-blank name has its first character tested. For example, "1Land" is
            ' refused here, while a blank name goes on to the lookup below.
            If Not ctxtCountryName.Text.Trim = Nothing Then
                If IsNumeric(ctxtCountryName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Mater Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtCountryName.Focus()
                    Exit Sub
                End If
            End If

            If Code_NoJunk(ctxtCountryName.Text) Then
                XtraMessageBox.Show("Mater Name  Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtCountryName.Focus()
                Exit Sub
            End If
            Dim lcresult1 As String
            Dim lccommand As String
            Dim loValidate As clsValidate
            loValidate = New clsValidate
            lcresult1 = ""
            lccommand = " "
            ' The name must exist in TBLCCMKRACOUNTRY. Both sides are trimmed and upper-cased, so
            ' " india" matches a stored "INDIA". An empty result from GetRecord means no match.
            lccommand = lccommand & " Select upper(trim(TBLCCMKRACOUNTRY.CCOUNTRYDESC)) as ""Name"" "
            lccommand = lccommand & " from TBLCCMKRACOUNTRY "
            lccommand = lccommand & " Where upper(trim(TBLCCMKRACOUNTRY.CCOUNTRYDESC)) = '" & UCase(ctxtCountryName.Text.Trim).Replace("'", "''") & "'"
            lcresult1 = loValidate.GetRecord(lccommand)
            If lcresult1 = "" Then
                XtraMessageBox.Show("Invalid Country Name, Press F2 For Help", Me.Text)
                ctxtCountryName.Focus()
                Exit Sub
            End If
            WaitForm.Instance("Saving...", Me) = True
            Dim laStock As New ArrayList
            With laStock
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("incountrycode¥I¥N¥" & ntxtCountryCode.Text)
                .Add("iccountryname¥I¥C¥" & ctxtCountryName.Text.Trim)
            End With
            Dim lcResult As String
            lcResult = LD_ExecProcedure("ZENSATRO.SP_UTICOUNTRYMAST", laStock, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            Dim gResult() As String = Split(lcResult, "~", , CompareMethod.Text)
            If lcResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(gResult(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' On success the text after the leading 99 is shown as the confirmation.
            XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ' Reloads the list, shows the saved record as it now reads from the table, rebinds the
            ' grid and sets mode R so the grid and navigator handlers may update the editors
            ' again.
            FillDNFillDisplay()
            DisplayRecords(ntxtCountryCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            mCucat = "R"
        ElseIf lcMessage = MsgBoxResult.No Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ntxtCountryCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf lcMessage = MsgBoxResult.Cancel Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loControl In brMainMenu.Items
                If loControl.name = "Save" Then
                    loControl.enabled = False
                Else
                    loControl.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' The grid is still bound to the old view at this point, so its focused index
                ' refers to the list as it was before the reload.
                Dim loIdx As Integer = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
                If loIdx >= 0 Then
                    DNFillDisplay.Position = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
                    DisplayRecords(moDataTable.Rows(loIdx)(0).ToString)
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
    ''' Opens the shared search dialog. The first ¥-separated piece of the returned string is taken
    ''' as the chosen code and displayed. A returned position of 0 is resolved by searching the grid
    ''' for that code; any other position is applied to the navigator and the grid directly.
    ''' </summary>
    Private Sub frmUtiCountryMast_frmFind() Handles Me.frmFind
        Dim frmObj As New frmCommonSearch
        Dim loSrchSql As String

        Dim lsSearchItems As String()
        Dim lnCnt As Integer = 0
        Dim lnRow As Integer
        frmObj.pcSearchFormCap = "Find : Country Master Details "
        loSrchSql = ""
        'Write Your Find Query
        loSrchSql = loSrchSql & " Select tblUtiCountryMast.nCountrycode as ""Country-Code"",tblUtiCountryMast.cCountryName as ""Country Name"" "
        loSrchSql = loSrchSql & " from tblUtiCountryMast tblUtiCountryMast "
        pHelpon = ""
        With frmObj
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = loSrchSql 'Query for Find          
            .OrderBy = "Order by tblUtiCountryMast.nCountrycode"
            'Name of the Field
            .SearchFiledsList = "Country Code§tblUtiCountryMast.nCountrycode¥Country Name§tblUtiCountryMast.cCountryName"
            .ShowDialog(Me)
        End With
        lsSearchItems = Split(frmObj.pcSearchRetString, "¥", , CompareMethod.Text) 'Return Condition
        DisplayRecords(lsSearchItems(0))
        ' Val turns the code text into a number for the grid search; for example, "91" becomes 91.
        ' A result of Integer.MinValue is treated as not found.
        lnCnt = Val(lsSearchItems(0).ToString)
        If frmObj.pnNetPosition = 0 Then
            lnRow = GetRowHandleByColumnValue(grVwUTICountryMaster, "NCOUNTRYCODE", lnCnt)
            If Not lnRow = Integer.MinValue Then
                grVwUTICountryMaster.FocusedRowHandle = lnRow
            End If
        Else
            DNFillDisplay.Position = frmObj.pnNetPosition
            grVwUTICountryMaster.FocusedRowHandle = frmObj.pnNetPosition
        End If
    End Sub
    ''' <summary>
    ''' Works out the target index itself from the current position and the button type, instead of
    ''' relying on the navigator's own move. For example, at position 4 Next gives 5, and Last with
    ''' 12 rows gives 11. The row is shown only when the index lies in 0 to Count-1, so Prev on the
    ''' first row does nothing. Any other button shows the current row again. An audit entry is
    ''' registered for every click.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim LsButton As String
            Dim m As Integer

            m = DNFillDisplay.Position

            LsButton = e.Button.ButtonType.ToString

            If LsButton = "First" Then
                m = 0
            ElseIf LsButton = "Last" Then
                m = moDataTable.Rows.Count - 1
            ElseIf LsButton = "Next" Then
                m = m + 1
            ElseIf LsButton = "Prev" Then
                m = m - 1
            End If

            If m >= 0 And m < moDataTable.Rows.Count Then
                DisplayRecords(moDataTable.Rows(m)(0).ToString)
                grVwUTICountryMaster.FocusedRowHandle = m
            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuuticountrymaster)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by both editors. F2 writes the chosen name into the name editor, whichever
    ''' editor raised the key.
    ''' </summary>
    Private Sub ctxtCountryName_KeyDown(sender As Object, e As KeyEventArgs) Handles ntxtCountryCode.KeyDown, ctxtCountryName.KeyDown
        Dim loForm As frmAddBulkMasters
        Try
            If (e.KeyCode = Keys.F1) Then
                Select Case sender.name
                    ' Each editor opens its own help topic.
                    Case "ntxtCountryCode" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2350")
                    Case "ctxtCountryName" : Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2351")
                End Select
            ElseIf e.KeyCode = Keys.F2 Then
                loForm = New frmAddBulkMasters
                loForm.mcoption = "UTICOUNTRY"
                ' After the dialog closes, the list and grid are reloaded whether or not a name
                ' came back.
                loForm.ShowDialog(Me)
                If Not loForm.pcutimastername = "" Then
                    ctxtCountryName.Text = loForm.pcutimastername
                End If
                FillDNFillDisplay()
                FillGrid()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Applies only while inserting or updating. It rejects a blank name, a name that starts with a
    ''' digit, and junk characters, and puts focus back in the name editor so the user stays there
    ''' until it is fixed.
    ''' </summary>
    Private Sub ctxtCountryName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtCountryName.Leave
        If Not IsExiting Then
            If mCucat = "I" Or mCucat = "U" Then
                If ctxtCountryName.Text.Trim = "" Then
                    XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtCountryName.Focus()
                    Exit Sub
                End If
                If IsNumeric(ctxtCountryName.Text.Trim.Substring(0, 1)) Then
                    XtraMessageBox.Show("Mater Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtCountryName.Focus()
                    Exit Sub
                End If
                If Code_NoJunk(ctxtCountryName.Text) Then
                    XtraMessageBox.Show("Mater Name  Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtCountryName.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies only while inserting. It rejects a blank code or junk characters and then checks
    ''' that the code is not already in the table.
    ''' </summary>
    Private Sub ntxtCountryCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ntxtCountryCode.Leave
        If Not IsExiting Then
            If mCucat = "I" Then
                If ntxtCountryCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtCountryCode.Focus()
                    Exit Sub
                End If
                If Code_NoJunk(ntxtCountryCode.Text) Then
                    XtraMessageBox.Show("Code Cannot be Negative", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtCountryCode.Focus()
                    Exit Sub
                End If
                ' The text is converted to Integer for the call. A return of 0 means the code is
                ' already taken.
                If CountryCodeExist(ntxtCountryCode.Text) = 0 Then ntxtCountryCode.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns 0 when a row with this code exists, after showing its own error and focusing the
    ''' code editor, and -1 otherwise. The result text from LD_DataTable is not examined.
    ''' </summary>
    Public Function CountryCodeExist(ByVal nCountryCode As Integer) As Integer
        Dim loRes As String
        Dim lcSql As String
        Dim dttable As DataTable
        loRes = ""
        lcSql = " Select tblUtiCountrymast.nCountrycode as nCountrycode "
        lcSql = lcSql & " from tblUticountrymast tblUticountrymast "
        lcSql = lcSql & " Where tblUticountrymast.nCountryCode = " & nCountryCode
        dttable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), loRes)
        If dttable.Rows.Count > 0 Then
            XtraMessageBox.Show("Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ntxtCountryCode.Focus()
            Return 0
        End If
        Return -1
    End Function
    ''' <summary>
    ''' Binds the grid to the same DefaultView as the navigator, so their row indexes agree, and
    ''' makes it read-only. It does nothing for an empty or missing table, so callers unbind the
    ''' grid themselves in that case.
    ''' </summary>
    Private Sub FillGrid()
        grVwUTICountryMaster.ColumnPanelRowHeight = 30
        If moDataTable IsNot Nothing Then
            If moDataTable.Rows.Count > 0 Then
                grConUTICountryMaster.DataSource = moDataTable.DefaultView
                grVwUTICountryMaster.OptionsBehavior.Editable = False
                SetGridFeatures(grVwUTICountryMaster)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clicking a grid row shows that record, except during an insert or update.
    ''' </summary>
    Private Sub grConUTICountryMaster_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles grConUTICountryMaster.Click
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        ' This is the index in the data source, not the visible row. It matches moDataTable's row
        ' index even when the grid is sorted, and it is negative when no data row is focused.
        Dim loIdx As Integer = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
        If loIdx >= 0 Then
            DNFillDisplay.Position = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
            DisplayRecords(moDataTable.Rows(loIdx)(0).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Keeps the navigator and the editors in step with the grid's focused row outside insert and
    ''' update modes. It also runs when the navigator handler sets FocusedRowHandle.
    ''' </summary>
    Private Sub grVwUTIOccuMaster_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles grVwUTICountryMaster.FocusedRowChanged
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim loIdx As Integer = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
        If loIdx >= 0 Then
            DNFillDisplay.Position = loIdx
            DisplayRecords(moDataTable.Rows(loIdx)(0).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Queries the list again, with display column captions, and opens it in the spreadsheet form
    ''' only when there are rows.
    ''' </summary>
    Private Sub frmUtiCountryMast_frmExcel() Handles Me.frmExcel
        Try
            Dim Lcsql As String = ""
            Dim LcResult As String = ""
            Lcsql = ""
            Lcsql = Lcsql & " Select tblUtiCountryMast.nCountryCode as ""Country-Code"",tblUtiCountryMast.cCountryName as ""Country Name"" "
            Lcsql = Lcsql & " from tblUtiCountryMast tblUtiCountryMast Order by tblUtiCountryMast.nCountryCode "
            Dim dt As DataTable = GetDataTable(Lcsql)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(dt, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When maximised, sends the main menu's logo and motto controls behind the other controls.
    ''' </summary>
    Private Sub frmUtiCountryMast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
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
    ''' P and N press the navigator's Prev and Next buttons through DoClick, so ButtonClick applies
    ''' its usual bounds. These keys are ignored during an insert or update.
    ''' </summary>
    Private Sub frmUtiCountryMast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2987")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moving through the grid with the keyboard updates the editors, just as a click does.
    ''' </summary>
    Private Sub grConUTICountryMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grConUTICountryMaster.KeyDown
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim loIdx As Integer = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
        If loIdx >= 0 Then
            DNFillDisplay.Position = grVwUTICountryMaster.GetFocusedDataSourceRowIndex()
            DisplayRecords(moDataTable.Rows(loIdx)(0).ToString)
        End If
    End Sub
    ''' <summary>
    ''' Returns the main-menu entry that opens this form, as required by IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuuticountrymaster
        End Get
    End Property
End Class
