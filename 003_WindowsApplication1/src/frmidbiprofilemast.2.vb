' Keeps a table of profiles (ID, name, remarks) on a Windows form. On load it reads every row of
' tblidbiprofile into moDataTable, shows the first row in the text boxes, and binds the same table
' to a navigator and a read-only grid. Toolbar clicks go through BarManager_ItemClick, which
' raises one private event per action. Each event's handler changes the mode in mCucat, locks or
' unlocks the editors and toolbar items, and reloads data. Saves and deletes both call one stored
' procedure with mCucat and the three field values, and only a reply starting with "99" counts as
' success. The form closes only after Exit sets IsExiting.
Option Compare Text
Imports DevExpress.XtraEditors
Public Class frmidbiprofilemast

#Region "Private Delegate Of Form Class View"


    ''' <summary>
    ''' Each toolbar action has its own private event. BarManager_ItemClick raises it, and a Handles
    ''' Me.&lt;event&gt; method in this class handles it, so a handler can also be started directly
    ''' with RaiseEvent, as the Escape key does for refresh.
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

    Private Delegate Sub frmExitEventHandler()
    Private Event frmExit As frmExitEventHandler

    Private Delegate Sub frmExcelEventHandler()
    Private Event frmExcel As frmExcelEventHandler

#End Region

#Region "Private Variable Of Form"

    ''' <summary>
    ''' Helper objects and the cached profile list; frmExit sets all three to Nothing just before
    ''' closing.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds every profile row in ID order. FillDNFillDisplay replaces it, and the navigator, the
    ''' grid and every row-index lookup read from it, so positions in the navigator and grid must
    ''' match its row order.
    ''' </summary>
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Private WithEvents GridControl As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' Current mode flag. Add sets "I", Edit "U", Delete "D", Refresh and Escape "R", and the No
    ''' and Cancel answers in Save set "X". Save and Delete pass it to the stored procedure, and the
    ''' Leave and KeyDown handlers check it for "I" and "U".
    ''' </summary>
    Private mCucat As String
    ''' <summary>
    ''' Set to True only by frmExit after the user confirms. It lets FormClosing go ahead and stops
    ''' the Leave validators from showing messages while the form shuts down.
    ''' </summary>
    Private IsExiting As Boolean


#End Region

#Region "Events of form"

    Public Sub New()

        ' Shows the wait form before the designer controls are built. The Load handler hides it
        ' again when loading succeeds.
        WaitForm.Instance("Loading...", Me) = True

        InitializeComponent()

    End Sub

    Private Sub frmidbiprofilemast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close that was not started by the confirmed Exit action, such as Alt+F4, is
        ' cancelled here.
        If Not IsExiting Then e.Cancel = True

    End Sub

    Private Sub frmidbiprofilemast_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Option Compare Text affects only string comparisons, so this test matches the Escape
        ' character exactly. The refresh handler still asks for confirmation first.
        If e.KeyChar = Chr(Keys.Escape) Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmidbiprofilemast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form is also pinned to the top-left corner of its parent area.
        moLdcommFunc.LD_DisableCloseButton((Me.Handle()))
        Top = 0
        Left = 0

        Try

            Dim LoArrButtons As New ArrayList
            With LoArrButtons
                ' The number after "$" lines up with the imgNORBENOProfileMaster positions. For
                ' example, 0 is ADD.png, 3 is LD_SAVE.png and 7 is the exit image.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            ' Builds the toolbar items from the list above. The handlers in this file later find
            ' those items by their Name, such as "Save" or "Exit".
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, LoArrButtons)

            ' Loads the table first, because the next step reads row 0 and the grid binding needs
            ' moDataTable filled.
            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then

                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()

            End If

            ' Starts in view mode: the editors are locked, and every toolbar item is enabled
            ' except Save.
            moLdcommFunc.LD_EnableChange(Me, False)

            Dim LoMenuItem As Object
            For Each LoMenuItem In brMainMenu.Items
                If LoMenuItem.name = "Save" Then
                    LoMenuItem.enabled = False
                Else
                    LoMenuItem.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the whole profile list into moDataTable and binds its view to the navigator. Load,
    ''' Delete, Refresh and the Save paths call it after each change.
    ''' </summary>
    Private Sub FillDNFillDisplay()

        Try

            Dim Lcerrstr As String = ""
            Dim LcSqlQuery As String = ""

            LcSqlQuery += " Select tblidbiprofile.cProfileid as CPROFILEID,tblidbiprofile.cProfilename as CPROFILENAME, "
            LcSqlQuery += " tblidbiprofile.cRemarks as CREMARKS from tblidbiprofile tblidbiprofile "
            LcSqlQuery += " Order by tblidbiprofile.cProfileid "

            moDataTable = ModDataCall.LD_DataTable(LcSqlQuery, gcUserId, gcUserPass, gcDataString(0), Lcerrstr)

            ' A reply not starting with "99" counts as failure: its text from the third character
            ' on is shown, and the old binding stays. A reply shorter than two characters makes
            ' Substring throw, which ends up in the Catch below.
            If Lcerrstr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(Lcerrstr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' With zero rows the navigator keeps its previous DataSource, so the row-count checks
            ' in the callers decide what happens next.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the three text boxes by re-reading one profile by its ID, so the boxes show the stored
    ''' values rather than the cached row.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim LcSqlQuery As String = ""

            ' In VB, comparing a String to Nothing is also True for "", so an empty ID returns
            ' here without querying. For example, a cancelled search that passes "" ends here.
            If Lcstr = Nothing Then
                Exit Sub
            End If

            Dim Lcerrstr As String = ""
            LcSqlQuery = ""


            LcSqlQuery += " Select tblidbiprofile.cProfileid as cProfileid, "
            LcSqlQuery += " tblidbiprofile.cProfilename as cProfileName, "
            LcSqlQuery += " tblidbiprofile.cRemarks as cRemarks "
            ' Quotes are doubled so the ID can sit inside the SQL literal: O'Neil becomes
            ' 'O''Neil'. Both sides are trimmed, so stored IDs with padding still match.
            LcSqlQuery += " from tblidbiprofile tblidbiprofile Where Trim(tblidbiprofile.cProfileid) = '" & Lcstr.Trim().Replace("'", "''") & "' "


            Dim LoDT As DataTable
            LoDT = ModDataCall.LD_DataTable(LcSqlQuery, gcUserId, gcUserPass, gcDataString(0), Lcerrstr)

            ' Unlike FillDNFillDisplay, this method shows the error and carries on to the row
            ' check.
            If Lcerrstr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(Lcerrstr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            ' If no row matches, the text boxes keep what they showed before.
            If LoDT.Rows.Count = 0 Then
                Exit Sub
            End If

            ctxtProfileID.Text = Trim(LoDT(0)("cProfileid").ToString)
            ctxtProfileName.Text = Trim(LoDT(0)("cProfileName").ToString)
            ctxtRemarks.Text = Trim(LoDT(0)("cRemarks").ToString)


        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try
            ' Option Compare Text makes these name matches case-insensitive.
            Select Case e.Item.Name
                Case "Add"
                    RaiseEvent frmAdd()
                Case "Edit"
                    RaiseEvent frmEdit()
                Case "Save"
                    RaiseEvent frmSave()
                Case "Refresh"
                    RaiseEvent frmRefresh()
                Case "Delete"
                    RaiseEvent frmDelete()
                Case "Browse"
                    RaiseEvent frmBrowse()
                Case "Search"
                    RaiseEvent frmFind()
                Case "Exit"
                    RaiseEvent frmExit()
                Case "Excel"
                    RaiseEvent frmExcel()
            End Select
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to insert mode: the fields are cleared and unlocked, and navigation is blocked
    ''' until Save resolves the edit.
    ''' </summary>
    Private Sub frmidbiprofilemast_frmAdd() Handles Me.frmAdd

        Dim LoMenuItem As Object

        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

        For Each LoMenuItem In brMainMenu.Items
            ' Refresh and Exit are turned off so the user can't leave insert mode without going
            ' through Save's Yes, No or Cancel.
            If LoMenuItem.name = "Refresh" Or LoMenuItem.name = "Exit" Then
                LoMenuItem.enabled = False
            End If
        Next

        DNFillDisplay.Enabled = False
        ctxtProfileName.Text = ""

        ctxtProfileID.Focus()

    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog on the query below, which has three columns matched by the
    ''' three widths. The dialog returns the picked ID in pcBrowRetString and its row index in
    ''' pnNetPosition.
    ''' </summary>
    Private Sub frmidbiprofilemast_frmBrowse() Handles Me.frmBrowse

        Dim Loform As New FrmCommonBrowse
        Dim LcSqlQuery As String

        LcSqlQuery = ""
        LcSqlQuery += " Select tblNorbenoProfile.cProfileId as ""Profile-ID"",tblNorbenoProfile.cProfileName as ""Profile Name"", "
        LcSqlQuery += " tblNorbenoProfile.cRemarks as ""Remarks"" from tblNorbenoProfile tblNorbenoProfile Order by tblNorbenoProfile.cProfileId "

        With Loform
            .pcBrowFormCap = "Browse : NORBENO-Profile Master Details"
            .pcColWidth = "100,200,300"
            .pcBrowQuery = LcSqlQuery
            .pcBrowseInputString = "cProfileId"
            .ShowDialog(Me)

            ' An empty return string means nothing was picked, so the displayed record and
            ' position stay as they were.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If

            DisplayRecords(Loform.pcBrowRetString)

            ' The navigator and grid are moved to the dialog's row index, so that index has to
            ' match the row order of moDataTable.
            DNFillDisplay.Position = .pnNetPosition
            grVwNORBENOProfileMaster.FocusedRowHandle = .pnNetPosition

        End With

    End Sub

    ''' <summary>
    ''' Deletes the profile shown in the text boxes. It sends the same five-entry parameter list as
    ''' Save, with mCucat set to "D".
    ''' </summary>
    Private Sub frmidbiprofilemast_frmDelete() Handles Me.frmDelete
        Dim Lcerrstr As String

        ' An empty cached list means there is nothing to delete. The ID in the text box is not
        ' checked here.
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

            mCucat = "D"
            WaitForm.Instance("Deleting...", Me) = True

            Dim arrLcParam As New ArrayList
            With arrLcParam
                ' Each entry is a ¥-separated string ending in its value. The first entry's value
                ' part is empty, and the other four carry the mode and the trimmed text box
                ' values.
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icprofileid¥I¥C¥" & ctxtProfileID.Text.Trim)
                .Add("icprofilename¥I¥C¥" & ctxtProfileName.Text.Trim)
                .Add("icremarks¥I¥C¥" & ctxtRemarks.Text.Trim)
            End With


            WaitForm.Instance("Loading...") = False
            Lcerrstr = CStr(LD_ExecProcedure("ZENSATRO.SP_IDBIPROFILEMAST", arrLcParam, gcUserId, gcUserPass, gcDataString(0), 1))

            Dim LcsingArr() As String
            ' The reply is split on "~". On failure, only the text before the first "~" is shown,
            ' minus its two-character prefix.
            LcsingArr = Split(Lcerrstr, "~", , CompareMethod.Text)


            If Lcerrstr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(LcsingArr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The list is reloaded before the controls are reset, so the next row shown is one
            ' that still exists.
            FillDNFillDisplay()

            ' mCucat is still "D" here, because nothing between the procedure call and this check
            ' changes it.
            If mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            ' With rows left, the first one is shown and the grid is rebound. With none, the grid
            ' is unbound so it stops showing the deleted row.
            If moDataTable.Rows.Count <> 0 Then

                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConNORBENOProfileMaster.DataSource = Nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' Enters update mode only when profiles exist. The ID box stays locked so the key passed to
    ''' the procedure can't change, and the navigator is disabled until Save resolves the edit.
    ''' </summary>
    Private Sub frmidbiprofilemast_frmEdit() Handles Me.frmEdit
        Dim LoMenuItem As Object

        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")


            For Each LoMenuItem In brMainMenu.Items
                If LoMenuItem.name = "Refresh" Or LoMenuItem.name = "Exit" Then
                    LoMenuItem.enabled = False
                End If
            Next
            ctxtProfileID.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtProfileName.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' On a confirmed exit, it re-enables the menu entries on frmMenu and closes. IsExiting is set
    ''' first, so FormClosing lets the close through and the Leave checks stay quiet.
    ''' </summary>
    Private Sub frmidbiprofilemast_frmExit() Handles Me.frmExit

        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            IsExiting = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoProfile.Enabled = True

            End With
            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            moDataTable = Nothing
            Me.Close()
        Else
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' After confirmation, it discards any edit: the fields are cleared and locked, every toolbar
    ''' item except Save is enabled, the list is reloaded, and its first row is shown.
    ''' </summary>
    Private Sub frmidbiprofilemast_frmRefresh() Handles Me.frmRefresh
        Dim LoMenuItem As Object

        If Not XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            Exit Sub
        End If

        mCucat = "R"

        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)

        For Each LoMenuItem In brMainMenu.Items
            If LoMenuItem.name = "Save" Then
                LoMenuItem.enabled = False
            Else
                LoMenuItem.enabled = True
            End If
        Next

        FillDNFillDisplay()

        If moDataTable.Rows.Count > 0 Then
            DNFillDisplay.Enabled = True
            DisplayRecords(moDataTable.Rows(0)(0).ToString)
        End If

    End Sub

    ''' <summary>
    ''' Save asks a three-way question. Yes validates and calls the procedure with the current
    ''' mCucat, No goes back to editing, and Cancel throws the edit away and returns to view mode.
    ''' </summary>
    Private Sub frmidbiprofilemast_frmSave() Handles Me.frmSave
        Dim Lcerrstr As String
        Dim LoMenuItem As Object
        Dim LcsingArr() As String

        Dim lcbuttClicked As String = CStr(XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel))

        ' The reply is compared to the DialogResult numbers: 6 is Yes, 7 is No, 2 is Cancel.
        If lcbuttClicked = 6 Then

            ' Code_NoJunk returning True is treated as junk found, so a True result blocks the
            ' save.
            If Code_NoJunk(ctxtProfileID.Text) Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileID.Focus()
                Exit Sub
            End If
            ' The blank check comes first because Substring(0, 1) throws on an empty string. A
            ' name such as "1abc" is rejected, but a blank name gets past this check.
            If ctxtProfileName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtProfileName.Text.Trim.Substring(0, 1)) = True Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileName.Focus()
                    Exit Sub
                End If
            End If

            If Code_NoJunk(ctxtProfileName.Text) Then
                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileName.Focus()
                Exit Sub
            End If

            WaitForm.Instance("Saving...", Me) = True

            Dim arrLcParam As New ArrayList
            With arrLcParam

                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icprofileid¥I¥C¥" & ctxtProfileID.Text.Trim)
                .Add("icprofilename¥I¥C¥" & ctxtProfileName.Text.Trim)
                .Add("icremarks¥I¥C¥" & ctxtRemarks.Text.Trim)
            End With

            WaitForm.Instance("Loading...") = False
            Lcerrstr = CStr(LD_ExecProcedure("ZENSATRO.SP_IDBIPROFILEMAST", arrLcParam, gcUserId, gcUserPass, gcDataString(0), 1))

            LcsingArr = Split(Lcerrstr, "~", , CompareMethod.Text)

            ' On failure, the form stays in edit mode so the user can correct the fields and save
            ' again.
            If Lcerrstr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(LcsingArr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If


            ' On success, the whole reply after the "99" prefix is shown, including any "~" parts.
            XtraMessageBox.Show(Lcerrstr.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)

            FillDNFillDisplay()
            ' The record is re-read by the ID just saved, so the text boxes show the stored values
            ' after the reload.
            DisplayRecords(ctxtProfileID.Text)
            FillGrid()

            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True

        ElseIf lcbuttClicked = 7 Then

            moLdcommFunc.LD_EnableChange(Me, True)
            ' No returns to editing. The ID box is unlocked again only when the edit started as an
            ' insert. After that, mCucat is "X", so the Leave validators stop checking.
            ctxtProfileID.Enabled = IIf(mCucat = "I", True, False)
            mCucat = "X"
        ElseIf lcbuttClicked = 2 Then
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each LoMenuItem In brMainMenu.Items
                If LoMenuItem.name = "Save" Then
                    LoMenuItem.enabled = False
                Else
                    LoMenuItem.enabled = True
                End If
            Next

            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then

                Dim lnFocusRow As Integer

                ' Cancel brings back the grid's focused row if there is one. A negative index
                ' means no data row is focused, so row 0 is shown instead.
                lnFocusRow = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex
                If lnFocusRow >= 0 Then
                    DNFillDisplay.Position = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex
                    DisplayRecords(moDataTable.Rows(lnFocusRow)(0).ToString)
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
    ''' Opens the shared search dialog. Its return string is split on "¥", and the first part is
    ''' taken as the profile ID to show.
    ''' </summary>
    Private Sub frmidbiprofilemast_frmFind() Handles Me.frmFind

        Dim LcSqlQry As String
        Dim Loform As New frmCommonSearch
        Dim LoDataArr() As String

        With Loform
            .pcSearchFormCap = "Find : NORBENO-Profile Master Details "
            LcSqlQry = ""
            LcSqlQry += " Select tblNorbenoProfile.cProfileId as ""Profile-ID"",tblNorbenoProfile.cProfileName as ""Profile Name"", "
            LcSqlQry += " tblNorbenoProfile.cRemarks as ""Remarks"" from tblNorbenoProfile tblNorbenoProfile "
            pHelpon = ""


            .pcColWidth = "100,200,300"
            .Height = 348
            .SearchSQL = LcSqlQry
            .OrderBy = "Order by tblNorbenoProfile.cProfileId"
            .SearchFiledsList = "Profile ID§tblNorbenoProfile.cProfileId¥Profile Name§tblNorbenoProfile.cProfileName"
            .ShowDialog(Me)
        End With
        LoDataArr = Split(Loform.pcSearchRetString, "¥", , CompareMethod.Text)
        ' If the dialog returns nothing, Split gives a single "" element, and DisplayRecords
        ' returns at once without changing anything.
        DisplayRecords(LoDataArr(0))

        ' A position of 0 is handled by looking up the grid row by its CPROFILEID value.
        ' Integer.MinValue is treated as no match, and in that case the focus stays where it was.
        If Loform.pnNetPosition = 0 Then
            Dim LnRowHand As Integer = 0
            LnRowHand = GetRowHandleByColumnValue(grVwNORBENOProfileMaster, "CPROFILEID", LoDataArr(0))
            If LnRowHand <> Integer.MinValue Then
                grVwNORBENOProfileMaster.FocusedRowHandle = LnRowHand
            End If

        Else
            DNFillDisplay.Position = Loform.pnNetPosition
            grVwNORBENOProfileMaster.FocusedRowHandle = Loform.pnNetPosition
        End If

    End Sub

    ''' <summary>
    ''' Exports the profile list to the spreadsheet form. A Nothing table or an empty one opens
    ''' nothing.
    ''' </summary>
    Private Sub frmidbiprofilemast_frmExcel() Handles Me.frmExcel
        Try
            Dim LcSqlQuery As String = ""
            Dim Lcerrstr As String = ""

            LcSqlQuery = ""
            LcSqlQuery += " Select tblNorbenoProfile.cProfileId as ""Profile-ID"",tblNorbenoProfile.cProfileName as ""Profile Name"", "
            LcSqlQuery += " tblNorbenoProfile.cRemarks as ""Remarks"" from tblNorbenoProfile tblNorbenoProfile Order by tblNorbenoProfile.cProfileId "

            Dim ldt As DataTable
            ldt = GetDataTable(LcSqlQuery)

            If Not (ldt Is Nothing) Then

                If ldt.Rows.Count > 0 Then

                    Call FrmSpreadSheet.ShowDocument(ldt, Me, True)

                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmidbiprofilemast_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        ' Only the maximized state does anything: the logo controls on frmMenu are sent to the
        ' back. The Minimized and Normal branch changes nothing.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            With frmMenu
            End With

        End If
    End Sub

    Private Sub frmidbiprofilemast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' P and N step the navigator, and F1 opens a help topic, but none of these work in insert
        ' or update mode. With Option Compare Text, the mode test ignores case.
        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2994")
            End If
        End If
    End Sub

    Private Sub GrpAgentMaster_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GrpAgentMaster.Paint

    End Sub

#End Region

#Region "Navigational buttons options"

    ''' <summary>
    ''' Turns a navigator button into a new row index. For example, with 5 rows Last gives 4, and
    ''' Prev at position 0 gives -1.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)

        Try

            Dim LnCurrentPosition As Integer
            LnCurrentPosition = DNFillDisplay.Position()

            Select Case e.Button.ButtonType.ToString
                Case "First"
                    LnCurrentPosition = 0
                Case "Last"
                    LnCurrentPosition = moDataTable.Rows.Count - 1
                Case "Next"
                    LnCurrentPosition = LnCurrentPosition + 1
                Case "Prev"
                    LnCurrentPosition = LnCurrentPosition - 1
            End Select

            ' Indexes outside 0 to Count-1 are ignored, so Next on the last row and Prev on the
            ' first do nothing. A valid index shows that row and moves the grid focus to match.
            If LnCurrentPosition >= 0 And LnCurrentPosition <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(LnCurrentPosition)(0).ToString)
                grVwNORBENOProfileMaster.FocusedRowHandle = LnCurrentPosition
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

#Region "Index Change Event"

    ''' <summary>
    ''' F1 in any of the three text boxes opens the help topic for that box, chosen by the sender's
    ''' Name, from the help file in the startup folder.
    ''' </summary>
    Private Sub ctxtProfileName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtProfileID.KeyDown, ctxtProfileName.KeyDown, ctxtRemarks.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Dim LoTempObj As Object
                LoTempObj = sender.name
                If LoTempObj = "ctxtProfileID" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2386")

                ElseIf LoTempObj = "ctxtProfileName" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2387")

                ElseIf LoTempObj = "ctxtRemarks" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2388")

                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

#Region "Index change Event"
    ''' <summary>
    ''' Runs only in insert or update mode. It checks, in order, that the name is not blank, doesn't
    ''' start with a digit and has no junk, and it shows the first failure and puts focus back on
    ''' the box.
    ''' </summary>
    Private Sub ctxtProfileName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtProfileName.Leave

        If IsExiting Then Exit Sub

        If mCucat = "I" Or mCucat = "U" Then

            If ctxtProfileName.Text.Trim = "" Then
                XtraMessageBox.Show("Master Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileName.Focus()
            ElseIf IsNumeric(ctxtProfileName.Text.Trim.Substring(0, 1)) = True Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileName.Focus()
            ElseIf Code_NoJunk(ctxtProfileName.Text) Then
                XtraMessageBox.Show("Master Name Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileName.Focus()
            End If
        End If
    End Sub

    Private Sub ctxtProfileId_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtProfileID.Leave

        If IsExiting Then Exit Sub

        ' The ID is checked only in insert mode, because Edit locks the box. A taken ID also puts
        ' focus back, after ProfileIdExist has shown its own message.
        If mCucat = "I" Then

            If ctxtProfileID.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("Master Code Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileID.Focus()
            ElseIf Code_NoJunk(ctxtProfileID.Text) Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileID.Focus()
            ElseIf Not ProfileIdExist(ctxtProfileID.Text) Then

                ctxtProfileID.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this returns True when no trimmed ID matches, meaning the ID is free. When
    ''' the ID is already used, it shows a message, focuses the ID box and returns False.
    ''' </summary>
    Function ProfileIdExist(ByVal cProfileID As String) As Boolean

        Dim LcerrStr As String = ""
        Dim LcSqlQuery As Object = ""
        Dim LoDt As DataTable

        LcSqlQuery &= " Select tblidbiprofile.cProfileId as cProfileId from tblidbiprofile tblidbiprofile "
        LcSqlQuery &= " Where Trim(tblidbiprofile.cProfileId) = '" & cProfileID.Trim.Replace("'", "''") & "' "

        LoDt = ModDataCall.LD_DataTable(LcSqlQuery, gcUserId, gcUserPass, gcDataString(0), LcerrStr)

        If LoDt.Rows.Count > 0 Then
            XtraMessageBox.Show("Profile-ID Already Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtProfileID.Focus()
            Return False
        Else

            Return True

        End If

    End Function


#End Region

#Region "GridControl clicks & Activity Events"
    ''' <summary>
    ''' Binds the grid to the same view as the navigator and makes it read-only, so changes happen
    ''' only through the text boxes and Save.
    ''' </summary>
    Private Sub FillGrid()
        grConNORBENOProfileMaster.DataSource = moDataTable.DefaultView
        grVwNORBENOProfileMaster.OptionsBehavior.Editable = False
    End Sub
    Private Sub grConNORBENOProfileMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConNORBENOProfileMaster.Click
        Dim lnFocusRow As Integer

        ' The data-source row index is used directly as a row of moDataTable. No sort or filter is
        ' set on its DefaultView, so the two stay in step even if the grid sorts its display.
        lnFocusRow = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex
        If lnFocusRow >= 0 Then
            DNFillDisplay.Position = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex
            DisplayRecords(moDataTable.Rows(lnFocusRow)(0).ToString)
        End If

    End Sub

    ''' <summary>
    ''' Fires for keyboard moves and for code that sets FocusedRowHandle. It keeps the navigator
    ''' position and the text boxes on the newly focused row, and ignores negative indexes.
    ''' </summary>
    Private Sub grVwNORBENOProfileMaster_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwNORBENOProfileMaster.FocusedRowChanged
        Dim lnFocusRow As Integer

        lnFocusRow = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex
        If lnFocusRow >= 0 Then
            DNFillDisplay.Position = lnFocusRow
            DisplayRecords(moDataTable.Rows(lnFocusRow)(0).ToString)
        End If

    End Sub

#End Region

End Class
