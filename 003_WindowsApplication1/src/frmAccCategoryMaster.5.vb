' Maintains the TBLCLACCCATEGORY table on one form: all rows are loaded into moDataTable, whose
' DefaultView feeds both the DNFillDisplay navigator and the grid, and the row at the current
' position is shown in the edit controls by DisplayRecords, which re-reads it by category code.
' Toolbar clicks go through BarManager_ItemClick, which raises private events whose handlers do
' add, edit, delete, save, browse, search, export and exit. mCucat carries the mode from Add, Edit
' or Delete into the stored-procedure call and blocks the grid and keyboard navigation while a row
' is being added or edited. The form can close only through the Exit handler. Option Compare Text
' makes every string test with = in this file case-insensitive, so item names and mode letters
' match regardless of case.
Option Compare Text

Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports DevExpress
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions

Public Class frmAccCategoryMaster
    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    ''' <summary>
    ''' Holds every category row, ordered by code, and is replaced by each FillDNFillDisplay call.
    ''' The navigator and the grid both bind to its DefaultView, so a navigator position or a grid
    ''' data-source row index can index Rows directly, and Item(0) is CCATEGORYCODE.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions

    ''' <summary>
    ''' Mode sent to the procedure as iuact: I = add, U = edit, D = delete, R = refresh or saved,
    ''' S = search, X = save prompt answered Cancel.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Each action is a private event with no arguments, handled below with Handles
    ''' Me.&lt;event&gt;, so toolbar clicks and keys trigger an action only through RaiseEvent.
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

    ''' <summary>
    ''' Becomes True only in the Exit handler, after the user confirms.
    ''' </summary>
    Private IsExiting As Boolean

    ''' <summary>
    ''' The wait form is shown before the designer builds the controls; Load hides it on both its
    ''' success path and its error path.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Cancels any close request made while IsExiting is False, so frmExit, which sets the flag
    ''' before calling Close, is the only way out.
    ''' </summary>
    Private Sub frmAccCategoryMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' Escape outside add or edit mode asks to clear the form; in add or edit mode KeyDown handles
    ''' Escape and suppresses this KeyPress, so the prompt is not raised twice.
    ''' </summary>
    Private Sub frmAccCategoryMaster_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            RaiseEvent frmRefresh()
        End If
    End Sub

    Private Sub frmAccCategoryMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lnErrorLine As Integer
        ' The window's close button is disabled as well, in line with the FormClosing guard.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        Try
            Dim lcArrayListToolBar As New ArrayList
            With lcArrayListToolBar
                ' Each entry is a caption, with & before its access-key letter, followed by $ and
                ' a number; LD_ToolBar receives the list together with the bar manager and bar.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, lcArrayListToolBar)
            ' Rows must be loaded before the first one can be shown; on an empty table the display
            ' and the grid binding are both skipped.
            FillDNFillDisplay()

            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
            End If
            ' Controls stay read-only until Add or Edit. Save is disabled because there are no
            ' pending changes.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each itm As Object In brMainMenu.Items
                If itm.name = "Save" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            WaitForm.Instance("Loading...") = False
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrorLine = Val(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnErrorLine, "ZENSATRO Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the whole table in code order and rebinds the navigator to it. Callers then rebind
    ''' the grid with FillGrid and pick a row to show.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcSQlstring As String = ""
            Dim lcErrstr As String = ""
            lcSQlstring = " "
            lcSQlstring = lcSQlstring + " Select Trim(TBLCLACCCATEGORY.ccategorycode) as CCATEGORYCODE ,Trim(TBLCLACCCATEGORY.ccategorydesc) as CCATEGORYDESC ,"
            lcSQlstring = lcSQlstring + " Trim(TBLCLACCCATEGORY.nrisklevel) as NRISKLEVEL ,Trim(TBLCLACCCATEGORY.nindreviewperiod) as NINDREVIEWPERIOD ,"
            lcSQlstring = lcSQlstring + " Trim(TBLCLACCCATEGORY.nnonindreviewperiod) as NNONINDREVIEWPERIOD ,Trim(TBLCLACCCATEGORY.deffectivefromdate) as DEFFECTIVEFROMDATE ,"
            lcSQlstring = lcSQlstring + " Trim(TBLCLACCCATEGORY.cinddocrequired) as CINDDOCREQUIRED ,Trim(TBLCLACCCATEGORY.cnoninddocrequired) as CNONINDDOCREQUIRED "
            lcSQlstring = lcSQlstring + " from TBLCLACCCATEGORY"
            lcSQlstring = lcSQlstring + " Order by TBLCLACCCATEGORY.ccategorycode"

            moDataTable = ModDataCall.LD_DataTable(lcSQlstring, gcUserId, gcUserPass, gcDataString(0),
                                                   lcErrstr)
            DNFillDisplay.DataSource = moDataTable.DefaultView

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows one category in the edit controls. Lcstr is the category code, and the row is
    ''' re-queried instead of being read from moDataTable.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim lnErrorLine As Integer
        Try
            Dim lcSQLstring As String = ""
            Dim lcErrstr As String = ""
            Dim dt_table As System.Data.DataTable
            ' In VB, a String compared with = to Nothing is also true for "", so both an empty
            ' code and a missing code return without querying.
            If Lcstr = Nothing Then Exit Sub
            lcSQLstring = " "
            lcSQLstring = lcSQLstring + " Select Trim(TBLCLACCCATEGORY.ccategorycode) as CCATEGORYCODE ,Trim(TBLCLACCCATEGORY.ccategorydesc) as CCATEGORYDESC ,"
            lcSQLstring = lcSQLstring + " Trim(TBLCLACCCATEGORY.nrisklevel) as NRISKLEVEL ,Trim(TBLCLACCCATEGORY.nindreviewperiod) as NINDREVIEWPERIOD ,"
            lcSQLstring = lcSQLstring + " Trim(TBLCLACCCATEGORY.nnonindreviewperiod) as NNONINDREVIEWPERIOD ,Trim(TBLCLACCCATEGORY.deffectivefromdate) as DEFFECTIVEFROMDATE ,"
            lcSQLstring = lcSQLstring + " Trim(TBLCLACCCATEGORY.cinddocrequired) as CINDDOCREQUIRED ,Trim(TBLCLACCCATEGORY.cnoninddocrequired) as CNONINDDOCREQUIRED "
            lcSQLstring = lcSQLstring + " from TBLCLACCCATEGORY"
            ' Single quotes are doubled so the code stays inside the SQL literal; for example, A'B
            ' is sent as 'A''B'.
            lcSQLstring = lcSQLstring + " Where Trim(TBLCLACCCATEGORY.ccategorycode) =  '" & Lcstr.Trim().Replace("'", "''") & "' "

            dt_table = ModDataCall.LD_DataTable(lcSQLstring, gcUserId, gcUserPass, gcDataString(0),
                                                lcErrstr)

            ' The error string is treated as success only when it starts with "99". Otherwise the
            ' text after those two characters is shown, and the code still goes on to use whatever
            ' table came back.
            If Not lcErrstr.Trim.Substring(0, 2) = "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcErrstr.Substring(2).Trim, "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If

            ' When no row matches, the controls keep their previous contents.
            If dt_table.Rows.Count > 0 Then
                ctxtCategoryCode.Text = Trim(dt_table.Rows(0).Item("CCATEGORYCODE").ToString)
                ctxtCategoryDesc.Text = Trim(dt_table.Rows(0).Item("CCATEGORYDESC").ToString)
                ctxtRiskLevel.Text = Trim(dt_table.Rows(0).Item("NRISKLEVEL").ToString)
                ctxtIndReviewPeriod.Text = Trim(dt_table.Rows(0).Item("NINDREVIEWPERIOD").ToString)
                ctxtNonIndReviewPeriod.Text = Trim(dt_table.Rows(0).Item("NNONINDREVIEWPERIOD").ToString)
                ' An empty date assigns Nothing, which becomes the default DateTime. Any other
                ' text is converted to a date by VB's string-to-date rules.
                dtxtEffectivedate.DateTime = IIf(dt_table.Rows(0).Item("DEFFECTIVEFROMDATE").ToString.Trim() = "", Nothing, dt_table.Rows(0).Item("DEFFECTIVEFROMDATE").ToString.Trim())
                ccboIndDocRequired.Text = Trim(dt_table.Rows(0).Item("CINDDOCREQUIRED").ToString)
                ccboNonIndDocRequired.Text = Trim(dt_table.Rows(0).Item("CNONINDDOCREQUIRED").ToString)
            End If

        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrorLine = Val(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnErrorLine, "ZENSATRO Error")
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Routes toolbar items by Name. Names that match none of these branches do nothing. The
    ''' handlers run synchronously inside RaiseEvent, so an exception from a handler without its own
    ''' Try, such as Delete, Edit or Save, is caught and reported here.
    ''' </summary>
    Private Sub BarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Dim lnErrorLine As Integer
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
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrorLine = Val(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnErrorLine, "ZENSATRO Error")
        Finally
        End Try
    End Sub

    Private Sub frmAccCategoryMaster_frmAdd() Handles Me.frmAdd
        Dim lnErrorLine As Integer
        Dim mcUsed As String = ""
        Try
            Dim lcFormReference As String = "ACCCATEGORYMASTADD"
            Dim lcFormCaption As String = "Account Category Master"
            If Not Checkrole(lcFormReference, lcFormCaption) Then Exit Sub

            moLdcommFunc.LD_ClearControls(Me)

            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)


            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            ' Refresh and Exit stay disabled while the new row is pending. Escape still reaches
            ' frmRefresh through KeyDown.
            For Each itm As Object In brMainMenu.Items
                If itm.name = "Refresh" Or itm.name = "Exit" Then
                    itm.enabled = False
                End If
            Next
        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrorLine = Val(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ":line").Index + 6))
                End If
            End If
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & vbCrLf & "Line No : " & lnErrorLine, "ZENSATRO Error")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Opens the common browse dialog over all categories. The selected code comes back in
    ''' pcBrowRetString, and pnNetPosition is used to move the navigator and the grid to the same
    ''' row.
    ''' </summary>
    Private Sub frmAccCategoryMaster_frmBrowse() Handles Me.frmBrowse
        Dim loDs As New FrmCommonBrowse
        Dim lcQuery As String = ""
        lcQuery = lcQuery + " Select Trim(TBLCLACCCATEGORY.ccategorycode) as CCATEGORYCODE ,Trim(TBLCLACCCATEGORY.ccategorydesc) as CCATEGORYDESC ,"
        lcQuery = lcQuery + " Trim(TBLCLACCCATEGORY.nrisklevel) as NRISKLEVEL ,Trim(TBLCLACCCATEGORY.nindreviewperiod) as NINDREVIEWPERIOD ,"
        lcQuery = lcQuery + " Trim(TBLCLACCCATEGORY.nnonindreviewperiod) as NNONINDREVIEWPERIOD ,Trim(TBLCLACCCATEGORY.deffectivefromdate) as DEFFECTIVEFROMDATE ,"
        lcQuery = lcQuery + " Trim(TBLCLACCCATEGORY.cinddocrequired) as CINDDOCREQUIRED ,Trim(TBLCLACCCATEGORY.cnoninddocrequired) as CNONINDDOCREQUIRED "
        lcQuery = lcQuery + " from TBLCLACCCATEGORY"
        lcQuery = lcQuery + " Order by TBLCLACCCATEGORY.ccategorycode"

        loDs.pcBrowFormCap = "Browse : Account Category Master Details"
        loDs.pcColWidth = "100,200"

        loDs.pcBrowQuery = lcQuery
        loDs.pcBrowseInputString = "CCATEGORYCODE"

        loDs.ShowDialog(Me)
        ' An empty return means nothing was chosen, and the current display is left as it is.
        If loDs.pcBrowRetString = String.Empty Then
            Exit Sub
        Else
            DisplayRecords(loDs.pcBrowRetString)
            DNFillDisplay.Position = loDs.pnNetPosition
            grVwAccCategoryMast.FocusedRowHandle = loDs.pnNetPosition
        End If
    End Sub

    ''' <summary>
    ''' Deletes the displayed category after a role check and a Yes/No prompt. It sends every field
    ''' with mode D, then reloads the table and shows its first remaining row.
    ''' </summary>
    Private Sub frmAccCategoryMaster_frmDelete() Handles Me.frmDelete
        Dim lcFormReference As String = "ACCCATEGORYMASTDEL"
        Dim lcFormCaption As String = "Account Category Master"
        If Not Checkrole(lcFormReference, lcFormCaption) Then Exit Sub

        ' With no rows loaded there is nothing to delete, so the procedure is never called.
        If moDataTable.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " + Me.Text,
                                                        MessageBoxButtons.OK)
            Exit Sub
        End If

        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " + Me.Text,
                                                       MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim lcResultstr As String = ""
            Dim lcSplitString() As String
            Dim lcStoredProcedure As String
            Dim lcParmList As New ArrayList

            mCucat = "D"
            WaitForm.Instance("Saving...", Me) = True

            lcParmList = New ArrayList
            ' Each parameter is one string with fields separated by ¥: the name, O or I, a type
            ' letter (C, N or D, matching text, numeric and date fields), and the value. The
            ' oresult entry has an empty value.
            lcParmList.Add("oresult¥O¥C¥")
            lcParmList.Add("iuact¥I¥C¥" & mCucat)
            lcParmList.Add("icCategoryCode¥I¥C¥" & ctxtCategoryCode.Text.Trim())
            lcParmList.Add("icCategoryDesc¥I¥C¥" & ctxtCategoryDesc.Text.Trim())
            lcParmList.Add("inRiskLevel¥I¥N¥" & ctxtRiskLevel.Text.Trim())
            lcParmList.Add("inIndReviewPeriod¥I¥N¥" & ctxtIndReviewPeriod.Text.Trim())
            lcParmList.Add("inNonIndReviewPeriod¥I¥N¥" & ctxtNonIndReviewPeriod.Text.Trim())
            lcParmList.Add("ideffectivefromdate¥I¥D¥" & dtxtEffectivedate.DateTime.ToString("dd-MMM-yyyy"))
            lcParmList.Add("icIndDocRequired¥I¥C¥" & ccboIndDocRequired.Text.Trim())
            lcParmList.Add("icNonIndDocRequired¥I¥C¥" & ccboNonIndDocRequired.Text.Trim())

            WaitForm.Instance("Loading...") = False
            ' Returns a result string. A result starting with "99" means success; anything else
            ' carries a message after its first two characters.
            lcStoredProcedure = ModDataCall.LD_ExecProcedure("zensatro.sp_AccountCategoryMast", lcParmList, gcUserId, gcUserPass, gcDataString(0), 1)
            lcResultstr = lcStoredProcedure
            lcSplitString = Split(lcResultstr, "~")

            ' On failure the text of the first ~-separated part is shown without its two-character
            ' prefix, and the form keeps its current state.
            If Not lcResultstr.Substring(0, 2) = "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcSplitString(0).Substring(2), "ZENSATRO - " + Me.Text,
                                                            MessageBoxButtons.OK)
                Exit Sub
            End If
            FillDNFillDisplay()
            If mCucat = "D" Then DevExpress.XtraEditors.XtraMessageBox.Show("Master Details Deleted Successfully",
                                                                       "ZENSATRO - " + Me.Text,
                                                                       MessageBoxButtons.OK)


            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' If rows remain, the first one is shown and the grid is rebound. If none remain, the
            ' grid is unbound so it does not show the deleted row.
            If Not moDataTable.Rows.Count = 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConAccCategoryMast.DataSource = Nothing
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Switches to update mode for the displayed row after a role check. The code box and the
    ''' navigator are locked, so the key sent on Save is the one that was loaded.
    ''' </summary>
    Private Sub frmAccCategoryMaster_frmEdit() Handles Me.frmEdit
        Dim lcFormReference As String = "ACCCATEGORYMASTEDIT"
        Dim lcFormCaption As String = "Account Category Master"
        If Not Checkrole(lcFormReference, lcFormCaption) Then Exit Sub

        ' Edit requires at least one loaded row; otherwise only a message is shown.
        If moDataTable.Rows.Count > 0 Then

            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each itm As Object In brMainMenu.Items
                If itm.name = "Refresh" Or itm.name = "Exit" Then
                    itm.enabled = False
                End If
            Next
            ctxtCategoryCode.Enabled = False
            DNFillDisplay.Enabled = False
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " + Me.Text,
                                                       MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Confirms the exit and then sets IsExiting before Close, so FormClosing lets the close
    ''' through. It also re-enables frmMenu entries and records an Exit action against the menu item
    ''' for this form.
    ''' </summary>
    Private Sub frmAccCategoryMaster_frmExit() Handles Me.frmExit
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text,
                                                       MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            Dim loMenu As frmMenu = My.Forms.frmMenu
            loMenu.mnucompparameter.Enabled = True
            loMenu.mnCompany.Enabled = True
            loMenu.mnumandatory.Enabled = True
            loMenu.mnuResetDisplay.Enabled = True
            loMenu.menuMasterSpecific.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, My.Forms.frmMenu.mnuAccCategoryMaster)
            loMenu = Nothing
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, discards any pending add or edit. The mode becomes R, the controls are
    ''' cleared and locked, Save is disabled, and the table is reloaded with the first row shown.
    ''' </summary>
    Private Sub frmAccCategoryMaster_frmRefresh() Handles Me.frmRefresh
        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text,
                                                      MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each itm As Object In brMainMenu.Items
                If itm.name = "Save" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next

            ' The table is reloaded before FillGrid so the grid binds to the new DataTable's view.
            FillDNFillDisplay()
            FillGrid()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs after Add or Edit. Yes sends the controls to the procedure in the current mode; No
    ''' returns to editing; Cancel abandons the changes and returns to browsing.
    ''' </summary>
    Private Sub frmAccCategoryMaster_frmSave() Handles Me.frmSave
        ' The DialogResult is stored as the string of its numeric value and then compared with
        ' MsgBoxResult values, which use the same numbers (Yes 6, No 7, Cancel 2).
        Dim lcResult As String = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text,
                                                  MessageBoxButtons.YesNoCancel)

        If lcResult = vbYes Then
            Dim lcResultstr As String = ""
            Dim lcSplitString() As String
            Dim lcStoredProcedure As String
            Dim lcParmList As New ArrayList

            WaitForm.Instance("Saving...", Me) = True

            lcParmList = New ArrayList
            lcParmList.Add("oresult¥O¥C¥")
            lcParmList.Add("iuact¥I¥C¥" & mCucat)
            lcParmList.Add("icCategoryCode¥I¥C¥" & ctxtCategoryCode.Text.Trim())
            lcParmList.Add("icCategoryDesc¥I¥C¥" & ctxtCategoryDesc.Text.Trim())
            lcParmList.Add("inRiskLevel¥I¥N¥" & ctxtRiskLevel.Text.Trim())
            lcParmList.Add("inIndReviewPeriod¥I¥N¥" & ctxtIndReviewPeriod.Text.Trim())
            lcParmList.Add("inNonIndReviewPeriod¥I¥N¥" & ctxtNonIndReviewPeriod.Text.Trim())
            ' The date is sent as text in dd-MMM-yyyy form.
            lcParmList.Add("ideffectivefromdate¥I¥D¥" & dtxtEffectivedate.DateTime.ToString("dd-MMM-yyyy"))
            lcParmList.Add("icIndDocRequired¥I¥C¥" & ccboIndDocRequired.Text)
            lcParmList.Add("icNonIndDocRequired¥I¥C¥" & ccboNonIndDocRequired.Text)

            WaitForm.Instance("Loading...") = False
            lcStoredProcedure = ModDataCall.LD_ExecProcedure("zensatro.sp_AccountCategoryMast", lcParmList, gcUserId, gcUserPass, gcDataString(0), 1)
            lcResultstr = lcStoredProcedure
            lcSplitString = Split(lcResultstr, "~")

            ' Failure leaves the form in its current mode with the entered values intact, so the
            ' user can correct them and save again.
            If Not lcResultstr.Substring(0, 2) = "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcSplitString(0).Substring(2), "ZENSATRO - " + Me.Text,
                                                           MessageBoxButtons.OK)
                Exit Sub
            End If

            ' On success the procedure's own message is shown without its two-character prefix.
            DevExpress.XtraEditors.XtraMessageBox.Show(lcResultstr.Substring(2), "ZENSATRO - " + Me.Text,
                                                       MessageBoxButtons.OK)
            FillDNFillDisplay()
            ' ctxtCategoryCode still holds the saved code, so the saved row is re-read from the
            ' reloaded table.
            DisplayRecords(ctxtCategoryCode.Text)
            FillGrid()
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Mode R lets the grid and navigation keys change the displayed row again.
            mCucat = "R"
            DNFillDisplay.Enabled = True
        ElseIf lcResult = vbNo Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ' The code box is re-enabled only for a new record; in update mode it stays locked.
            ctxtCategoryCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf lcResult = MsgBoxResult.Cancel Then
            ' Cancel clears the changes, reloads the table, and shows the grid's focused row, or
            ' row 0 when the grid has no focused data row.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each itm As Object In brMainMenu.Items
                If itm.name = "Save" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next

            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                ' A negative index means no data row is focused, so the first row is used instead.
                Dim rowindex As Integer = grVwAccCategoryMast.GetFocusedDataSourceRowIndex()
                If rowindex >= 0 Then
                    DNFillDisplay.Position = grVwAccCategoryMast.GetFocusedDataSourceRowIndex()
                    DisplayRecords(moDataTable.Rows(rowindex).Item(0).ToString)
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
    ''' Hands the grid view to FrmSpreadSheet.ShowDocument with fixed options.
    ''' </summary>
    Private Sub frmAccCategoryMaster_frmExcel() Handles Me.frmExcel
        FrmSpreadSheet.ShowDocument(grVwAccCategoryMast, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    ''' <summary>
    ''' Opens the common search dialog over all category columns. It runs only when the code box is
    ''' not blank, and it sets mode S.
    ''' </summary>
    Private Sub frmAccCategoryMaster_frmSearch() Handles Me.frmSearch
        Try
            If Not ctxtCategoryCode.Text.Trim() = "" Then
                Dim loSearch As New frmCommonSearch
                Dim lcSqlStatement As String
                mCucat = "S"
                lcSqlStatement = ""
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement + " Select Trim(TBLCLACCCATEGORY.ccategorycode) as ""Category Code"" ,Trim(TBLCLACCCATEGORY.ccategorydesc) as ""Category Desc"" ,"
                lcSqlStatement = lcSqlStatement + " Trim(TBLCLACCCATEGORY.nrisklevel) as ""Risk Level"" ,Trim(TBLCLACCCATEGORY.nindreviewperiod) as ""Ind Review Period"" ,"
                lcSqlStatement = lcSqlStatement + " Trim(TBLCLACCCATEGORY.nnonindreviewperiod) as ""Non-Ind Review Period"" ,Trim(TBLCLACCCATEGORY.deffectivefromdate) as ""Effective From Date"" ,"
                lcSqlStatement = lcSqlStatement + " Trim(TBLCLACCCATEGORY.cinddocrequired) as ""Ind Document Required"" ,Trim(TBLCLACCCATEGORY.cnoninddocrequired) as ""Non-Ind Document Required"" "
                lcSqlStatement = lcSqlStatement + " from TBLCLACCCATEGORY"

                With loSearch
                    pHelpon = ""
                    .Text = "Account Master Details"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Each search field is a caption and its SQL expression joined by §, and the
                    ' fields are separated by ¥. The captions match the column aliases in
                    ' SearchSQL.
                    .SearchFiledsList =
                        "Category Code" + "§" + "TBLCLACCCATEGORY.ccategorycode" + "¥" +
                        "Category Desc" + "§" + "Trim(TBLCLACCCATEGORY.ccategorydesc)" + "¥" +
                        "Risk Level" + "§" + "Trim(TBLCLACCCATEGORY.nrisklevel)" + "¥" +
                        "Effective From Date" + "§" + "Trim(TBLCLACCCATEGORY.deffectivefromdate)" + "¥" +
                        "Ind Review Period" + "§" + "TBLCLACCCATEGORY.nindreviewperiod" + "¥" +
                        "Non-Ind Review Period" + "§" + "Trim(TBLCLACCCATEGORY.nnonindreviewperiod)" + "¥" +
                        "Ind Document Required" + "§" + "Trim(TBLCLACCCATEGORY.cinddocrequired)" + "¥" +
                        "Non-Ind Document Required" + "§" + "Trim(TBLCLACCCATEGORY.cnoninddocrequired)"
                    .SearchSQL = lcSqlStatement
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " Order by TBLCLACCCATEGORY.CCATEGORYCODE "
                    .ShowDialog()
                    ' An empty ResultList means the search was closed without a choice.
                    If .ResultList.Trim() = "" Then
                        Exit Sub
                    End If
                    ' The first ¥-separated part of the returned string is the category code,
                    ' which is passed to DisplayRecords.
                    Dim lcSplit() As String = Split(loSearch.pcSearchRetString, "¥")
                    DisplayRecords(lcSplit(0).ToString)
                    DNFillDisplay.Position = loSearch.pnNetPosition
                    grVwAccCategoryMast.FocusedRowHandle = loSearch.pnNetPosition
                End With
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target row from the button type and the current position. First gives 0, Last
    ''' gives Count-1, Next adds 1 and Prev subtracts 1; any other button keeps the position.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim rowControl As Integer
        Dim lCaseYN As String
        Try
            rowControl = DNFillDisplay.Position
            lCaseYN = e.Button.ButtonType.ToString

            If lCaseYN = "First" Then
                rowControl = 0
            ElseIf lCaseYN = "Last" Then
                rowControl = moDataTable.Rows.Count - 1
            ElseIf lCaseYN = "Next" Then
                rowControl = rowControl + 1
            ElseIf lCaseYN = "Prev" Then
                rowControl = rowControl - 1
            End If

            ' Out-of-range targets are ignored. For example, Prev on row 0 gives -1 and shows
            ' nothing new, and Next on the last row gives Count, which is also skipped.
            If rowControl >= 0 And rowControl <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(rowControl).Item(0).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuAccCategoryMaster)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to the same view as the navigator and makes it read-only, so rows can be
    ''' selected but not edited there.
    ''' </summary>
    Private Sub FillGrid()
        grConAccCategoryMast.DataSource = moDataTable.DefaultView
        grVwAccCategoryMast.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Ignored in add or edit mode so a click cannot replace unsaved input. Otherwise the navigator
    ''' and the display follow the focused data row.
    ''' </summary>
    Private Sub grConAccCategoryMast_Click(sender As Object, e As EventArgs) Handles grConAccCategoryMast.Click
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim rowindex As Integer = grVwAccCategoryMast.GetFocusedDataSourceRowIndex()
        If rowindex >= 0 Then
            DNFillDisplay.Position = grVwAccCategoryMast.GetFocusedDataSourceRowIndex()
            DisplayRecords(moDataTable.Rows(rowindex).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the click handler for keyboard and programmatic focus changes, with the
    ''' same add and edit guard.
    ''' </summary>
    Private Sub grVwAccCategoryMast_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwAccCategoryMast.FocusedRowChanged, grVwAccCategoryMast.FocusedRowChanged
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim rowindex As Integer = grVwAccCategoryMast.GetFocusedDataSourceRowIndex()
        If rowindex >= 0 Then
            DNFillDisplay.Position = rowindex
            DisplayRecords(moDataTable.Rows(rowindex).Item(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' In add or edit mode, Escape raises the refresh prompt and suppresses the KeyPress. In other
    ''' modes, P and N act like the navigator's Prev and Next buttons.
    ''' </summary>
    Private Sub frmAccCategoryMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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
    ''' Re-displays the focused grid row after any key press in the grid, except in add or edit mode
    ''' or when no data row is focused.
    ''' </summary>
    Private Sub grConAccCategoryMast_KeyDown(sender As Object, e As KeyEventArgs) Handles grConAccCategoryMast.KeyDown
        Try
            If mCucat = "I" Or mCucat = "U" Then Exit Sub
            Dim lcint As Integer = grVwAccCategoryMast.GetFocusedDataSourceRowIndex()
            If lcint < 0 Then Exit Sub
            DisplayRecords(moDataTable.Rows(lcint).Item(0).ToString)
            DNFillDisplay.Position = lcint

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both document combos, with sender late-bound, and fills each one with document
    ''' descriptions in code order when its handle is created.
    ''' </summary>
    Private Sub ccboIndDocRequired_HandleCreated(sender As Object, e As EventArgs) Handles ccboIndDocRequired.HandleCreated, ccboNonIndDocRequired.HandleCreated
        Dim lcErrStr As String = ""
        Dim lcSQLString As String = ""
        Try
            ' Clearing first means a recreated handle does not duplicate the items.
            sender.Properties.Items.Clear()
            lcSQLString = ""
            lcSQLString += "Select trim(tblclcdddocmast.CDOCCODE) as ""DOCCODE"", trim(tblclcdddocmast.CDOCDESC) as ""DOCDESC"" "
            lcSQLString += "from tblclcdddocmast "
            lcSQLString += "order by tblclcdddocmast.CDOCCODE "

            Dim odr As Oracle.ManagedDataAccess.Client.OracleDataReader
            odr = moLdconn.LD_DataReader(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrStr, Nothing)

            ' A missing reader or an empty result leaves the combo with no items; in the empty
            ' case the reader is closed before returning.
            If odr Is Nothing Then
                Exit Sub
            End If

            If Not odr.HasRows Then
                odr.Close()
                Exit Sub
            End If

            With odr
                While odr.Read
                    ' Null descriptions are added as empty strings, so every row adds exactly one
                    ' item.
                    sender.Properties.Items.Add(IIf(IsDBNull(odr.Item("DOCDESC")), "", odr.Item("DOCDESC")))

                    ' These settings are applied only when at least one row is read: F4 closes the
                    ' dropdown, typing is disabled so only listed values can be chosen, and
                    ' DOCDESC is the display member.
                    sender.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.F4)
                    sender.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                    sender.Properties.DisplayMember = "DOCDESC"
                End While
            End With
            odr.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ccboIndDocRequired_EditValueChanged(sender As Object, e As EventArgs) Handles ccboIndDocRequired.EditValueChanged

    End Sub
    ' Joined from frmAccCategoryMaster.vb, the other version: the designer's component container.
    Private components As System.ComponentModel.IContainer
End Class
