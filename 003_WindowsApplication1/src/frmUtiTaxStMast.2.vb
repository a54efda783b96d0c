' Maintains the tax status master table through one form: a navigator and a grid list every row,
' three text boxes show one record, and toolbar commands add, edit, delete, find, browse, export
' and save. Toolbar clicks and the Escape key become private events, so each command has exactly
' one handler. moDataTable holds the full row set loaded by FillDNFillDisplay, and the navigator
' and grid are both bound to its DefaultView, so a row index means the same record in both;
' DisplayRecords then re-reads the chosen code from the database into the text boxes. mCucat holds
' the current mode and decides which handlers react, and writes go through one stored procedure
' whose reply must start with 99 to count as success. Option Compare Text makes string comparisons
' with = and Select Case ignore case, including toolbar item names and that status prefix.
Option Compare Text
Imports ModDataCall
Imports System.Security
Public Class frmUtiTaxStMast
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the toolbar in Load and later switches its items between browsing and editing states
    ''' by passing "New", "Edit" or "Save" to LD_EnableDisableToolBar.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Cached copy of every tax status row in code order, replaced on each FillDNFillDisplay call.
    ''' Column 0 is the code, and row i here is row i of the grid and the navigator because both
    ''' bind to its DefaultView.
    ''' </summary>
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode flag: "I" while adding, "U" while editing, "D" during delete, "R" after a refresh, "X"
    ''' after save or cancel. The grid and Leave handlers act only in some modes, and the stored
    ''' procedure receives this value as the action.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Private events that give each toolbar command one handler; BarManager_ItemClick and the
    ''' Escape key raise them.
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
    ''' <summary>
    ''' Set only by the Exit command. FormClosing cancels any close while it is False, and the Leave
    ''' validators skip their checks once it is True, so no message appears while the form closes.
    ''' </summary>
    Private IsExiting As Boolean

    Public Sub New()
        ' Shows the loading indicator before the designer code runs; Load hides it again at its
        ' end.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Blocks every close, including the title-bar button and Alt+F4, until frmExit has confirmed
    ''' the close and set IsExiting.
    ''' </summary>
    Private Sub frmUtiTaxStMast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (Not IsExiting) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmUtiTaxStMast_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape goes through the refresh handler, which still asks for confirmation before
        ' clearing anything.
        If e.KeyChar() = Chr(Keys.Escape) Then
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmUtiTaxStMast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try

            Dim arrCol As ArrayList
            ''-----------------Added For Toolbar Function-----------------------------------------------------------------------------
            arrCol = New ArrayList
            ' Each entry is a caption, with & marking its access key, followed by $ and a number;
            ' LD_ToolBar receives them together with the bar manager and the bar.
            With arrCol
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, arrCol)
            ' The table must be filled before the first row's code can be shown and the grid
            ' bound. With no rows, both steps are skipped and the form stays empty.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString())
                FillGrid()
            End If
            ' Starts in browse state, with fields read-only and every toolbar item enabled except
            ' Save. frmRefresh and the Cancel branch of save restore this same state.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each mnu As Object In brMainMenu.Items
                If mnu.name() = "Save" Then
                    mnu.enabled() = False
                Else
                    mnu.enabled() = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Runs the list query and replaces moDataTable with the result. The status text must be at
    ''' least two characters long, because shorter text makes Substring throw and the call ends in
    ''' CatchOperations. A reply not starting with 99 is shown without its first two characters. An
    ''' empty result leaves the navigator on its old source, so callers check Rows.Count and clear
    ''' the grid themselves.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim lcstr As String
        Dim ErrorMsg As String
        Try
            lcstr = ""
            lcstr += " Select tblUtiTaxStatusMast.nTaxstatusCode as NTAXSTATUSCODE, "
            lcstr += " tblUtiTaxStatusMast.cTaxstatusName as CTAXSTATUSNAME, "
            lcstr += " tblUtiTaxStatusMast.cPersonalstatuscode as CPERSONALSTATUSCODE "
            lcstr += " From tblUtiTaxStatusMast tblUtiTaxStatusMast Order by tblUtiTaxStatusMast.nTaxstatusCode "
            ErrorMsg = String.Empty
            moDataTable = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), ErrorMsg)
            ' For example, a status of "99" passes, while "E1Table not found" shows "Table not
            ' found" and skips binding.
            If Not ((ErrorMsg.Trim.Substring(0, 2)) = "99") Then
                XtraMessageBox.Show(ErrorMsg.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one record by code into the three text boxes. An error reply is shown, and when no row
    ''' comes back the boxes keep their previous text.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcstr1 As String
            Dim ErrorMsg1 As String
            Dim moDataReader As DataTable
            lcstr1 = ""

            ' VB treats an empty string as equal to Nothing, so both "" and Nothing end the call
            ' here. A cancelled search or browse relies on this.
            If Lcstr = Nothing Then
                Exit Sub
            End If
            lcstr1 = ""
            lcstr1 += " Select tblUtiTaxStatusMast.nTaxstatusCode as nTaxstatuscode, "
            lcstr1 += " tblUtiTaxStatusMast.cTaxstatusName as cTaxstatusName, "
            lcstr1 += " tblUtiTaxStatusMast.cPersonalstatuscode as cPersonalstatuscode "
            lcstr1 += " From tblUtiTaxStatusMast tblUtiTaxStatusMast "
            ' The key goes through Val, so only a number reaches the WHERE clause: "42" queries
            ' code 42, "42abc" also queries 42, and "abc" queries code 0.
            lcstr1 += " Where tblUtiTaxStatusMast.nTaxstatusCode =  " & CStr(Val(Lcstr))
            ErrorMsg1 = String.Empty
            moDataReader = LD_DataTable(lcstr1, gcUserId, gcUserPass, gcDataString(0), ErrorMsg1)
            If Not ((ErrorMsg1.Trim.Substring(0, 2)) = "99") Then
                XtraMessageBox.Show(ErrorMsg1.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            If moDataReader.Rows.Count = 0 Then Exit Sub


            ntxtStatusCode.text = Trim(moDataReader.Rows(0).Item("nTaxstatuscode").ToString())
            ctxtStatusName.text = Trim(moDataReader.Rows(0).Item("cTaxstatusName").ToString())
            ctxtPersonalCode.text = Trim(moDataReader.Rows(0).Item("cPersonalstatuscode").ToString())

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches toolbar clicks by item name to the matching private event; because of Option
    ''' Compare Text, "save" would also match "Save".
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
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Add mode needs the add role. It clears the fields and locks Refresh, Exit and the navigator,
    ''' so the user leaves the mode only through Save; the grid handlers also ignore selection while
    ''' mCucat is "I".
    ''' </summary>
    Private Sub frmUtiTaxStMast_frmAdd() Handles Me.frmAdd
        If Not (CheckRole("TAXSTATUSADD", " ")) Then Exit Sub
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each mnu As Object In brMainMenu.Items
            If mnu.name() = "Refresh" Or mnu.name() = "Exit" Then
                mnu.enabled() = False
            End If
        Next
        DNFillDisplay.Enabled = False

        ntxtStatusCode.Text = ""
        ntxtStatusCode.Focus()

    End Sub

    ''' <summary>
    ''' The browse query orders rows by code just as moDataTable does, and the code relies on this
    ''' when it applies the returned pnNetPosition directly to both the navigator and the grid. An
    ''' empty return string means nothing was picked, and the form is left as it is.
    ''' </summary>
    Private Sub frmUtiTaxStMast_frmBrowse() Handles Me.frmBrowse
        Dim loBrowse As New FrmCommonBrowse
        Dim lcstr As String
        Dim lnerrornumber As Integer

        lcstr = ""
        lcstr += " Select tblUtiTaxStatusMast.nTaxstatusCode as ""Tax-Status Code"" ,"
        lcstr += " tblUtiTaxStatusMast.cTaxstatusName as ""Tax Status Name"", "
        lcstr += " tblUtiTaxStatusMast.cPersonalstatuscode as ""Personal Status Code"" "
        lcstr += " from tblUtiTaxStatusMast tblUtiTaxStatusMast Order by tblUtiTaxStatusMast.nTaxstatusCode "
        With loBrowse
            .pcBrowFormCap = "Browse : Tax Status Master Details"
            .pcColWidth = "100,200"
            .pcBrowQuery = lcstr
            .pcBrowseInputString = "nTaxstatusCode"
            .ShowDialog(Me)
            If (.pcBrowRetString = String.Empty) Then
            Else
                DisplayRecords(loBrowse.pcBrowRetString)
                DNFillDisplay.Position = .pnNetPosition
                grVwUTITaxMaster.FocusedRowHandle = .pnNetPosition
            End If

        End With
    End Sub

    ''' <summary>
    ''' Delete requires the delete role, a non-empty table and a Yes answer. It then sends the
    ''' current text box values with action "D" to the same procedure Save uses. On success it
    ''' reloads the table and shows the first remaining row. When no rows remain, the grid is
    ''' unbound explicitly, because FillDNFillDisplay and FillGrid leave old sources in place when
    ''' the table is empty.
    ''' </summary>
    Private Sub frmUtiTaxStMast_frmDelete() Handles Me.frmDelete
        If Not (CheckRole("TAXSTATUSDEL", " ")) Then Exit Sub
        If (moDataTable.Rows.Count = 0) Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            WaitForm.Instance("Deleting...", Me) = True
            mCucat = "D"
            Dim lcErrStr, lcresult As String
            Dim larrInputParam As ArrayList
            Dim lcinputparam() As String
            larrInputParam = New ArrayList
            With larrInputParam
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("intaxstatuscode¥I¥N¥" & ntxtStatusCode.Text)
                .Add("ictaxstatusname¥I¥C¥" & ctxtStatusName.Text.Trim())
                .Add("icpersonalstatuscode¥I¥C¥" & ctxtPersonalCode.Text.Trim())
            End With
            lcresult = LD_ExecProcedure("ZENSATRO.SP_UTITAXSTATUSMAST", larrInputParam, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            ' The reply is split on "~". On failure, only the first part is shown, minus its
            ' two-character status, and the form keeps its current state.
            lcinputparam = Split(lcresult, "~")
            If Not (lcresult.Substring(0, 2)) = "99" Then
                XtraMessageBox.Show(lcinputparam(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            FillDNFillDisplay()
            If mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            If moDataTable.Rows.Count <> 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString())
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConUTITaxMaster.DataSource = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edit mode keeps the code box disabled, because the code identifies the row sent to the
    ''' procedure; only the name and the personal code can change. It needs the edit role and at
    ''' least one loaded row.
    ''' </summary>
    Private Sub frmUtiTaxStMast_frmEdit() Handles Me.frmEdit
        If Not (CheckRole("TAXSTATUSEDIT", " ")) Then Exit Sub
        If (moDataTable.Rows.Count > 0) Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each mnu As Object In brMainMenu.Items
                If mnu.name() = "Refresh" Or mnu.name() = "Exit" Then
                    mnu.enabled() = False
                End If
            Next
            ntxtStatusCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtStatusName.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' IsExiting must be set before Close, or FormClosing cancels the close. Before closing, five
    ''' entries on the main menu are enabled again.
    ''' </summary>
    Private Sub frmUtiTaxStMast_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuutitaxsubstatus.Enabled = True
            End With

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Refresh discards any unsaved input, returns to browse state and reloads from the database.
    ''' It then shows the first row, or unbinds the grid when the table is empty.
    ''' </summary>
    Private Sub frmUtiTaxStMast_frmRefresh() Handles Me.frmRefresh
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each mnu As Object In brMainMenu.Items
                If mnu.name() = "Save" Then
                    mnu.enabled() = False
                Else
                    mnu.enabled() = True
                End If
            Next

            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0)(0).ToString())
                FillGrid()
            Else
                grConUTITaxMaster.DataSource = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Save asks Yes, No or Cancel. Yes validates the input and then writes it with the current
    ''' mode. No returns to editing. Cancel drops the input and goes back to browse state at the
    ''' focused grid row.
    ''' </summary>
    Private Sub frmUtiTaxStMast_frmSave() Handles Me.frmSave
        Dim lResult As String
        Dim lcErrStr, lcresult As String
        Dim larrInputParam As ArrayList
        Dim ler As Integer
        lResult = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If lResult = DialogResult.Yes Then

            Dim lcinputparam() As String

            ' Each check stops at the first failure and puts focus on the box at fault; nothing is
            ' sent until every check passes.
            If Code_NoJunk(ctxtPersonalCode.Text) = True Then
                XtraMessageBox.Show("Master Code Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPersonalCode.Focus()
                Exit Sub
            End If
            ' The non-empty test guards Substring(0, 1), which throws on empty text. For example,
            ' "3 Resident" is rejected and "Resident 3" passes.
            If (ctxtStatusName.Text.Trim <> Nothing) Then
                If IsNumeric(ctxtStatusName.Text.Trim().Substring(0, 1)) = True Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStatusName.Focus()
                    Exit Sub
                End If
            End If

            If Code_NoJunk(ctxtStatusName.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtStatusName.Focus()
                Exit Sub
            End If

            If Code_NoJunk(ctxtPersonalCode.Text) = True Then
                XtraMessageBox.Show("Personal Status Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPersonalCode.Focus()
                Exit Sub
            End If
            If Code_NoJunk(ctxtStatusName.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtStatusName.Focus()
                Exit Sub
            End If

            Dim lcstr, lcErrmsg As String
            Dim loComm As New clsValidate
            lcErrmsg = ""
            lcstr = " "
            lcstr += " Select upper(trim(tbllducccategory.cucccategorydesc)) as ""Name"" "
            lcstr += " from tbllducccategory@cmldlink "
            ' Both sides are trimmed and upper-cased before comparing, and single quotes are
            ' doubled so that a value like Non'Res becomes the single literal 'NON''RES'. An empty
            ' reply from GetRecord counts as no match and blocks the save; F2 on the name box
            ' opens a picker that fills in a name.
            lcstr += " Where upper(trim(tbllducccategory.cucccategorydesc)) = '" & UCase(ctxtStatusName.Text.Trim()).Replace("'", "''") & "'"
            lcErrmsg = loComm.GetRecord(lcstr)
            If lcErrmsg = "" Then
                XtraMessageBox.Show("Invalid City Name, Press F2 For Help", Me.Text)
                ctxtStatusName.Focus()
                Exit Sub
            End If

            WaitForm.Instance("Saving...", Me) = True
            larrInputParam = New ArrayList
            With larrInputParam
                .Add("oresult¥O¥C¥")
                ' mCucat is "I" after Add or "U" after Edit here, so the same parameter list
                ' serves both insert and update requests.
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("intaxstatuscode¥I¥N¥" & ntxtStatusCode.Text)
                .Add("ictaxstatusname¥I¥C¥" & ctxtStatusName.Text.Trim())
                .Add("icpersonalstatuscode¥I¥C¥" & ctxtPersonalCode.Text.Trim())
            End With
            lcresult = LD_ExecProcedure("ZENSATRO.SP_UTITAXSTATUSMAST", larrInputParam, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            lcinputparam = Split(lcresult, "~")
            ' A reply not starting with 99 is an error: its first ~ part, minus two characters, is
            ' shown and the form stays in edit mode. Otherwise, everything after the first two
            ' characters is shown as the confirmation.
            If Not (lcresult.Substring(0, 2)) = "99" Then
                XtraMessageBox.Show(lcinputparam(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcresult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            ' After a successful write, the table and grid are reloaded and the saved code is
            ' shown again. Mode "X" then lets grid and navigator selection drive the display once
            ' more.
            FillDNFillDisplay()
            DisplayRecords(ntxtStatusCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
            mCucat = "X"

        ElseIf lResult = DialogResult.No Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' The code box becomes editable again only when the pending action is an insert; an
            ' edit keeps it locked.
            ntxtStatusCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf lResult = DialogResult.Cancel Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each mnu As Object In brMainMenu.Items
                If (mnu.name = "Save") Then
                    mnu.enabled = False
                Else
                    mnu.enabled = True
                End If
            Next
            ' After reloading, the grid row that had focus is shown again when the grid reports
            ' one; a negative index falls back to row 0.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                Dim lnRowindex As Integer

                lnRowindex = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
                If lnRowindex >= 0 Then
                    DNFillDisplay.Position = (grVwUTITaxMaster.GetFocusedDataSourceRowIndex())
                    DisplayRecords(moDataTable.Rows(lnRowindex)(0).ToString())
                Else
                    DNFillDisplay.Position = 0
                    DisplayRecords(moDataTable.Rows(0)(0).ToString())
                End If
                FillGrid()
            End If

            DNFillDisplay.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Find opens the search dialog with two searchable fields. Its return string is ¥-separated
    ''' with the code first, so "7¥..." shows code 7. A returned position of 0 makes the code find
    ''' the grid row by matching the code in the NTAXSTATUSCODE column; any other position is
    ''' applied directly to both the navigator and the grid.
    ''' </summary>
    Private Sub frmUtiTaxStMast_frmFind() Handles Me.frmFind
        Dim lcSearchString As String
        Dim loSearch As New frmCommonSearch
        Dim ColArray() As String
        Dim lnId As Integer = 0
        With loSearch
            .pcSearchFormCap = "Find : Tax Status Master Details "
        End With
        lcSearchString = " "
        lcSearchString += " Select tblUtiTaxStatusMast.nTaxstatusCode as ""Tax-Status Code"" , "
        lcSearchString += " tblUtiTaxStatusMast.cTaxstatusName as ""Tax-Status Name"", "
        lcSearchString += " tblUtiTaxStatusMast.cPersonalstatuscode as ""Per.Status Code"" "
        lcSearchString += " From tblUtiTaxStatusMast tblUtiTaxStatusMast "
        pHelpon = ""

        With loSearch
            .pcColWidth = "100,200,80"
            .Height = 348
            .SearchSQL = lcSearchString
            .OrderBy = "Order by tblUtiTaxStatusMast.nTaxstatusCode"
            .SearchFiledsList = "TaxStatus Code§tblUtiTaxStatusMast.nTaxstatusCode¥Tax Status Name§tblUtiTaxStatusMast.cTaxstatusName"
            .ShowDialog(Me)
        End With

        ColArray = Split(loSearch.pcSearchRetString, "¥")
        ' An empty return string gives one empty element, which DisplayRecords ignores, and Val
        ' turns it into 0 for lnId.
        DisplayRecords(ColArray(0))

        lnId = Val(ColArray(0).ToString())
        If loSearch.pnNetPosition = 0 Then
            Dim ind As Integer = GetRowHandleByColumnValue(Me.grVwUTITaxMaster, "NTAXSTATUSCODE", lnId)
            ' Integer.MinValue is the not-found result, and in that case the grid focus stays
            ' where it was.
            If Not ind = Integer.MinValue Then
                grVwUTITaxMaster.FocusedRowHandle = ind
            End If
        Else
            DNFillDisplay.Position = loSearch.pnNetPosition
            grVwUTITaxMaster.FocusedRowHandle = loSearch.pnNetPosition
        End If


    End Sub

    ''' <summary>
    ''' Works out the target row for the navigator buttons: First goes to 0, Last to Count-1, and
    ''' Next and Prev step by one from the current position; other buttons keep the position. The
    ''' target is used only when it lies within 0..Count-1, so Next at position 4 of 5 rows gives 5
    ''' and nothing changes. The navigate action is logged in either case.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim lnposition As Integer
            Dim lcstring As String
            lnposition = DNFillDisplay.Position
            lcstring = e.Button.ButtonType.ToString()
            If lcstring = "First" Then
                lnposition = 0
            ElseIf lcstring = "Last" Then
                lnposition = moDataTable.Rows.Count - 1
            ElseIf lcstring = "Next" Then
                lnposition = lnposition + 1
            ElseIf lcstring = "Prev" Then
                lnposition = lnposition - 1
            End If

            If lnposition >= 0 And lnposition < moDataTable.Rows.Count Then
                DisplayRecords(moDataTable.Rows(lnposition)(0).ToString())
                grVwUTITaxMaster.FocusedRowHandle = lnposition
            End If
            '----------- Added for LD Audit Trail ------------------------------------------------------------
            With frmMenu
                ' The audit entry is recorded against the same main-menu item that the Menu
                ' property returns.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, .mnuutitaxsubstatus)
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens the bulk-master dialog for this kind of master. A non-empty chosen name replaces
    ''' the box text, and the list and grid are reloaded whether or not a name came back. The shared
    ''' F1 handler below also handles KeyDown for this box, so both handlers run.
    ''' </summary>
    Private Sub ctxtStatusName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtStatusName.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim fm As New frmAddBulkMasters
                fm.mcoption = "UTITAXSTATUS"
                fm.ShowDialog(Me)
                If fm.pcutimastername <> "" Then
                    sender.Text = fm.pcutimastername
                End If
                FillDNFillDisplay()
                FillGrid()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the name only in add or edit mode, and not while exiting. A blank name, a name
    ''' starting with a digit or a name with junk characters shows an error and pulls focus back;
    ''' Save repeats the digit and junk checks.
    ''' </summary>
    Private Sub ctxtStatusName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtStatusName.Leave
        If (IsExiting) Then
            Exit Sub
        End If
        If (mCucat = "I") Or (mCucat = "U") Then
            If ctxtStatusName.Text.Trim() = "" Then
                XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtStatusName.Focus()
            Else
                If (IsNumeric(ctxtStatusName.Text.Trim().Substring(0, 1)) = True) Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtStatusName.Focus()
                    Exit Sub
                Else
                    If Code_NoJunk(ctxtStatusName.Text) = True Then
                        XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtStatusName.Focus()
                        Exit Sub
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' In add mode, the code must be non-blank, free of junk characters and not yet used. On any
    ''' failure, focus returns to the code box.
    ''' </summary>
    Private Sub ntxtStatusCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ntxtStatusCode.Leave
        If (IsExiting) Then
            Exit Sub
        End If
        If (mCucat = "I") Then
            If ntxtStatusCode.Text.Trim() = "" Then
                XtraMessageBox.Show("Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ntxtStatusCode.Focus()
            Else
                If Code_NoJunk(ntxtStatusCode.Text) = True Then
                    XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    XtraMessageBox.Show("Code Cannot be Negative", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtStatusCode.Focus()
                Else
                    ' A False result means the code is already used or could not be checked. The
                    ' message has been shown and focus returned to the field.
                    If TaxStatusCodeExist(ntxtStatusCode.Text) = False Then
                        ntxtStatusCode.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared F1 handler for the three input boxes: the sender's control name picks the help topic,
    ''' opened from the help file next to the executable.
    ''' </summary>
    Private Sub ctxtPersonalCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtPersonalCode.KeyDown, ntxtStatusCode.KeyDown, ctxtStatusName.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "ntxtStatusCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2383")
                    Case "ctxtStatusName"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2384")
                    Case "ctxtPersonalCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2385")
                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' In add or edit mode, a blank personal code or one with junk characters is refused and focus
    ''' is put back on the box.
    ''' </summary>
    Private Sub ctxtPersonalCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtPersonalCode.Leave
        If (IsExiting) Then
            Exit Sub
        End If

        If (mCucat = "I") Or (mCucat = "U") Then
            If ctxtPersonalCode.Text.Trim() = "" Then
                XtraMessageBox.Show("Personal Status Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPersonalCode.Focus()
            ElseIf Code_NoJunk(ctxtPersonalCode.Text) = True Then
                XtraMessageBox.Show("Personal Status Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPersonalCode.Focus()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True when no row has this code, and False after warning when one does or the lookup
    ''' fails. The Integer parameter converts the masked text, e.g. "00042" becomes 42. Blank text is
    ''' ruled out before the only call.
    ''' </summary>
    Public Function TaxStatusCodeExist(ByVal nTaxStatusCode As Integer) As Boolean
        Dim lcErrStr As String = String.Empty
        Dim lcstr As Object
        lcstr = ""
        lcstr &= " Select tblUtiTaxStatusMast.nTaxstatusCode as nTaxstatuscode "
        lcstr &= " From tblUtiTaxStatusMast tblUtiTaxStatusMast "
        ' The parameter is an Integer, so the concatenated WHERE clause always contains a plain
        ' number.
        lcstr &= " Where tblUtiTaxStatusMast.nTaxstatusCode = " & nTaxStatusCode
        Dim dt As DataTable = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
        If Not ((lcErrStr.Trim.Substring(0, 2)) = "99") Then
            XtraMessageBox.Show(lcErrStr.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ntxtStatusCode.Focus()
            Return False
        End If
        If dt.Rows.Count > 0 Then
            XtraMessageBox.Show("Master Code Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ntxtStatusCode.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Binds the grid, read-only, to the same moDataTable view that the navigator uses. With no
    ''' rows it leaves the previous source in place, so callers unbind the grid themselves.
    ''' </summary>
    Private Sub FillGrid()
        grVwUTITaxMaster.ColumnPanelRowHeight = 30
        If Not moDataTable Is Nothing Then
            If moDataTable.Rows.Count > 0 Then
                Me.grConUTITaxMaster.DataSource = moDataTable.DefaultView()
                Me.grVwUTITaxMaster.OptionsBehavior.Editable = False
                SetGridFeatures(grVwUTITaxMaster)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the focused grid row in the text boxes, except in add or edit mode, where it would
    ''' overwrite what is being typed. GetFocusedDataSourceRowIndex is negative when no data row is
    ''' focused, and then nothing changes.
    ''' </summary>
    Private Sub grConUTITaxMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConUTITaxMaster.Click
        If (mCucat = "I") Or (mCucat = "U") Then
            Exit Sub
        End If
        Dim lnRowindex As Integer

        lnRowindex = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
        If lnRowindex >= 0 Then
            DNFillDisplay.Position = (grVwUTITaxMaster.GetFocusedDataSourceRowIndex())
            DisplayRecords(moDataTable.Rows(lnRowindex)(0).ToString())
        End If

    End Sub

    ''' <summary>
    ''' Keeps the navigator position and the text boxes in step with the grid focus, under the same
    ''' add and edit mode guard as the click handler.
    ''' </summary>
    Private Sub grVwUTITaxMaster_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTITaxMaster.FocusedRowChanged
        If mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        End If
        Dim lnrowindex As Integer
        lnrowindex = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
        If lnrowindex >= 0 Then
            DNFillDisplay.Position = lnrowindex
            DisplayRecords(moDataTable.Rows(lnrowindex)(0).ToString())
        End If

    End Sub

    ''' <summary>
    ''' Runs the list query again with display column names and opens the result as a spreadsheet;
    ''' nothing opens when the query returns no rows or Nothing.
    ''' </summary>
    Private Sub frmUtiTaxStMast_frmExcel() Handles Me.frmExcel
        Try
            Dim lcSelect As String = ""
            Dim lcstr As String = ""

            lcSelect = ""
            lcSelect += " Select tblUtiTaxStatusMast.nTaxstatusCode as ""Tax-Status Code"" ,"
            lcSelect += " tblUtiTaxStatusMast.cTaxstatusName as ""Tax Status Name"", "
            lcSelect += " tblUtiTaxStatusMast.cPersonalstatuscode as ""Personal Status Code"" "
            lcSelect += " from tblUtiTaxStatusMast tblUtiTaxStatusMast Order by tblUtiTaxStatusMast.nTaxstatusCode "

            Dim ldt As DataTable = GetDataTable(lcSelect)
            If Not ldt Is Nothing Then
                If ldt.Rows.Count > 0 Then
                    FrmSpreadSheet.ShowDocument(ldt, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When this form is maximized, the main menu's logo and motto controls are sent behind other
    ''' controls.
    ''' </summary>
    Private Sub frmUtiTaxStMast_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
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
    ''' P and N step through records by clicking the navigator's Prev and Next buttons, and F1 opens
    ''' the form's help topic. All three keys work only outside add and edit mode.
    ''' </summary>
    Private Sub frmUtiTaxStMast_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If Not mCucat = "I" And Not mCucat = "U" Then
            If (e.KeyCode = Keys.P) Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf (e.KeyCode = Keys.N) Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf (e.KeyCode = Keys.F1) Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2993")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the text boxes in step with the grid after key presses, under the same mode guard as
    ''' the click handler.
    ''' </summary>
    Private Sub grConUTITaxMaster_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grConUTITaxMaster.KeyDown
        If (mCucat = "I") Or (mCucat = "U") Then
            Exit Sub
        End If
        Dim lnRowindex As Integer

        lnRowindex = grVwUTITaxMaster.GetFocusedDataSourceRowIndex()
        If lnRowindex >= 0 Then
            DNFillDisplay.Position = (grVwUTITaxMaster.GetFocusedDataSourceRowIndex())
            DisplayRecords(moDataTable.Rows(lnRowindex)(0).ToString())
        End If
    End Sub

    ''' <summary>
    ''' Exposes the main-menu entry for this form through IMenuDetails; the navigator's audit entry
    ''' uses the same item.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuutitaxsubstatus
        End Get
    End Property

End Class
