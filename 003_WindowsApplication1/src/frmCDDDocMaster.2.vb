' Option Compare Text makes every "=" string test in this class case-insensitive, including the
' toolbar item names and the mCucat mode letters. The form maintains CDD document codes and
' descriptions from TBLCLCDDDOCMAST. moDataTable holds every row, ordered by code, and backs both
' the DNFillDisplay navigator and the grid; the two text boxes show one record fetched again by
' DisplayRecords. Toolbar clicks become private events whose handlers put the form in a mode held
' in mCucat ("I" add, "U" edit, "D", "R", "S", "X"); the grid and key handlers stop following the
' selection while the mode is "I" or "U". Save and Delete send the fields and mode to the
' sp_CDDDocumentMaster procedure, then reload the table and rebind the navigator and grid.
Option Compare Text

Imports DevExpress.XtraEditors

Public Class frmCDDDocMaster
    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    ''' <summary>
    ''' Holds all document rows in code order. A row's index here is the navigator Position and the
    ''' grid's data source row index, so every handler reads a code with Rows(index).Item(0).
    ''' FillDNFillDisplay replaces this object, so the grid must be rebound afterwards.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions

    ''' <summary>
    ''' Mode letter for the current action. Save and Delete pass it to the procedure as iuact. "I"
    ''' and "U" lock grid and key navigation so unsaved edits are not overwritten.
    ''' </summary>
    Dim mCucat As String

    ''' <summary>
    ''' Each toolbar action is raised as an event, so KeyDown can raise frmRefresh through the same
    ''' handler the toolbar uses.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmSearchEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmExcelEventHandler()

    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmSearch As frmSearchEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmExcel As frmExcelEventHandler

    'To prevent closing cross button and alt+F4
    Private IsExiting As Boolean

    Public Sub New()
        ' The wait form opens before the controls are built. The success path at the end of Load
        ' closes it.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmCDDDocMaster_FormClosing(sender As Object, _
                                            e As FormClosingEventArgs) _
                                            Handles Me.FormClosing
        ' Any close request is cancelled until frmExit sets IsExiting, so the confirmed Exit
        ' action is the only way the form closes.
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmCDDDocMaster_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Escape is handled in KeyDown, which clears the form only during Add or Edit.
        If e.KeyChar = Chr(Keys.Escape) Then
            ' Marking the character handled stops Escape from passing on as a typed key.
            e.Handled = True
        End If
    End Sub

    Private Sub frmCDDDocMaster_Load(sender As Object, e As EventArgs) _
                                    Handles MyBase.Load

        Dim lnAppl As Object
        Dim loAppl As ArrayList
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        Try
            loAppl = New ArrayList
            With loAppl
                ' Each entry is "caption$number". The & marks the access-key letter in the
                ' caption, so "E&xit" uses X.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loAppl)
            ' Loads the table first. The first row and the grid are only shown when rows exist, so
            ' an empty table leaves the fields blank and the grid unbound.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            moLdcommFunc.LD_EnableChange(Me, False)

            ' With the controls locked there is nothing to save, so Save is disabled and every
            ' other toolbar item is enabled.
            For Each lnAppl In brMainMenu.Items
                If lnAppl.name = "Save" Then
                    lnAppl.enabled = False
                Else
                    lnAppl.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            Dim lnline As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnline = CInt(Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnline, "ZENSATRO Error")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds moDataTable from the full table, ordered by code, and binds the navigator to its
    ''' view. Callers that use the grid must call FillGrid afterwards, because the grid still points
    ''' at the previous table's view.
    ''' </summary>
    Private Sub FillDNFillDisplay()

        Try

            Dim lsError As String = ""
            Dim lsSql As String = " "

            lsSql += " Select Trim(TBLCLCDDDOCMAST.CDOCCODE) as CDOCCODE ,Trim(TBLCLCDDDOCMAST.CDOCDESC) as CDOCDESC "
            lsSql += " from TBLCLCDDDOCMAST"
            lsSql += " Order by TBLCLCDDDOCMAST.CDOCCODE"

            moDataTable = LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lsError)
            ' The DefaultView has no sort, so the navigator's Position matches the row index in
            ' moDataTable.
            DNFillDisplay.DataSource = moDataTable.DefaultView

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Fetches one record by its trimmed code and copies the code and description into the text
    ''' boxes. If no row matches, the text boxes keep whatever they held before.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)

        'Display data for selected document code

        Try


            Dim ldtble As DataTable
            Dim lcsql As String = ""
            Dim lcErrMsg As String = ""
            ' In VB an empty string also compares equal to Nothing, so both an empty and a missing
            ' code return without querying.
            If Lcstr = Nothing Then Exit Sub

            lcsql = " "
            lcsql += " Select Trim(TBLCLCDDDOCMAST.CDOCCODE) as CDOCCODE ,Trim(TBLCLCDDDOCMAST.CDOCDESC) as CDOCDESC "
            ' Single quotes in the code are doubled so they stay inside the SQL literal. For
            ' example, O'NEIL is sent as 'O''NEIL'.
            lcsql += " from TBLCLCDDDOCMAST Where Trim(TBLCLCDDDOCMAST.CDOCCODE) =  '" & Lcstr.Trim.Replace("'", "''") & "' "

            ldtble = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
            ' The error text starts with "99" when the call succeeded. Any other prefix is dropped
            ' and the rest is shown; for example, "01Table missing" displays "Table missing".
            If Not (lcErrMsg.Trim.Substring(0, 2)) = "99" Then
                XtraMessageBox.Show(lcErrMsg.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
            End If

            If ldtble.Rows.Count > 0 Then

                ctxtDocCode.Text = Trim(ldtble.Rows(0).Item("CDOCCODE").ToString)
                ctxtDocDesc.Text = Trim(ldtble.Rows(0).Item("CDOCDESC").ToString)

            End If


        Catch ex As Exception
            Dim lnline As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnline = CInt(Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnline, "ZENSATRO Error")
        End Try

    End Sub

    ''' <summary>
    ''' Routes a toolbar click to its event by item name, compared case-insensitively. An item with
    ''' no matching name does nothing.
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

            ElseIf e.Item.Name = "Search" Then

                RaiseEvent frmSearch()

            ElseIf e.Item.Name = "Excel" Then

                RaiseEvent frmExcel()

            End If
        Catch ex As Exception
            Dim lnline As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnline = CInt(Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnline, "ZENSATRO Error")
        End Try

    End Sub

    Private Sub frmCDDDocMaster_frmAdd() Handles Me.frmAdd

        Dim lcls As String = ""
        Try


            ' The role check decides whether adding is allowed. A refusal leaves the form
            ' unchanged.
            If (Checkrole("CDDDOCMASTERADD", "CDD Document Master") = False) Then
                Exit Sub
            End If

            moLdcommFunc.LD_ClearControls(Me)
            ' "I" marks an insert, so Save sends an insert mode and the grid stops driving the
            ' text boxes.
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

            ' Refresh and Exit are turned off while adding. Escape in KeyDown still raises
            ' frmRefresh, which asks before discarding.
            For Each lnAppl As Object In brMainMenu.Items
                If lnAppl.name = "Refresh" Or lnAppl.name = "Exit" Then
                    lnAppl.enabled = False
                End If
            Next


        Catch ex As Exception
            Dim lnline As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnline = CInt(Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnline, "ZENSATRO Error")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the common browse dialog over the same code-ordered query, using one width per column.
    ''' An empty return string means nothing was chosen.
    ''' </summary>
    Private Sub frmCDDDocMaster_frmBrowse() Handles Me.frmBrowse


        Dim LsBrowseCap As String
        Dim frmChild As New FrmCommonBrowse()
        Dim LsBrowText As String = ""

        LsBrowText += " Select Trim(TBLCLCDDDOCMAST.CDOCCODE) as ""Doc Code"" ,Trim(TBLCLCDDDOCMAST.CDOCDESC) as ""Doc Desc"" "
        LsBrowText += " from TBLCLCDDDOCMAST "
        LsBrowText += " Order by TBLCLCDDDOCMAST.CDOCCODE "

        LsBrowseCap = "Browse : CDD Document Master Details"

        frmChild.pcBrowFormCap = LsBrowseCap
        frmChild.pcColWidth = "100,200"
        frmChild.pcBrowQuery = LsBrowText
        frmChild.pcBrowseInputString = "CDOCCODE"
        frmChild.ShowDialog(Me)

        If frmChild.pcBrowRetString = String.Empty Then
            Exit Sub
        End If
        ' The browse dialog returns a position that is applied to both the navigator and the grid.
        ' This lines up with moDataTable only because both queries order by CDOCCODE.
        DisplayRecords(frmChild.pcBrowRetString)

        DNFillDisplay.Position = frmChild.pnNetPosition
        ' Moving the grid focus also raises FocusedRowChanged, which redisplays the row when not
        ' in add or edit mode.
        grVwCDDDocMaster.FocusedRowHandle = frmChild.pnNetPosition

    End Sub

    ''' <summary>
    ''' Deletes the record shown in the text boxes. It runs only after the role check, a non-empty
    ''' table and a Yes confirmation.
    ''' </summary>
    Private Sub frmCDDDocMaster_frmDelete() Handles Me.frmDelete

        Dim lText As String
        Dim larrText() As String
        Dim larr As ArrayList

        If (Checkrole("CDDDOCMASTERDEL", "CDD Document Master") = False) Then
            Exit Sub
        End If

        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            mCucat = "D"

            WaitForm.Instance("Saving...", Me) = True

            larr = New ArrayList
            larr.Add("oresult¥O¥C¥")
            larr.Add("iuact¥I¥C¥" & mCucat)
            larr.Add("icDocCode¥I¥C¥" & ctxtDocCode.Text.Trim)
            larr.Add("icDocDesc¥I¥C¥" & ctxtDocDesc.Text.Trim)

            WaitForm.Instance("Loading...", Nothing) = False

            lText = LD_ExecProcedure("zensatro.sp_CDDDocumentMaster", larr, gcUserId, gcUserPass, gcDataString(0), 1)
            ' The result text may hold several "~"-separated parts. On failure only the first part
            ' is shown, without its two-character prefix; for example, "05Code in use~..." shows
            ' "Code in use".
            larrText = Split(lText, "~")

            If Not lText.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(larrText(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)

            Else
                FillDNFillDisplay()
                If mCucat = "D" Then
                    XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                End If
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)

                ' After the reload the first remaining row is shown and the grid is rebound. If no
                ' rows remain, the grid is unbound. mCucat stays "D", so grid navigation works
                ' again.
                If Not moDataTable.Rows.Count = 0 Then
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                    FillGrid()
                    DNFillDisplay.Enabled = True
                Else
                    grConCDDDocMaster.DataSource = Nothing
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Edit requires the role and at least one record. mCucat "U" marks an update of the record now
    ''' displayed.
    ''' </summary>
    Private Sub frmCDDDocMaster_frmEdit() Handles Me.frmEdit

        Dim LNappl As Object

        If (Checkrole("CDDDOCMASTEREDIT", "CDD Document Master") = False) Then
            Exit Sub
        End If

        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")

            For Each LNappl In brMainMenu.Items
                If LNappl.name = "Refresh" Or LNappl.name = "Exit" Then
                    LNappl.enabled = False
                End If
            Next

            ' The code field is locked because the record is looked up by code. Locking the
            ' navigator keeps the position on the record being edited.
            ctxtDocCode.Enabled = False
            DNFillDisplay.Enabled = False

            ctxtDocDesc.Focus()

        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Text, MessageBoxButtons.OK)
        End If

    End Sub

    Private Sub frmCDDDocMaster_frmExit() Handles Me.frmExit

        ' IsExiting must be set before Me.Close, or FormClosing would cancel the close.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            'To prevent closing cross button and alt+F4
            IsExiting = True

            With frmMenu
                ' Turns the parent menu entries back on, including this form's own entry, and
                ' records the exit against that entry.
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuCDDDocMaster.Enabled = True

                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuCDDDocMaster)
            End With
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' After a Yes, clears and locks the fields and reloads the data. Setting mCucat to "R" ends
    ''' any add or edit mode, so grid and key navigation resume.
    ''' </summary>
    Private Sub frmCDDDocMaster_frmRefresh() Handles Me.frmRefresh

        Dim LNappl As Object

        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each LNappl In brMainMenu.Items
                If LNappl.name = "Save" Then
                    LNappl.enabled = False
                Else
                    LNappl.enabled = True
                End If
            Next

            FillDNFillDisplay()
            ' FillGrid must follow FillDNFillDisplay, because the table object has just been
            ' replaced.
            FillGrid()

            ' Refresh reloads the navigator's table and rebinds the grid to it.
            If moDataTable.Rows.Count > 0 Then
                ' When the table is empty the fields stay cleared and the navigator keeps its
                ' current enabled state.
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Yes sends the fields to the procedure with the current mode. No goes back to editing. Cancel
    ''' discards the edit and reloads.
    ''' </summary>
    Private Sub frmCDDDocMaster_frmSave() Handles Me.frmSave

        Dim larr As ArrayList
        Dim larrText() As String
        Dim lctext As String
        Dim LNappl As Object

        ' The dialog result ends up in a String, and Select Case compares it with vbYes, vbNo and
        ' vbCancel. Their numbers (6, 7, 2) match DialogResult Yes, No and Cancel.
        Dim larrMsg As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)
        Select Case larrMsg

            Case vbYes
                WaitForm.Instance("Saving...", Me) = True

                larr = New ArrayList
                larr.Add("oresult¥O¥C¥")
                ' iuact carries the mode set by the Add handler ("I") or the Edit handler ("U").
                larr.Add("iuact¥I¥C¥" & mCucat)
                larr.Add("icDocCode¥I¥C¥" & ctxtDocCode.Text.Trim)
                larr.Add("icDocDesc¥I¥C¥" & ctxtDocDesc.Text.Trim)


                WaitForm.Instance("Loading...", Nothing) = False

                lctext = LD_ExecProcedure("zensatro.sp_CDDDocumentMaster", larr, gcUserId, gcUserPass, gcDataString(0), 1)
                larrText = Split(lctext, "~")

                ' On failure the mode and the unlocked fields are kept, so the user can correct
                ' the values and save again.
                If Not lctext.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(larrText(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' On success everything after the "99" prefix is shown, including any "~"
                    ' parts.
                    XtraMessageBox.Show(lctext.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)

                    FillDNFillDisplay()
                    ' Shows the saved code again from the reloaded data. The navigator position is
                    ' not moved to it.
                    DisplayRecords(ctxtDocCode.Text)
                    FillGrid()
                    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdcommFunc.LD_EnableChange(Me, False)
                    DNFillDisplay.Enabled = True
                    ' "X" is not an edit mode, so grid selection drives the text boxes again.
                    mCucat = "X"
                End If
            Case vbNo

                moLdcommFunc.LD_EnableChange(Me, True)
                ' The code field is re-enabled only for an insert. This test reads mCucat before
                ' the next line resets it.
                ctxtDocCode.Enabled = IIf(mCucat = "I", True, False)
                mCucat = "X"

            Case vbCancel
                mCucat = "X"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)

                For Each LNappl In brMainMenu.Items
                    If LNappl.name = "Save" Then
                        LNappl.enabled = False
                    Else
                        LNappl.enabled = True
                    End If
                Next

                ' The grid still holds the old view here, so its focused data source row picks the
                ' record to show. With no focused row (-1) the first record is shown. FillGrid
                ' then rebinds to the new table.
                FillDNFillDisplay()
                If moDataTable.Rows.Count > 0 Then
                    Dim lnPos As Integer
                    lnPos = grVwCDDDocMaster.GetFocusedDataSourceRowIndex()
                    If lnPos >= 0 Then
                        DNFillDisplay.Position = grVwCDDDocMaster.GetFocusedDataSourceRowIndex()
                        DisplayRecords(moDataTable.Rows(lnPos).Item(0).ToString)
                    Else
                        DNFillDisplay.Position = 0
                        DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                    End If
                    FillGrid()
                End If
                DNFillDisplay.Enabled = True
        End Select

    End Sub

    Private Sub frmCDDDocMaster_frmExcel() Handles Me.frmExcel

        ' Passes the grid view to the spreadsheet form for export.
        FrmSpreadSheet.ShowDocument(grVwCDDDocMaster, Me, True, Nothing, Nothing, False, False, False)

    End Sub

    Private Sub frmCDDDocMaster_frmSearch() Handles Me.frmSearch

        Dim lcsearch As String

        Try

            ' Search opens only while a code is shown in the text box.
            If Not ctxtDocCode.Text.Trim = "" Then

                Dim frmCommonSearch As New frmCommonSearch

                Dim larrText() As String
                mCucat = "S"

                lcsearch = ""

                lcsearch = ""

                lcsearch += " Select Trim(TBLCLCDDDOCMAST.CDOCCODE) as ""Doc Code"" ,Trim(TBLCLCDDDOCMAST.CDOCDESC) as ""Doc Desc"" "
                lcsearch += " from TBLCLCDDDOCMAST "

                With frmCommonSearch
                    pHelpon = ""
                    .Text = "CDD Document Details"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Search fields are separated by "¥", and each is "caption§column expression".
                    .SearchFiledsList = "Doc Code§TBLCLCDDDOCMAST.CDOCCODE¥Doc Desc§Trim(TBLCLCDDDOCMAST.CDOCDESC)"
                    .SearchSQL = lcsearch
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " Order by TBLCLCDDDOCMAST.CDOCCODE "
                    .ShowDialog()

                    ' An empty ResultList means the search dialog closed without a choice.
                    If .ResultList.Trim = "" Then
                        Exit Sub

                    End If

                    ' The first "¥"-separated part of the returned string is the document code.
                    larrText = Split(frmCommonSearch.pcSearchRetString, "¥", , CompareMethod.Text)
                    DisplayRecords(larrText(0).ToString)
                    DNFillDisplay.Position = frmCommonSearch.pnNetPosition
                    grVwCDDDocMaster.FocusedRowHandle = frmCommonSearch.pnNetPosition

                End With

            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Works out the target row from the current Position and shows it when it is in range. With 5
    ''' rows, Last gives 4; Next from 4 gives 5 and Prev from 0 gives -1, and both fail the range
    ''' check. Any other button type redisplays the current position.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) _
                                            Handles DNFillDisplay.ButtonClick

        Try

            Dim Lcstr As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First" : Lcstr = 0
                Case "Last" : Lcstr = moDataTable.Rows.Count - 1
                Case "Next" : Lcstr = Lcstr + 1
                Case "Prev" : Lcstr = Lcstr - 1
            End Select
            If Lcstr >= 0 And Lcstr <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(Lcstr).Item(0).ToString)
                ' The navigation is recorded only when a record was actually shown.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuCDDDocMaster)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Binds the grid to the current moDataTable and makes it read-only, so changes are made only
    ''' through the text boxes and Save.
    ''' </summary>
    Private Sub FillGrid()
        grConCDDDocMaster.DataSource = moDataTable.DefaultView
        grVwCDDDocMaster.OptionsBehavior.Editable = False
    End Sub

    Private Sub grConCDDDocMaster_Click(sender As Object, e As EventArgs) Handles grConCDDDocMaster.Click
        Dim lnPos As Integer
        ' Selection is ignored while adding or editing, so a click cannot overwrite unsaved text.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        ' The data source row index maps the clicked view row to its moDataTable row, even if the
        ' user has sorted the grid.
        lnPos = grVwCDDDocMaster.GetFocusedDataSourceRowIndex()
        If lnPos >= 0 Then
            DNFillDisplay.Position = grVwCDDDocMaster.GetFocusedDataSourceRowIndex()
            DisplayRecords(moDataTable.Rows(lnPos).Item(0).ToString)
        End If
    End Sub

    Private Sub grVwCDDDocMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwCDDDocMaster.FocusedRowChanged
        Dim lnPos As Integer
        ' Same rule as the click handler. Focus changes made by Browse and Search also pass
        ' through here.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        lnPos = grVwCDDDocMaster.GetFocusedDataSourceRowIndex()
        If lnPos >= 0 Then
            DNFillDisplay.Position = lnPos
            DisplayRecords(moDataTable.Rows(lnPos).Item(0).ToString)
        End If
    End Sub

    Private Sub frmCDDDocMaster_KeyDown(sender As Object, _
                                        e As KeyEventArgs) _
                                        Handles Me.KeyDown

        Try
            ' In add or edit mode, Escape raises frmRefresh, which asks before discarding.
            ' Otherwise P and N click the navigator's Prev and Next buttons, which runs
            ' DNFillDisplay_ButtonClick and its range check.
            If mCucat = "I" Or mCucat = "U" Then
                If e.KeyCode = Keys.Escape Then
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

    Private Sub grConCDDDocMaster_KeyDown(sender As Object, _
                                          e As KeyEventArgs) _
                                          Handles grConCDDDocMaster.KeyDown
        Try

            Dim lnPos As Integer
            ' Same guard as the other grid handlers. Without a focused row (-1) nothing changes.
            If mCucat = "I" Or mCucat = "U" Then Exit Sub
            lnPos = grVwCDDDocMaster.GetFocusedDataSourceRowIndex()
            If lnPos < 0 Then Exit Sub
            DisplayRecords(moDataTable.Rows(lnPos).Item(0).ToString)
            DNFillDisplay.Position = lnPos

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
