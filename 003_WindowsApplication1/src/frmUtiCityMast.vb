' Maintains the SAT_UTICITYMAST city table, where each row is a numeric code and a name, through a
' grid, a data navigator and two entry boxes. Toolbar clicks raise private events, and handlers in
' this class pick those events up, so add, edit, save, refresh, browse, search, print and close
' all run on the same form. Every read reloads DtUtiCityMaster, and the grid, the navigator
' position and the entry boxes are all kept in step with that one table. The mode in
' mcInsertUpdate decides whether grid and navigator moves may overwrite the boxes, and a save must
' follow an add or edit that set the mode. Option Compare Text makes the string = comparisons and
' Select Case matches in this file ignore case, so a menu item named "mnufind" still matches the
' "mnuFind" case.
Option Compare Text
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Image
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common
Public Class frmUtiCityMast
    Implements IMenuDetails

    ''' <summary>
    ''' Toolbar helper that builds the menu bar from a list of item names and switches items on or
    ''' off per action.
    ''' </summary>
    Dim RefToolBar As New LDToolBar
    ''' <summary>
    ''' Cached result of the code-and-name list query, ordered by code; the grid, the navigator and
    ''' each row lookup by index read from it.
    ''' </summary>
    Dim DtUtiCityMaster As New DataTable
    Dim ObjUtiCityMaster As New LDcommonFunctions
    ''' <summary>
    ''' Current entry mode: PUBLIC_CONST_EDIT while a new record is being added,
    ''' PUBLIC_CONST_DEBITNOTE_INSERT while an existing one is edited, and view or refresh values
    ''' otherwise. Grid, navigator and key handlers check it so that entered text is not replaced
    ''' while typing.
    ''' </summary>
    Private mcInsertUpdate As String

    ''' <summary>
    ''' These private events are raised only from this form and are handled by the Capture and
    ''' Record methods below, which lets the toolbar and the keys share one entry point per action.
    ''' </summary>
    Private Event Add()
    Private Event Edit()
    Private Event UpdateData()
    Private Event RefreshData()
    Private Event Saveee()
    Private Event BrowseCapture()
    Private Event Search()
    Private Event CloseForm()
    Private Event Printdata()

    ''' <summary>
    ''' Stays False until the user confirms a close; FormClosing cancels every close while it is
    ''' False, and the name box's Leave checks run only while it is False.
    ''' </summary>
    Private mbSuperUser As Boolean

    Private Property GridControl() As Object

    ''' <summary>
    ''' The wait form is shown before the designer builds the controls and is hidden at the end of
    ''' Load.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        WaitForm.Instance("Please Wait", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmUtiCityMast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing by any route other than the confirmed close action is refused, because only
        ' FormClose sets the flag first.
        If mbSuperUser = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmUtiCityMast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Esc: it asks to refresh, which sets view mode and drops any pending add or
        ' edit once confirmed.
        If e.KeyChar = Chr(27) Then
            RaiseEvent RefreshData()
        End If
    End Sub

    ''' <summary>
    ''' Builds the toolbar, loads the list, shows the first record read-only, and leaves every
    ''' toolbar item except Save enabled.
    ''' </summary>
    Private Sub frmUtiCityMast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The window close button is disabled, so the Close menu item is the route that sets
        ' mbSuperUser and lets FormClosing through.
        ObjUtiCityMaster.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        Try
            ' Names of the toolbar items LD_ToolBar is asked to create for this form.
            Dim MenuList As New ArrayList

            With MenuList

                .Add("mnuClose")


                .Add("mnuSave")
                .Add("mnudelete")
                .Add("mnuAdd")
                .Add("mnuEdit")


                .Add("mnufind")


                .Add("mnuRefresh")


                .Add("mnuPrint")

            End With

            RefToolBar.LD_ToolBar(Me, brMainMenu, Bar1, MenuList)

            FillDisp()

            ' With an empty table the boxes and grid stay blank, but the toolbar setup below still
            ' runs.
            If DtUtiCityMaster.Rows.Count > 0 Then
                TieTextFields(DtUtiCityMaster.Rows(0).Item(0).ToString)
                DisplayGrid()
            End If

            ObjUtiCityMaster.LD_EnableChange(Me, False)


            ' View mode: nothing has been changed yet, so Save is the one item switched off.
            For Each obj In Me.brMainMenu.Items

                If obj.Name = "mnuSave" Then
                    obj.Enabled = False
                Else
                    obj.Enabled = True
                End If

            Next

            WaitForm.Instance("Please Wait", Nothing) = False

        Catch ex As Exception
            MessageBox(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads DtUtiCityMaster with every code and name ordered by code and binds it to the
    ''' navigator; callers read the refreshed table straight afterwards.
    ''' </summary>
    Private Sub FillDisp()
        Try
            Dim StrMsg As String = ""
            Dim StrBrowquery As String = ""

            StrBrowquery += "SELECT"
            StrBrowquery += "  NCITYCODE ,CCITYNAME FROM SAT_UTICITYMAST ORDER BY NCITYCODE"

            ' When encryption is on, CONST_LOG plus a random Rnd value in [0, 1) is appended and
            ' stored in GINT_LOG, the plain text is logged, and the query is passed on encrypted;
            ' the same steps appear before every query in this form.
            If GSTR_ENCRYPTION = CONST_ENCRYPTION Then
                GINT_LOG = Rnd()
                StrBrowquery += CONST_LOG & GINT_LOG
                Logger.WriteLog(LogCategory.Trace, "Qyery:" & StrBrowquery)
                StrBrowquery = CommonCryptoEngine.EncryptSql(StrBrowquery, ENCRYPTION_KEY)
                Logger.WriteLog(LogCategory.Trace, "EncryptedQyery: " & StrBrowquery)
            End If

            DtUtiCityMaster = ResultTable(StrBrowquery, GSTR_CONSTRING, GSTR_DBTYPE, GSTR_DBNAME(0), StrMsg, GSTR_ENCRYPTION)

            ' The status returned through StrMsg starts with a two-character tag; when it differs
            ' from PUBLIC_CONST_ERROR_TAG, the text from the fourth character on is shown and the
            ' binding is skipped. An empty status would make Substring(0, 2) throw, and the Catch
            ' would report it.
            If StrMsg.Trim.Substring(0, 2) <> PUBLIC_CONST_ERROR_TAG Then
                DevExpress.XtraEditors.XtraMessageBox.Show(StrMsg.Substring(3).Trim, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The navigator keeps its previous source when the table comes back empty.
            If DtUtiCityMaster.Rows.Count > 0 Then
                DNFillDisplay.DataSource = DtUtiCityMaster.DefaultView
            End If
        Catch ex As Exception
            MessageBox(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Loads one record by code and copies its code and name into the two entry boxes; it reads the
    ''' database again rather than the cached table.
    ''' </summary>
    Private Sub TieTextFields(ByVal CityCode As String)
        Try
            '========INITIALISE VARIABLES
            Dim StrMsg As String = ""
            Dim DtUtiCityMaster1 As DataTable
            Dim StrBrowQuery As String = ""
            ' In Visual Basic an empty string equals Nothing, so an empty code returns here
            ' without a query.
            If CityCode = Nothing Then
                Exit Sub
            End If

            StrBrowQuery = "" 'To select populate value from the database to the Screen
            StrBrowQuery += "SELECT * FROM SAT_UTICITYMAST WHERE "
            ' Val keeps only the leading number, so the SQL gets a numeric literal: " 12ab"
            ' becomes 12, and text with no leading digits becomes 0.
            StrBrowQuery += " NCITYCODE = " & Val(CityCode.Trim) & ""
            If GSTR_ENCRYPTION = CONST_ENCRYPTION Then
                GINT_LOG = Rnd()
                StrBrowQuery += CONST_LOG & GINT_LOG
                Logger.WriteLog(LogCategory.Trace, "Qyery:" & StrBrowQuery)
                StrBrowQuery = CommonCryptoEngine.EncryptSql(StrBrowQuery, ENCRYPTION_KEY)
                Logger.WriteLog(LogCategory.Trace, "EncryptedQyery: " & StrBrowQuery)
            End If

            DtUtiCityMaster1 = ResultTable(StrBrowQuery, GSTR_CONSTRING, GSTR_DBTYPE, GSTR_DBNAME(0), StrMsg, GSTR_ENCRYPTION)

            ' Unlike FillDisp, a tag mismatch here shows the message and still goes on to the row
            ' check.
            If StrMsg.Trim.Substring(0, 2) <> PUBLIC_CONST_ERROR_TAG Then
                DevExpress.XtraEditors.XtraMessageBox.Show(StrMsg.Substring(3).Trim, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK)
            End If

            ' With no matching row the boxes keep whatever they held before.
            If DtUtiCityMaster1.Rows.Count = 0 Then Exit Sub

            '========FILL CONTROLS
            Me.ntxtUTICityCode.Text = Trim(DtUtiCityMaster1(0).Item("NCITYCODE").ToString)
            Me.ctxtUTICityName.Text = Trim(DtUtiCityMaster1(0).Item("CCITYNAME").ToString)

        Catch ex As Exception

            MessageBox(ex, Me)

        End Try

    End Sub

    ''' <summary>
    ''' Maps toolbar item names to the private events; a name that has no case does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "mnuAdd"

                    RaiseEvent Add()

                Case "mnuEdit"

                    RaiseEvent Edit()

                Case "mnuSave"

                    RaiseEvent Saveee()

                Case "mnuRefresh"

                    RaiseEvent RefreshData()

                Case "mnuClose"

                    RaiseEvent CloseForm()

                Case "mnuUpdate"

                    RaiseEvent UpdateData()

                Case "mnuBrowseCapture"

                    RaiseEvent BrowseCapture()

                Case "mnuFind"

                    RaiseEvent Search()

                Case "mnuPrint"

                    RaiseEvent Printdata()

            End Select
        Catch ex As Exception
            MessageBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new record: after the LD_SaveAlert check it clears and unlocks the boxes, sets the
    ''' add mode, and blocks Refresh, Close and the navigator until Save ends the entry.
    ''' </summary>
    Private Sub AddCapture() Handles Me.Add
        Dim StrQuery As String = ""
        Dim StrMsg As String = ""

        ' LD_SaveAlert returning False cancels the action before any control changes.
        If LD_SaveAlert(StrQuery, StrMsg) = False Then Exit Sub

        ObjUtiCityMaster.LD_ClearControls(Me)

        ' PUBLIC_CONST_EDIT is the add mode here; the code box's Leave handler checks for
        ' duplicates only in this mode.
        mcInsertUpdate = PUBLIC_CONST_EDIT

        ObjUtiCityMaster.LD_EnableChange(Me, True)

        RefToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "mnuadd")


        For Each obj In Me.brMainMenu.Items

            If obj.Name = "mnuRefresh" Or obj.Name = "mnuClose" Then
                obj.Enabled = False
            End If

        Next

        ' A disabled navigator cannot move the position and load another record into the boxes
        ' during entry.
        DNFillDisplay.Enabled = False

        ctxtUTICityName.Text = ""
        ntxtUTICityCode.Focus()

    End Sub

    ''' <summary>
    ''' Confirms, then sends the two box values to the stored procedure with the update mode,
    ''' reloads the list, and returns to read-only view showing the first row.
    ''' </summary>
    Private Sub UpdateCapture() Handles Me.UpdateData

        Dim StrQuery As String = "SELECT CCITYNAME FROM SAT_UTICITYMAST "
        Dim StrMsg As String = ""

        If LD_SaveAlert(StrQuery, StrMsg) = False Then Exit Sub

        ' With no rows there is nothing to update, so the user is told and the method stops.
        If Me.DtUtiCityMaster.Rows.Count = 0 Then

            DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_NO_EDIT, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK)
            Exit Sub

        End If
        If DevExpress.XtraEditors.XtraMessageBox.Show(" Do you want to Edit ?", "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

            WaitForm.Instance("Updating Please Wait", Me) = True
            mcInsertUpdate = PUBLIC_CONST_UPDATE

            ' Each parameter is its name with the value joined straight on, for example
            ' "@nCityCode" & "15" gives "@nCityCode15"; "@cOption" carries no value. The splitting
            ' is done inside SaveTable.
            Dim arr As New ArrayList
            Dim retValue As String
            Dim manip() As String

            With arr
                .Add("@cOption")
                .Add("@cInsertUpdate" & mcInsertUpdate)
                .Add("@nCityCode" & ntxtUTICityCode.Text)
                .Add("@cCityName" & ctxtUTICityName.Text.Trim)
            End With

            retValue = SaveTable("Sat_Uti_CityMast_Spr", arr, GSTR_CONSTRING, GSTR_DBTYPE, GSTR_DBNAME(0), 1)

            WaitForm.Instance("Please Wait", Nothing) = False
            ' The reply is split on "|"; its first two characters are the status tag, and the text
            ' after them in the first part is the message.
            manip = Split(retValue, "|", , CompareMethod.Text)

            ' A reply whose tag differs from PUBLIC_CONST_ERROR_TAG is shown and ends the method,
            ' leaving the form in its current state.
            If retValue.Substring(0, 2) <> PUBLIC_CONST_ERROR_TAG Then

                DevExpress.XtraEditors.XtraMessageBox.Show(manip(0).Substring(2), "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK)

                Exit Sub
            End If
            arr.Clear()

            Me.FillDisp()


            If mcInsertUpdate = PUBLIC_CONST_UPDATE Then

                DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_SAVE_SUCCESS, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK)

            End If

            ' Save is turned off again and the boxes are cleared and locked before the first row
            ' is shown again.
            RefToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "mnuSave")
            ObjUtiCityMaster.LD_ClearControls(Me)
            ObjUtiCityMaster.LD_EnableChange(Me, False)
            If Me.DtUtiCityMaster.Rows.Count <> 0 Then
                TieTextFields(Me.DtUtiCityMaster.Rows(0).Item(0).ToString)
                DisplayGrid()
                DNFillDisplay.Enabled = True
            Else

                ' When the reloaded table is empty the grid is unbound so it no longer shows stale
                ' rows.
                Me.grConUTICityMaster.DataSource = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts editing the shown record: the name box unlocks and the code box stays locked, because
    ''' the code identifies the row the save will change.
    ''' </summary>
    Private Sub EditCapture() Handles Me.Edit
        Dim StrQuery, StrMsg As String

        StrQuery = "SELECT CCITYNAME FROM SAT_UTICITYMAST "
        StrMsg = ""

        If LD_SaveAlert(StrQuery, StrMsg) = False Then
            Exit Sub
        End If
        If Me.DtUtiCityMaster.Rows.Count > 0 Then

            ' PUBLIC_CONST_DEBITNOTE_INSERT is the edit mode; the grid and navigator handlers and
            ' the name Leave checks test for it.
            mcInsertUpdate = PUBLIC_CONST_DEBITNOTE_INSERT
            ObjUtiCityMaster.LD_EnableChange(Me, True)
            RefToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "mnuEdit")
            For Each obj In Me.brMainMenu.Items

                If obj.Name = "mnuRefresh" Or obj.Name = "mnuClose" Then
                    obj.Enabled = False
                End If

            Next

            ntxtUTICityCode.Enabled = False
            DNFillDisplay.Enabled = False

            ctxtUTICityName.Focus()

        Else

            ' An empty table leaves nothing to edit, so only a notice is shown and the mode is not
            ' changed.
            Dim check As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_NO_EDIT, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' Asks Yes, No or Cancel. Yes validates the boxes and saves through the stored procedure using
    ''' the current mode. No (7) reopens the boxes and keeps the mode. Cancel (2) drops the entry,
    ''' reloads the list and shows the focused or first row.
    ''' </summary>
    Private Sub SaveCapture() Handles Me.Saveee

        Dim Answer As String = DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_YOU_WANT_TO_ADDNEW_RECORD, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.YesNoCancel)
        Dim objval As clsValidate
        Dim cQuery As String
        Dim result As String
        Dim arr As ArrayList
        Dim retValue As String
        Dim manip() As String

        Select Case Answer
            Case Windows.Forms.DialogResult.Yes

                ' When FunLength reports True for the code, nothing is saved and focus returns to
                ' the code box.
                If FunLength(ntxtUTICityCode.Text) Then
                    Dim checkz As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Valid City Code", "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ntxtUTICityCode.Focus()
                Else
                    If ctxtUTICityName.Text.Trim <> Nothing Then
                        ' A name whose first non-blank character is a digit is refused, so "9
                        ' Town" fails while "Town 9" passes.
                        If (IsNumeric(ctxtUTICityName.Text.Trim.Substring(0, 1))) = True Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_NO_NUMERIC, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ctxtUTICityName.Focus()
                            Exit Sub
                        End If
                    End If

                    If FunLength(ctxtUTICityName.Text) Then
                        Dim check As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_NAME_OUT_OF_LENGTH, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtUTICityName.Focus()
                    Else

                        objval = New clsValidate
                        result = ""

                        ' Looks for a sat_Master 'Utilitymaster' entry whose condition matches the
                        ' upper-cased name. Quotes are doubled, so O'Neil becomes O''NEIL inside
                        ' the literal.
                        cQuery = "Select "
                        cQuery += "cAlias id from sat_Master "
                        cQuery += "where cMasterName ='Utilitymaster' "
                        cQuery = cQuery & "and  CCONDITION=UCASE('" & Replace(UCase(ctxtUTICityName.Text.Trim), "'", "''") & "')  "
                        If GSTR_ENCRYPTION = CONST_ENCRYPTION Then
                            GINT_LOG = Rnd()
                            cQuery += CONST_LOG & GINT_LOG
                            Logger.WriteLog(LogCategory.Trace, "Qyery:" & cQuery)
                            cQuery = CommonCryptoEngine.EncryptSql(cQuery, ENCRYPTION_KEY)
                            Logger.WriteLog(LogCategory.Trace, "EncryptedQyery: " & cQuery)
                        End If

                        result = objval.GetRecord(cQuery, CInt(GSTR_ENCRYPTION))
                        ' An empty GetRecord result stops the save, shows a notice and keeps the
                        ' user in the name box.
                        If result = "" Then
                            Dim ch As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Query Fired in SAT-Master", Me.Text)

                            ctxtUTICityName.Focus()
                        Else

                            WaitForm.Instance("Saving Please Wait", Me) = True

                            arr = New ArrayList

                            With arr
                                .Add("@cOption")
                                ' The mode set by AddCapture or EditCapture is passed as the
                                ' insert/update flag, so a save without a prior add or edit sends
                                ' whatever mode was last set.
                                .Add("@cInsertUpdate" & mcInsertUpdate)
                                .Add("@nCityCode" & ntxtUTICityCode.Text)
                                .Add("@cCityName" & ctxtUTICityName.Text.Trim)
                            End With

                            retValue = SaveTable("Sat_Uti_CityMast_Spr", arr, GSTR_CONSTRING, GSTR_DBTYPE, GSTR_DBNAME(0), 1)

                            WaitForm.Instance("Please Wait", Nothing) = False


                            manip = Split(retValue, "|", , CompareMethod.Text)

                            ' A reply whose tag differs from PUBLIC_CONST_ERROR_TAG is shown and
                            ' the form stays in entry mode, so the user can correct and save
                            ' again.
                            If retValue.Substring(0, 2) <> PUBLIC_CONST_ERROR_TAG Then

                                DevExpress.XtraEditors.XtraMessageBox.Show(manip(0).Substring(2), "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK)

                            Else
                                Dim check As DialogResult
                                ' The reply text after the tag is shown before the list reloads,
                                ' and the saved code is then loaded back into the boxes.
                                check = DevExpress.XtraEditors.XtraMessageBox.Show(retValue.Substring(2), "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK)
                                arr.Clear()
                                Me.FillDisp()
                                TieTextFields(ntxtUTICityCode.Text)
                                DisplayGrid()
                                RefToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "mnuSave")
                                ObjUtiCityMaster.LD_EnableChange(Me, False)
                                DNFillDisplay.Enabled = True
                                ' The return to view mode comes last, once the refresh is done;
                                ' from here on grid and navigator moves update the boxes again.
                                mcInsertUpdate = PUBLIC_CONST_VIEW

                            End If
                        End If
                    End If
                End If
            ' DialogResult.No is 7.
            Case 7

                ObjUtiCityMaster.LD_EnableChange(Me, True)
                ' The mode is kept; the code box reopens only for a new record, since an existing
                ' code is the key and stays locked.
                ntxtUTICityCode.Enabled = IIf(mcInsertUpdate = PUBLIC_CONST_EDIT, True, False)
            ' DialogResult.Cancel is 2; the entry is dropped and the form returns to view.
            Case 2
                mcInsertUpdate = PUBLIC_CONST_MENU_RefreshQuery

                ObjUtiCityMaster.LD_ClearControls(Me)
                ObjUtiCityMaster.LD_EnableChange(Me, False)
                For Each obj In Me.brMainMenu.Items

                    If obj.Name = "mnuSave" Then
                        obj.Enabled = False
                    Else
                        obj.Enabled = True
                    End If

                Next
                FillDisp()


                If DtUtiCityMaster.Rows.Count > 0 Then
                    ' The grid's focused data-source index picks the row; a negative index means
                    ' no row is focused, so the first row is used.
                    Dim pnindex As Integer = Me.grVwUTICityMaster.GetFocusedDataSourceRowIndex()
                    If pnindex >= 0 Then
                        Me.DNFillDisplay.Position = Me.grVwUTICityMaster.GetFocusedDataSourceRowIndex()
                        TieTextFields(DtUtiCityMaster.Rows(pnindex)(0).ToString)
                    Else
                        Me.DNFillDisplay.Position = 0
                        TieTextFields(DtUtiCityMaster.Rows(0)(0).ToString)
                    End If
                    DisplayGrid()
                End If

                '@nnavigator is enabled to avoid the disabling of navigator due to empty record when add option is selected
                DNFillDisplay.Enabled = True
        End Select

    End Sub

    ''' <summary>
    ''' Asks before closing; on Yes it sets mbSuperUser so FormClosing lets the close through, then
    ''' re-enables the main menu items before closing.
    ''' </summary>
    Private Sub FormClose() Handles Me.CloseForm
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Close ?", "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mbSuperUser = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuuticitymast.Enabled = True
            End With
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' On confirmation returns to view mode, clears and locks the boxes, reloads the list and shows
    ''' the first row; the grid is not rebound here.
    ''' </summary>
    Private Sub RefreshCapture() Handles Me.RefreshData
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to Refresh ?", "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            mcInsertUpdate = PUBLIC_CONST_VIEW
            ObjUtiCityMaster.LD_ClearControls(Me)
            ObjUtiCityMaster.LD_EnableChange(Me, False)
            For Each obj In Me.brMainMenu.Items

                If obj.Name = "mnuSave" Then
                    obj.Enabled = False
                Else
                    obj.Enabled = True
                End If

            Next
            FillDisp()
            If DtUtiCityMaster.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                TieTextFields(DtUtiCityMaster.Rows(0)(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 and shows a notice when a row with this code already exists, and -1 when none does
    ''' or the count query returns no row.
    ''' </summary>
    Public Function CityCodeExist(ByVal nCityCode As Integer) As Integer
        Dim QString As String = "" : Dim dt As DataTable
        Dim cQuery As Object
        cQuery = ""
        cQuery &= "Select Count(NCITYCODE) From SAT_UTICITYMAST  "
        cQuery &= " Where NCITYCODE =" & nCityCode
        If GSTR_ENCRYPTION = CONST_ENCRYPTION Then
            GINT_LOG = Rnd()
            cQuery &= CONST_LOG & GINT_LOG
            Logger.WriteLog(LogCategory.Trace, "Qyery:" & cQuery)
            cQuery = CommonCryptoEngine.EncryptSql(cQuery, ENCRYPTION_KEY)
            Logger.WriteLog(LogCategory.Trace, "EncryptedQyery: " & cQuery)
        End If
        dt = ResultTable(cQuery, GSTR_CONSTRING, GSTR_DBTYPE, GSTR_DBNAME(0), QString, GSTR_ENCRYPTION)
        ' Val treats an empty or non-numeric count as 0, which counts as not found.
        If dt.Rows.Count > 0 AndAlso Val(dt.Rows(0)(0).ToString) > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_EXIST_CODE, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ntxtUTICityCode.Focus()
            Return 0
        Else
            Return -1
        End If


    End Function

    ''' <summary>
    ''' Binds the cached table to the grid read-only and applies the shared layout; an empty or
    ''' missing table leaves the grid binding unchanged.
    ''' </summary>
    Private Sub DisplayGrid()

        '*******Setting Row Height*******'
        grVwUTICityMaster.ColumnPanelRowHeight = 30
        If Not DtUtiCityMaster Is Nothing Then
            If DtUtiCityMaster.Rows.Count > 0 Then
                Me.grConUTICityMaster.DataSource = Me.DtUtiCityMaster.DefaultView
                Me.grVwUTICityMaster.OptionsBehavior.Editable = False

                cFill_GridLayout(grVwUTICityMaster)
            End If
        End If

    End Sub

    ''*******Description**********
    ''*This event is used to populate the textboxes whenever it gains focus
    ''*******Developer Comments*******
    Private Sub DisplayGrid_Click(sender As Object, e As EventArgs) Handles grConUTICityMaster.Click
        ' Grid clicks are ignored in add and edit modes so they cannot replace what the user
        ' typed.
        If mcInsertUpdate = PUBLIC_CONST_EDIT Or mcInsertUpdate = PUBLIC_CONST_DEBITNOTE_INSERT Then
            Exit Sub
        End If

        ' The focused data-source index is used directly as the row index into DtUtiCityMaster.
        Dim ngrvindex As Integer = Me.grVwUTICityMaster.GetFocusedDataSourceRowIndex()

        If ngrvindex >= 0 Then
            Me.DNFillDisplay.Position = Me.grVwUTICityMaster.GetFocusedDataSourceRowIndex()

            TieTextFields(DtUtiCityMaster.Rows(ngrvindex)(0).ToString)
        End If

    End Sub

    ''' <summary>
    ''' Keeps the navigator position and the boxes in step with the grid's focused row, outside add
    ''' and edit modes.
    ''' </summary>
    Private Sub DisplayGrid_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwUTICityMaster.FocusedRowChanged
        If mcInsertUpdate = PUBLIC_CONST_EDIT Or mcInsertUpdate = PUBLIC_CONST_DEBITNOTE_INSERT Then
            Exit Sub
        End If

        Dim ngrvindex As Integer = Me.grVwUTICityMaster.GetFocusedDataSourceRowIndex()

        If ngrvindex >= 0 Then
            Me.DNFillDisplay.Position = ngrvindex
            TieTextFields(DtUtiCityMaster.Rows(ngrvindex)(0).ToString)
        End If

    End Sub

    ''*************************************' 
    ''********Browse Form Connection*******'
    ''************************************'
    Private Sub BrowseRecord() Handles Me.BrowseCapture
        ' Opens the shared browse dialog over the code list; the chosen code and its position come
        ' back through pcBrowRetString and pnNetPosition.
        Dim objUtiCityMastBrowse As New FrmCommonBrowse
        Dim cQuery As String

        cQuery = ""
        cQuery += "SELECT"
        cQuery += "  NCITYCODE ,CCITYNAME FROM SAT_UTICITYMAST ORDER BY NCITYCODE"
        If GSTR_ENCRYPTION = CONST_ENCRYPTION Then
            GINT_LOG = Rnd()
            cQuery += CONST_LOG & GINT_LOG
            Logger.WriteLog(LogCategory.Trace, "Qyery:" & cQuery)
            cQuery = CommonCryptoEngine.EncryptSql(cQuery, ENCRYPTION_KEY)
            Logger.WriteLog(LogCategory.Trace, "EncryptedQyery: " & cQuery)
        End If
        With objUtiCityMastBrowse
            .pcBrowFormCap = "Utility  City Master Browse Form"
            .pcColWidth = "90,100"
            .pcBrowQuery = cQuery
            .pcBrowseInputString = "Select Value"
            Dim Result As DialogResult = .ShowDialog(Me)
        End With

        ' An empty return means nothing was chosen, so the current record stays in the boxes.
        If objUtiCityMastBrowse.pcBrowRetString = String.Empty Then
            objUtiCityMastBrowse.Dispose()
            Exit Sub
        End If


        TieTextFields(objUtiCityMastBrowse.pcBrowRetString)
        DNFillDisplay.Position = objUtiCityMastBrowse.pnNetPosition
        Me.grVwUTICityMaster.FocusedRowHandle() = objUtiCityMastBrowse.pnNetPosition
        objUtiCityMastBrowse.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog over the list ordered by name, then loads the chosen code and
    ''' focuses its grid row.
    ''' </summary>
    Private Sub SearchRecord() Handles Me.Search
        Dim objUtiCityMastSearch As New frmCommonSearch
        Dim cQuery As String
        Dim nCityCode As Integer = 0

        objUtiCityMastSearch.pcSearchFormCap = "Utility City Master Search Form"
        cQuery = ""
        cQuery += "SELECT"
        cQuery += "  NCITYCODE ,CCITYNAME FROM SAT_UTICITYMAST ORDER BY CCITYNAME"
        If GSTR_ENCRYPTION = CONST_ENCRYPTION Then
            GINT_LOG = Rnd()
            cQuery += CONST_LOG & GINT_LOG
            Logger.WriteLog(LogCategory.Trace, "Qyery:" & cQuery)
            cQuery = CommonCryptoEngine.EncryptSql(cQuery, ENCRYPTION_KEY)
            Logger.WriteLog(LogCategory.Trace, "EncryptedQyery: " & cQuery)
        End If
        GSTR_SEARCHSTRING = ""
        Dim cSearchValue() As String
        With objUtiCityMastSearch
            .pcColWidth = "90,100"
            .Height = 348
            .SearchSQL = cQuery
            .SearchFiledsList = "NCITYCODE,CCITYNAME"
            .ShowDialog(Me)
        End With
        ' The return string is comma-separated with the code first; an empty return gives one
        ' empty element, which TieTextFields ignores and Val turns into 0.
        cSearchValue = Split(objUtiCityMastSearch.pcSearchRetString, ",", , CompareMethod.Text)
        TieTextFields(cSearchValue(0))
        nCityCode = CInt(Val(cSearchValue(0).ToString()))
        ' A position of 0 is handled by finding the grid row by its code, where Integer.MinValue
        ' from LocateGridRow means the code is not in the grid; any other position is used as both
        ' the navigator position and the grid row handle.
        If objUtiCityMastSearch.pnNetPosition = 0 Then
            Dim nRowHandle As Integer = LocateGridRow(grVwUTICityMaster, "NCITYCODE", nCityCode)
            If nRowHandle <> Integer.MinValue Then
                Me.grVwUTICityMaster.FocusedRowHandle = nRowHandle
            End If
        Else
            DNFillDisplay.Position = objUtiCityMastSearch.pnNetPosition
            Me.grVwUTICityMaster.FocusedRowHandle = objUtiCityMastSearch.pnNetPosition
        End If
        objUtiCityMastSearch.Dispose()
    End Sub

    ''' <summary>
    ''' Works out the target row from the button type and loads it from the cached table; any other
    ''' button keeps the current position, and the navigate action is still recorded.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim nPosition As Integer = DNFillDisplay.Position
            Dim cButtonType As String = e.Button.ButtonType.ToString()

            Select Case cButtonType
                Case "First"
                    nPosition = 0
                Case "Last"
                    nPosition = DtUtiCityMaster.Rows.Count - 1
                Case "Next"
                    nPosition = nPosition + 1
                Case "Prev"
                    nPosition = nPosition - 1
            End Select

            ' Moves past either end are ignored; with 5 rows at position 4, Next gives 5, so
            ' nothing is loaded.
            If nPosition >= 0 And nPosition < DtUtiCityMaster.Rows.Count Then
                TieTextFields(DtUtiCityMaster.Rows(nPosition)(0).ToString)
                Me.grVwUTICityMaster.FocusedRowHandle = nPosition
            End If

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuuticitymast)
        Catch ex As Exception
            MessageBox(ex, Me)
        End Try
    End Sub

    ''*******************************
    ''**This event is used to set the
    ''**report parameter and 
    ''**print the screen
    ''*******************************
    Private Sub PrintCapture() Handles Me.Printdata
        Try
            Dim DtPrint As DataTable
            Dim StrQuery As String = ""

            StrQuery = ""
            StrQuery += "SELECT"
            StrQuery += "  NCITYCODE ,CCITYNAME FROM SAT_UTICITYMAST ORDER BY NCITYCODE"
            If GSTR_ENCRYPTION = CONST_ENCRYPTION Then
                GINT_LOG = Rnd()
                StrQuery += CONST_LOG & GINT_LOG
                Logger.WriteLog(LogCategory.Trace, "Qyery:" & StrQuery)
                StrQuery = CommonCryptoEngine.EncryptSql(StrQuery, ENCRYPTION_KEY)
                Logger.WriteLog(LogCategory.Trace, "EncryptedQyery: " & StrQuery)
            End If

            DtPrint = GetDataTable(StrQuery, GSTR_ENCRYPTION)

            If Not DtPrint Is Nothing Then
                If DtPrint.Rows.Count > 0 Then
                    LoadDocsandReportsmenuItems(DtPrint, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If

        Catch ex As Exception
            MessageBox(ex, Me)

        End Try

    End Sub

    ''' <summary>
    ''' F1 opens the help topic for the box that has focus; F2 opens the bulk master add dialog,
    ''' puts any name it returns into that box, and reloads the list and grid.
    ''' </summary>
    Private Sub ntxtUTICityCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ntxtUTICityCode.KeyDown, ctxtUTICityName.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.Name
                    Case "ctxtUTICityName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + PUBLIC_CONST_htmFilePath, HelpNavigator.TopicId, PUBLIC_CONST_UTICITYMASTfld)
                    Case "ntxtUTICityCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + PUBLIC_CONST_htmFilePath, HelpNavigator.TopicId, PUBLIC_CONST_UTICITYMASTfld1)

                End Select
            ElseIf e.KeyCode = Keys.F2 Then
                Dim frmasr As New frmAddBulkMasters
                frmasr.mcoption = PUBLIC_CONST_MENU_ADD
                Dim Result As DialogResult = frmasr.ShowDialog(Me)
                If frmasr.pcutimastername <> "" Then

                    sender.Text = frmasr.pcutimastername

                End If
                FillDisp()
                DisplayGrid()
            End If
        Catch ex As Exception
            MessageBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' In add or edit mode, leaving the name box checks that it is not blank, does not start with a
    ''' digit and passes FunLength, and sends focus back after the first failure.
    ''' </summary>
    Private Sub ctxtUTICityName_Leave(sender As Object, e As EventArgs) Handles ctxtUTICityName.Leave
        If mbSuperUser = False Then
            If mcInsertUpdate = PUBLIC_CONST_EDIT Or mcInsertUpdate = PUBLIC_CONST_DEBITNOTE_INSERT Then
                If Me.ctxtUTICityName.Text.Trim = "" Then
                    Dim check As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_ErrItemName, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtUTICityName.Focus()
                    Exit Sub
                ElseIf (IsNumeric(ctxtUTICityName.Text.Trim.Substring(0, 1))) = True Then
                    Dim check As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_NO_NUMERIC, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtUTICityName.Focus()
                    Exit Sub
                ElseIf FunLength(Me.ctxtUTICityName.Text) = True Then
                    Dim check As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_NAME_OUT_OF_LENGTH, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtUTICityName.Focus()
                    Exit Sub

                End If
            End If
        End If

    End Sub

    '*******Description*******
    'This event is used to display the Utility City code exist or not
    '*******Developer Comments******

    Private Sub ntxtUTICityCode_Leave(sender As Object, e As EventArgs) Handles ntxtUTICityCode.Leave
        ' The code checks run only in add mode, since in edit mode the code box is locked.
        If mcInsertUpdate = PUBLIC_CONST_EDIT Then
            If Me.ntxtUTICityCode.Text.ToString().Trim() = "" Then
                Dim checkz As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Message.GSTR_ENTER_CODE, "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ntxtUTICityCode.Focus()
            ElseIf FunLength(ntxtUTICityCode.Text) Then
                Dim checkz As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Valid City Code", "" + CommonApp_TITLE + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ntxtUTICityCode.Focus()
            Else
                ' CityCodeExist shows its own notice when the code exists; here focus is just sent
                ' back to the code box.
                If CityCodeExist(CInt(ntxtUTICityCode.Text)) = 0 Then
                    ntxtUTICityCode.Focus()
                    Exit Sub
                End If

            End If
        End If
    End Sub

    Private Sub frmUtiCityMast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When maximised, the main menu's logo and motto controls are sent behind other controls;
        ' other window states change nothing.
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

    Private Sub Form_KeyPressMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Outside add and edit modes, P and N press the navigator's Prev and Next buttons and F1
        ' opens the form-level help topic.
        If mcInsertUpdate <> PUBLIC_CONST_EDIT And mcInsertUpdate <> PUBLIC_CONST_DEBITNOTE_INSERT Then
            If e.KeyCode = Keys.P Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                Me.DNFillDisplay.Buttons.DoClick(Me.DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + PUBLIC_CONST_htmFilePath, HelpNavigator.TopicId, PUBLIC_CONST_UtiCityFrm)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keys on the grid reload the focused row into the boxes, under the same mode guard as clicks.
    ''' </summary>
    Private Sub grConUTICityMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grConUTICityMaster.KeyDown
        If mcInsertUpdate = PUBLIC_CONST_EDIT Or mcInsertUpdate = PUBLIC_CONST_DEBITNOTE_INSERT Then
            Exit Sub
        End If

        Dim ngrvindex As Integer = Me.grVwUTICityMaster.GetFocusedDataSourceRowIndex()

        If ngrvindex >= 0 Then
            Me.DNFillDisplay.Position = Me.grVwUTICityMaster.GetFocusedDataSourceRowIndex()

            TieTextFields(DtUtiCityMaster.Rows(ngrvindex)(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Gives the shared menu code this form's main menu item, the same one that FormClose
    ''' re-enables and that navigation is audited against.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuuticitymast
        End Get
    End Property
End Class
