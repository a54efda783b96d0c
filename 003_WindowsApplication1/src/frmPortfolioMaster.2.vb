' Maintains the portfolio master table (tblclportfoliomast), a list of codes with descriptions.
' Every row is loaded into moDataTable, which backs a data navigator and a read-only grid, and the
' selected row is shown in two text boxes. Toolbar clicks are turned into private events. Their
' handlers set the shared mode flag mCucat and switch controls and toolbar items on or off. Save
' and Delete send mCucat and the two text values to zensatro.sp_PortfolioMaster and reload the
' table when the result starts with "99". Option Compare Text makes every string "=" and Select
' Case below case-insensitive, including the toolbar-name and mode-flag tests.
Option Compare Text
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors

Public Class frmPortfolioMaster
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Shared by all database calls on the form, along with the globals gcUserId, gcUserPass and
    ''' gcDataString(0).
    ''' </summary>
    Private moLdconn As New LDconnection
    ''' <summary>
    ''' The full portfolio list. Navigator positions and grid data-source indexes are used directly
    ''' as row numbers into this table, which is ordered by code. FillDNFillDisplay replaces it with
    ''' a new table each time it runs.
    ''' </summary>
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions

    ''' <summary>
    ''' Mode flag: "I" add, "U" edit, "D" delete, "R" refresh, "X" cancelled save, "S" search. Save
    ''' passes its current value as the iuact parameter, so the procedure acts on whatever mode the
    ''' last handler left. KeyDown handlers treat "I" and "U" as editing.
    ''' </summary>
    Private mCucat As String
    ''' <summary>
    ''' Raised only by this form, from the toolbar dispatcher and the key handlers. Each event has
    ''' exactly one handler below.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmSearch()
    Private Event frmExit()
    Private Event frmExcel()

    ''' <summary>
    ''' Stays False until the Exit handler confirms. Until then FormClosing cancels every close.
    ''' </summary>
    Private IsExiting As Boolean
    Public Sub New()
        ' The wait form is shown before the controls are built. It is turned off at the end
        ' of the Load try block, or in its catch.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Cancels any close that was not started by the Exit handler. With the close button disabled
    ''' in Load, confirming Exit is the only way out.
    ''' </summary>
    Private Sub frmPortfolioMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Escape asks to clear the form. In add or edit mode, KeyDown sets SuppressKeyPress, so this
    ''' handler does not also fire and only one prompt appears.
    ''' </summary>
    Private Sub frmPortfolioMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then

            RaiseEvent frmRefresh()
        End If
    End Sub

    ''' <summary>
    ''' The order matters: the toolbar is built first, then the list is loaded, the first row is
    ''' shown and the grid is bound, and only then are controls locked and Save disabled.
    ''' </summary>
    Private Sub frmPortfolioMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Disables the window's close button.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0
        Me.Left = 0

        Try

            ' Each entry is a caption, with & before its access key, followed by "$" and a number.
            ' LD_ToolBar turns the list into the toolbar items whose names the handlers compare
            ' against.
            Dim ToolBarButtons As New ArrayList
            With ToolBarButtons
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, ToolBarButtons)
            FillDNFillDisplay()
            ' An empty table leaves the text boxes blank and the grid unbound.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
            End If
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Items are late-bound Objects, so name and enabled are resolved at run time. Every
            ' item except Save is switched on.
            For Each lobjToolItem As Object In Me.brMainMenu.Items
                If lobjToolItem.name = "Save" Then
                    lobjToolItem.enabled = False
                Else
                    lobjToolItem.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            Dim lnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrLine = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnErrLine, "ZENSATRO Error")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Reloads every portfolio row, trimmed and ordered by code, and rebinds the navigator to it.
    ''' The grid keeps showing the previous table's view until FillGrid runs again. Any failure goes
    ''' to CatchOperations.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim lcErrStr As String
        Dim lcStr As String
        Try
            lcErrStr = ""
            lcStr = " "
            lcStr = lcStr & " Select Trim(tblclportfoliomast.CPORTFOLIOCODE) as CPORTFOLIOCODE ,Trim(tblclportfoliomast.CPORTFOLIODESC) as CPORTFOLIODESC "
            lcStr = lcStr & " from tblclportfoliomast"
            lcStr = lcStr & " Order by tblclportfoliomast.CPORTFOLIOCODE"

            ' The error text returned in lcErrStr is not inspected here.
            moDataTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            DNFillDisplay.DataSource = moDataTable.DefaultView

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Re-reads one portfolio by code and copies it into the two text boxes. When no row matches,
    ''' the boxes keep their current text.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim lcSql As String
        Dim lcErrStr As String
        Dim loDataTable As DataTable
        Try
            lcSql = ""
            lcErrStr = ""
            ' With text comparison, an empty string also equals Nothing, so "" returns here
            ' without querying.
            If Lcstr = Nothing Then Exit Sub
            lcSql = " "
            lcSql = lcSql & " Select Trim(tblclportfoliomast.CPORTFOLIOCODE) as CPORTFOLIOCODE ,Trim(tblclportfoliomast.CPORTFOLIODESC) as CPORTFOLIODESC "
            ' Single quotes are doubled, so a code like O'B becomes 'O''B' inside the SQL literal.
            lcSql = lcSql & " from tblclportfoliomast Where Trim(tblclportfoliomast.CPORTFOLIOCODE) =  '" & Lcstr.Trim.Replace("'", "''") & "' "
            loDataTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' LD_DataTable reports success with a leading "99". Any other result is shown without
            ' its first two characters.
            If Not (lcErrStr.Trim.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            If loDataTable.Rows.Count > 0 Then
                ctxtPortfolioCode.Text = Trim(loDataTable.Rows(0).Item("CPORTFOLIOCODE").ToString)
                ctxtPortfolioDesc.Text = Trim(loDataTable.Rows(0).Item("CPORTFOLIODESC").ToString)
            End If
        Catch ex As Exception
            Dim lnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrLine = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnErrLine, "ZENSATRO Error")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Maps the clicked item's name to the matching private event. Names that match none of the
    ''' branches do nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If (e.Item.Name = "Add") Then
                RaiseEvent frmAdd()
            ElseIf (e.Item.Name = "Edit") Then
                RaiseEvent frmEdit()
            ElseIf (e.Item.Name = "Save") Then
                RaiseEvent frmSave()
            ElseIf (e.Item.Name = "Refresh") Then
                RaiseEvent frmRefresh()
            ElseIf (e.Item.Name = "Exit") Then
                RaiseEvent frmExit()
            ElseIf (e.Item.Name = "Delete") Then
                RaiseEvent frmDelete()
            ElseIf (e.Item.Name = "Browse") Then
                RaiseEvent frmBrowse()
            ElseIf (e.Item.Name = "Search") Then
                RaiseEvent frmSearch()
            ElseIf (e.Item.Name = "Excel") Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            Dim lnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrLine = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnErrLine, "ZENSATRO Error")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new record: checks the add right, clears and unlocks the controls, and marks the
    ''' mode "I" so Save inserts.
    ''' </summary>
    Private Sub frmPortfolioMaster_frmAdd() Handles Me.frmAdd

        Dim lcErrStr As String = ""
        Try
            '#### code for check the User Authentication 
            If Not Checkrole("PORTFOLIOMASTERADD", "UTI Portfolio Master") Then
                Exit Sub
            End If
            'Call sub for clear  of data in the controls
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"

            'Call sub for  Enable  the  controls
            moLdcommFunc.LD_EnableChange(Me, True)
            'Call function for enable or disbale ToolBars 
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

            'Special Act /Not in case Add / Edit /Refresh / Exit 
            'Require if any control need to enable or disable

            For Each lobjToolItem As Object In Me.brMainMenu.Items
                ' Refresh and Exit are switched off while adding, which leaves Save as the toolbar
                ' route out of add mode. Escape still raises Refresh through KeyDown.
                If lobjToolItem.name = "Refresh" Or lobjToolItem.name = "Exit" Then
                    lobjToolItem.enabled = False
                End If
            Next

        Catch ex As Exception
            Dim lnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrLine = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnErrLine, "ZENSATRO Error")
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog over the whole list. The chosen code comes back in
    ''' pcBrowRetString and its row position in pnNetPosition.
    ''' </summary>
    Private Sub frmPortfolioMaster_frmBrowse() Handles Me.frmBrowse
        Dim lcStr As String

        Dim FrmCommonBrowse As New FrmCommonBrowse

        lcStr = ""
        ' The quoted aliases become the browse column headings. pcColWidth gives the width of each
        ' column in the same order.
        lcStr = lcStr & " Select Trim(tblclportfoliomast.CPORTFOLIOCODE) as ""Portfolio Code"" ,Trim(tblclportfoliomast.CPORTFOLIODESC) as ""Portfolio Desc"" "
        lcStr = lcStr & " from tblclportfoliomast "
        lcStr = lcStr & " Order by tblclportfoliomast.CPORTFOLIOCODE "
        'to user interface
        FrmCommonBrowse.pcBrowFormCap = "Browse : Northwind Portfolio Master Details"
        FrmCommonBrowse.pcColWidth = "100,200"
        FrmCommonBrowse.pcBrowQuery = lcStr
        FrmCommonBrowse.pcBrowseInputString = "CPORTFOLIOCODE"

        FrmCommonBrowse.ShowDialog(Me)

        ' An empty return string means nothing was chosen.
        If FrmCommonBrowse.pcBrowRetString = String.Empty Then
            Exit Sub
        Else
            DisplayRecords(FrmCommonBrowse.pcBrowRetString)
            ' The same position is used for the navigator and the grid because both sit over
            ' moDataTable in code order. Setting the grid's focused row also fires
            ' FocusedRowChanged.
            DNFillDisplay.Position = CInt(FrmCommonBrowse.pnNetPosition)
            grVwPortfolioMaster.FocusedRowHandle = CInt(FrmCommonBrowse.pnNetPosition)
        End If
    End Sub
    ''' <summary>
    ''' Deletes the record currently shown in the text boxes, after the delete right check, a
    ''' non-empty table check and a Yes confirmation.
    ''' </summary>
    Private Sub frmPortfolioMaster_frmDelete() Handles Me.frmDelete

        Dim lcStr As String
        Dim lcArr As String()
        Dim loArrayList As ArrayList

        If Not Checkrole("PORTFOLIOMASTERDEL", "UTI Portfolio Master") Then
            Exit Sub
        End If
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mCucat = "D"
            WaitForm.Instance("Saving...", Me) = True
            loArrayList = New ArrayList()
            loArrayList.Add("oresult¥O¥C¥")
            loArrayList.Add("iuact¥I¥C¥" & mCucat)

            'Add User Input Parameter
            loArrayList.Add("icPortfolioCode¥I¥C¥" & ctxtPortfolioCode.Text.Trim)
            loArrayList.Add("icPortfolioDesc¥I¥C¥" & ctxtPortfolioDesc.Text.Trim)
            WaitForm.Instance("Loading...", Nothing) = False

            ' The procedure returns "~"-separated text. A leading "99" means success. Otherwise
            ' the first segment, minus its two-character prefix, is the message shown.
            lcStr = LD_ExecProcedure("zensatro.sp_PortfolioMaster", loArrayList, gcUserId, gcUserPass, gcDataString(0), 1)

            lcArr = Split(lcStr, "~")
            If Not (lcStr.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcArr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else

                ' After a successful delete the list is reloaded, the toolbar returns to its
                ' after-save state, and the form shows the first remaining row. When no rows are
                ' left, the grid is unbound.
                FillDNFillDisplay()

                If mCucat = "D" Then
                    XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                If Not moDataTable.Rows.Count = 0 Then
                    DisplayRecords(moDataTable.Rows(0)(0).ToString) ' displaying First Records
                    FillGrid()
                    DNFillDisplay.Enabled = True
                Else
                    grConPortfolioMaster.DataSource = Nothing
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlocks the shown record for editing and sets the mode to "U", but only when rows exist and
    ''' the edit right is granted.
    ''' </summary>
    Private Sub frmPortfolioMaster_frmEdit() Handles Me.frmEdit
        If Not Checkrole("PORTFOLIOMASTEREDIT", "UTI Portfolio Master") Then
            Exit Sub
        End If
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each lobjToolItem As Object In Me.brMainMenu.Items
                If lobjToolItem.name = "Refresh" Or lobjToolItem.name = "Exit" Then
                    lobjToolItem.enabled = False
                End If
            Next
            ' The code is the key that Save sends and that DisplayRecords looks up, so it stays
            ' locked. The navigator is disabled so the shown row cannot change while editing.
            ctxtPortfolioCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtPortfolioDesc.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Setting IsExiting before Close lets FormClosing accept the close. The listed menu items on
    ''' frmMenu are re-enabled, and the exit is recorded against the portfolio menu item.
    ''' </summary>
    Private Sub frmPortfolioMaster_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            IsExiting = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuPortfolioMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuPortfolioMaster)
            End With
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' After a Yes, discards any edit, locks the controls, enables every toolbar item but Save,
    ''' reloads the list and shows its first row. The grid is not rebound here.
    ''' </summary>
    Private Sub frmPortfolioMaster_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lobjToolItem As Object In Me.brMainMenu.Items
                If lobjToolItem.name = "Save" Then
                    lobjToolItem.enabled = False
                Else
                    lobjToolItem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Yes saves in the current mode, No returns to editing, and Cancel abandons the edit and
    ''' reselects a row.
    ''' </summary>
    Private Sub frmPortfolioMaster_frmSave() Handles Me.frmSave
        Dim lcsaveact As String
        Dim lcStr As String
        Dim lcArr As String()
        Dim loArrayList As ArrayList
        Dim lnSelectRow As Integer

        ' The dialog result is held as text and compared with the vbYes, vbNo and vbCancel
        ' constants. Yes, No and Cancel have the same numeric values in both enumerations.
        lcsaveact = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)


        If lcsaveact = vbYes Then

            WaitForm.Instance("Saving...", Me) = True
            loArrayList = New ArrayList()
            loArrayList.Add("oresult¥O¥C¥")
            loArrayList.Add("iuact¥I¥C¥" & mCucat)

            'Add User Input Parameter
            loArrayList.Add("icPortfolioCode¥I¥C¥" & ctxtPortfolioCode.Text.Trim)
            loArrayList.Add("icPortfolioDesc¥I¥C¥" & ctxtPortfolioDesc.Text.Trim)
            WaitForm.Instance("Loading...", Nothing) = False

            ' On success the procedure's text is shown without its "99" prefix. The list is then
            ' reloaded, the saved code is displayed again, the grid is rebound and the form is
            ' locked.
            lcStr = LD_ExecProcedure("zensatro.sp_PortfolioMaster", loArrayList, gcUserId, gcUserPass, gcDataString(0), 1)

            lcArr = Split(lcStr, "~")
            If Not (lcStr.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcArr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcStr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

                FillDNFillDisplay()
                DisplayRecords(ctxtPortfolioCode.Text)
                FillGrid()
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If
        ElseIf lcsaveact = vbNo Then
            ' No keeps the user in the edit they were making.
            moLdcommFunc.LD_EnableChange(Me, True)
            ' Only an add keeps the code box editable.
            ctxtPortfolioCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf lcsaveact = vbCancel Then
            ' Cancel marks the mode "X" and restores the browsing state.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lobjToolItem As Object In Me.brMainMenu.Items
                If lobjToolItem.name = "Save" Then
                    lobjToolItem.enabled = False
                Else
                    lobjToolItem.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' The grid is still bound to the view from before the reload, since FillGrid runs
                ' afterwards. Its focused index is applied to the new table: focus on the third
                ' row gives 2, so Rows(2) is shown. No focus (-1) falls back to the first row.
                lnSelectRow = grVwPortfolioMaster.GetFocusedDataSourceRowIndex
                If lnSelectRow >= 0 Then
                    DNFillDisplay.Position = grVwPortfolioMaster.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(lnSelectRow)(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0)(0).ToString)
                End If
                FillGrid()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    Private Sub frmPortfolioMaster_frmExcel() Handles Me.frmExcel
        ' Passes the grid view and this form to the shared spreadsheet document viewer.
        Call FrmSpreadSheet.ShowDocument(Me.grVwPortfolioMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    ''' <summary>
    ''' Opens the shared search dialog, but only when a code is shown. An empty code box produces
    ''' the "Data does not Exists" message instead.
    ''' </summary>
    Private Sub frmPortfolioMaster_frmSearch() Handles Me.frmSearch
        Dim lcStr As String
        Dim lcArr As String()
        Try
            If Not (ctxtPortfolioCode.Text.Trim = "") Then 'Search Portfolio Code Details
                Dim lFOfrmCommonSearch As New frmCommonSearch
                mCucat = "S" ' inidicates Record Search
                'Search Query
                lcStr = ""
                lcStr = lcStr & " Select Trim(tblclportfoliomast.CPORTFOLIOCODE) as ""Portfolio Code"" ,Trim(tblclportfoliomast.CPORTFOLIODESC) as ""Portfolio Desc"" "
                lcStr = lcStr & " from tblclportfoliomast"
                With lFOfrmCommonSearch
                    ' Clears the shared pHelpon before each search.
                    pHelpon = "" ' To regularly  update the  search criteria from user
                    .Text = "Portfolio Master Details"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Each searchable field is a caption and a column expression joined by "§",
                    ' and the fields are separated by "¥".
                    .SearchFiledsList = "Portfolio Code§tblclportfoliomast.CPORTFOLIOCODE¥Portfolio Desc§Trim(tblclportfoliomast.CPORTFOLIODESC)"
                    .SearchSQL = lcStr
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " Order by tblclportfoliomast.CPORTFOLIOCODE "
                    .ShowDialog()
                    ' An empty ResultList means the dialog closed without a choice.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ' The returned row is "¥"-separated, and its first value is the portfolio
                    ' code, which is re-read through DisplayRecords.
                    lcArr = Split(lFOfrmCommonSearch.pcSearchRetString, "¥")
                    DisplayRecords(lcArr(0).ToString)
                    DNFillDisplay.Position = lFOfrmCommonSearch.pnNetPosition
                    grVwPortfolioMaster.FocusedRowHandle = lFOfrmCommonSearch.pnNetPosition
                End With
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out the target row from the navigator's current position: First is 0, Last is Count-1,
    ''' Next adds 1, Prev subtracts 1. Any other button keeps the current position.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim lnPosition As Integer
        Try
            lnPosition = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnPosition = 0
                Case "Last"
                    lnPosition = moDataTable.Rows.Count - 1
                Case "Next"
                    lnPosition += 1
                Case "Prev"
                    lnPosition = lnPosition - 1
            End Select
            ' Targets outside the table are ignored. With 5 rows at position 4, Next gives 5,
            ' which fails this test, so nothing is shown and nothing is audited.
            If lnPosition >= 0 And lnPosition <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(lnPosition)(0).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuPortfolioMaster)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub FillGrid()
        ' Binds the grid to the current moDataTable and makes it read-only. It has to run again
        ' after each reload to show new rows.
        grConPortfolioMaster.DataSource = moDataTable.DefaultView
        grVwPortfolioMaster.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Shows the focused grid row and moves the navigator with it. The index is -1 when no row is
    ''' focused, and then nothing changes.
    ''' </summary>
    Private Sub grConPortfolioMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConPortfolioMaster.Click
        Dim lnRowHandle As Integer
        lnRowHandle = grVwPortfolioMaster.GetFocusedDataSourceRowIndex

        If (lnRowHandle >= 0) Then
            DNFillDisplay.Position = grVwPortfolioMaster.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows(lnRowHandle)(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the navigator and the text boxes in step whenever grid focus moves, including moves
    ''' set from Browse and Search.
    ''' </summary>
    Private Sub grVwPortfolioMaster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwPortfolioMaster.FocusedRowChanged
        Dim lnFocusedRowHandle As Int32

        lnFocusedRowHandle = grVwPortfolioMaster.GetFocusedDataSourceRowIndex
        If lnFocusedRowHandle >= 0 Then
            DNFillDisplay.Position = lnFocusedRowHandle
            DisplayRecords(moDataTable.Rows(lnFocusedRowHandle)(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' While adding or editing, Escape is swallowed and raises Refresh. Otherwise P and N press the
    ''' navigator's Prev and Next buttons, so navigation runs through its ButtonClick handler.
    ''' </summary>
    Private Sub frmPortfolioMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If mCucat = "I" Or mCucat = "U" Then
                If e.KeyCode = Keys.Escape Then
                    e.SuppressKeyPress = True
                    RaiseEvent frmRefresh()
                End If
            Else
                If e.KeyCode = Keys.P Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored while adding or editing. Otherwise it shows the focused grid row and moves the
    ''' navigator to it.
    ''' </summary>
    Private Sub grConPortfolioMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConPortfolioMaster.KeyDown
        Dim lnFocusedRowHandle As Int32

        Try
            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            lnFocusedRowHandle = grVwPortfolioMaster.GetFocusedDataSourceRowIndex
            If lnFocusedRowHandle < 0 Then
                Exit Sub
            End If
            DisplayRecords(moDataTable.Rows(lnFocusedRowHandle)(0).ToString)
            DNFillDisplay.Position = lnFocusedRowHandle
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
