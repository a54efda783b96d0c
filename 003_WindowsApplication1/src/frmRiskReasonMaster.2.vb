' Maintains the risk reason master list (code and description in tblclriskreasonmast) on one form
' with a toolbar, a navigator, a grid and two text boxes. Toolbar clicks go through
' BarManager_ItemClick, which raises private events whose handlers do add, edit, delete, save,
' refresh, browse, search, Excel export and exit. The field mCucat holds the current mode, and the
' key, grid and navigator handlers read it to block record switching while a record is being
' inserted or updated. moDataTable holds the full list ordered by code and is shared by the
' navigator, the grid and every row-index lookup, so FillDNFillDisplay must reload it before
' DisplayRecords or FillGrid after any change. Save and delete call the same stored procedure with
' the mode as the action and treat a result starting with "99" as success.
Option Compare Text
Imports System.Text.RegularExpressions
Public Class frmRiskReasonMaster
    Dim moLDToolBar As New LDToolBar
    Dim moLdconn As New LDconnection
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode flag: "I" insert, "U" update, "D" delete, "R" refresh, "S" search, "X" back to browsing
    ''' after save or cancel. Only "I" and "U" block navigation and grid selection.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Each toolbar action has its own private delegate and event pair. BarManager_ItemClick and
    ''' the key handlers raise these events, and the matching Handles Me.* methods below do the
    ''' work.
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
    Private Delegate Sub frmSearchEventHandler()
    Private Event frmSearch As frmSearchEventHandler
    Private Delegate Sub frmExitEventHandler()
    Private Event frmExit As frmExitEventHandler
    Private Delegate Sub frmExcelEventHandler()
    Private Event frmExcel As frmExcelEventHandler
    ''' <summary>
    ''' Stays False until the user confirms Exit. Until then FormClosing cancels every close
    ''' request.
    ''' </summary>
    Private IsExiting As Boolean
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmRiskReasonMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then
            ' Cancels every close that did not come through frmExit, such as Alt+F4 or a close
            ' from outside. Exit is the only way to leave the form.
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Escape asks to clear the form. In insert and update mode KeyDown raises the prompt instead.
    ''' </summary>
    Private Sub frmRiskReasonMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' In insert and update mode KeyDown sets SuppressKeyPress, so this check and that one do
        ' not both raise the refresh prompt.
        If e.KeyChar = Chr(Keys.Escape) And Not (mCucat = "I" Or mCucat = "U") Then
            RaiseEvent frmRefresh()
        End If
    End Sub
    Private Sub frmRiskReasonMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The close box is disabled and the form is pinned to the top-left corner of its parent
        ' area.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0

        Dim liLinTraVal As Integer
        Dim obj As Object

        Try


            ' Each entry is a caption, with & marking the access key, followed by $ and a number.
            ' This list is what LD_ToolBar receives to build the bar items.
            Dim loArrLst As New ArrayList
            With loArrLst
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("Sear&ch$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, loArrLst)
            FillDNFillDisplay()
            ' The first record is shown and the grid is bound only when the table has rows. With
            ' an empty table the grid stays unbound.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString())
                FillGrid()
            End If
            moLdcommFunc.LD_EnableChange(Me, False)

            ' Browse state: the editors are locked, so Save is disabled and every other item is
            ' enabled. Items are late-bound, so name and enabled are resolved at run time.
            For Each obj In brMainMenu.Items
                If obj.name = "Save" Then
                    obj.enabled = False
                Else
                    obj.enabled = True
                End If
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch Excep As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            If Regex.IsMatch(Excep.StackTrace, ":line") Then
                If Val(Regex.Match(Excep.StackTrace, ":line").Index) > 0 Then
                    liLinTraVal = Val(Excep.StackTrace.Substring(Regex.Match(Excep.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & Excep.Message & vbCrLf & "Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & vbCrLf & "Line No : " & liLinTraVal, "ZENSATRO Error")
        End Try
    End Sub
    ''' <summary>
    ''' Replaces moDataTable with a fresh query result, with codes and descriptions trimmed and rows
    ''' ordered by code, and binds the navigator to its DefaultView. The grid is not rebound here,
    ''' so callers run FillGrid afterwards.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcErrStr As String = ""
            Dim lcQuery As String = " "
            lcQuery += " Select Trim(tblclriskreasonmast.criskreasoncode) as CRISKREASONCODE ,Trim(tblclriskreasonmast.criskreasondesc) as CRISKREASONDESC "
            lcQuery += " from tblclriskreasonmast"
            lcQuery += " Order by tblclriskreasonmast.criskreasoncode"

            moDataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads one record by its code into ctxtRiskCode and ctxtRiskDesc. Single quotes in the key
    ''' are doubled, so O'K becomes 'O''K' inside the literal.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim lcQuery As String = ""
        Dim liLinTraVal As Integer
        Dim lcErrStr As String = ""
        Try
            Dim lcDatatable As DataTable
            ' For a String, comparing to Nothing is also True for "", so an empty key returns
            ' before any query runs.
            If Lcstr = Nothing Then
                Exit Sub
            End If

            lcQuery = " "
            lcQuery += " Select Trim(tblclriskreasonmast.criskreasoncode) as CRISKREASONCODE ,Trim(tblclriskreasonmast.criskreasondesc) as CRISKREASONDESC "

            lcQuery += " from tblclriskreasonmast Where Trim(tblclriskreasonmast.criskreasoncode) =  '" & Lcstr.Trim.Replace("'", "''") & "' "

            lcDatatable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' The status string begins with a two-character code. "99" means success, and any
            ' other code has its remaining text shown as the message. If no row matches, the text
            ' boxes keep their previous values.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Text, System.Windows.Forms.MessageBoxButtons.OK)
            End If
            If lcDatatable.Rows.Count > 0 Then
                ctxtRiskCode.Text = Trim(lcDatatable.Rows(0)("CRISKREASONCODE").ToString())
                ctxtRiskDesc.Text = Trim(lcDatatable.Rows(0)("CRISKREASONDESC").ToString())
            End If

        Catch Excep As Exception
            If Regex.IsMatch(Excep.StackTrace, ":line") Then
                If Val(Regex.Match(Excep.StackTrace, ":line").Index) > 0 Then
                    liLinTraVal = Val(Excep.StackTrace.Substring(Regex.Match(Excep.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & Excep.Message & vbCrLf & "Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & vbCrLf & "Line No : " & liLinTraVal, "ZENSATRO Error")
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the item name. Under Option Compare Text these comparisons ignore case. Names
    ''' with no branch do nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Dim liLinTraVal As Integer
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

        Catch Excep As Exception
            If Regex.IsMatch(Excep.StackTrace, ":line") Then
                If Val(Regex.Match(Excep.StackTrace, ":line").Index) > 0 Then
                    liLinTraVal = Val(Excep.StackTrace.Substring(Regex.Match(Excep.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & Excep.Message & vbCrLf & "Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & vbCrLf & "Line No : " & liLinTraVal, "ZENSATRO Error")
        End Try
    End Sub
    ''' <summary>
    ''' Insert mode. The role is checked first, then the controls are cleared, the editors unlocked
    ''' and the toolbar set to its "New" state.
    ''' </summary>
    Private Sub frmRiskReasonMaster_frmAdd() Handles Me.frmAdd
        Dim OBJ As Object
        Dim lcPrmcod As String = ""
        Dim liLinTraVal As Integer
        Try
            If Checkrole("RISKREASIONMASTERADD", "Risk Reason Master") = False Then
                Exit Sub
            End If
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")


            ' Refresh and Exit are disabled so the new record must be saved or cancelled. Escape
            ' can still clear the form through KeyDown.
            For Each OBJ In brMainMenu.Items
                If OBJ.name = "Refresh" Or OBJ.name = "Exit" Then
                    OBJ.enabled = False
                End If
            Next
        Catch Excep As Exception
            If Regex.IsMatch(Excep.StackTrace, ":line") Then
                If Val(Regex.Match(Excep.StackTrace, ":line").Index) > 0 Then
                    liLinTraVal = Val(Excep.StackTrace.Substring(Regex.Match(Excep.StackTrace, ":line").Index + 6))
                End If
            End If
            XtraMessageBox.Show(Me, "Error Description : " & Excep.Message & vbCrLf & "Method : " & System.Reflection.MethodInfo.GetCurrentMethod.Name & vbCrLf & "Line No : " & liLinTraVal, "ZENSATRO Error")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog over the whole list. The quoted aliases become column
    ''' captions, and pcColWidth gives one width per column. Using disposes the dialog even on the
    ''' early Exit Sub.
    ''' </summary>
    Private Sub frmRiskReasonMaster_frmBrowse() Handles Me.frmBrowse
        Dim lcQuery As String
        Using lcBrowse As New FrmCommonBrowse
        lcQuery = ""
        lcQuery += " Select Trim(tblclriskreasonmast.CRISKREASONCODE) as ""Risk Reason Code"" ,Trim(tblclriskreasonmast.CRISKREASONDESC) as ""Risk Reason Desc"" "
        lcQuery += " from tblclriskreasonmast "
        lcQuery += " Order by tblclriskreasonmast.CRISKREASONCODE "
        lcBrowse.pcBrowFormCap = "Browse : Risk Reason Master Details"
        lcBrowse.pcColWidth = "100,200"
        lcBrowse.pcBrowQuery = lcQuery
        lcBrowse.pcBrowseInputString = "CRISKREASONCODE"
        lcBrowse.ShowDialog(Me)
        ' An empty return means nothing was picked. Otherwise the returned code is displayed, and
        ' the returned position is applied to both the navigator and the grid. Both queries order
        ' by code, so that position lines up with moDataTable rows.
        If lcBrowse.pcBrowRetString = String.Empty Then
            Exit Sub
        Else
            DisplayRecords(lcBrowse.pcBrowRetString)
            DNFillDisplay.Position = lcBrowse.pnNetPosition
            grVwRiskMaster.FocusedRowHandle = lcBrowse.pnNetPosition
        End If
        End Using
    End Sub

    ''' <summary>
    ''' Needs the delete role and at least one record. After confirmation it sends mode "D" with the
    ''' displayed code and description to the same procedure that Save uses.
    ''' </summary>
    Private Sub frmRiskReasonMaster_frmDelete() Handles Me.frmDelete
        Dim lcErrStr As String
        If Checkrole("RISKREASIONMASTERDEL", "Risk Reason Master") = False Then
            Exit Sub
        End If
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
            Exit Sub
        End If

        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mCucat = "D"
            Dim larrInputArray As New ArrayList
            Dim larroutArray() As String
            WaitForm.Instance("Saving...", Me) = True
            larrInputArray.Add("oresult¥O¥C¥")
            larrInputArray.Add("iuact¥I¥C¥" & mCucat)
            larrInputArray.Add("icriskreasoncode¥I¥C¥" & ctxtRiskCode.Text.Trim())
            larrInputArray.Add("icriskreasondesc¥I¥C¥" & ctxtRiskDesc.Text.Trim())

            lcErrStr = LD_ExecProcedure("zensatro.sp_RiskReasonMaster", larrInputArray, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            ' The result may hold several ~-separated parts. On failure only the first part, minus
            ' its two-character status, is shown.
            larroutArray = Split(lcErrStr, "~")
            If lcErrStr.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(larroutArray(0).Substring(2), "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The list is reloaded before the form moves on, so the deleted row is gone from the
            ' navigator and the grid. An emptied table leaves the grid unbound and the form blank.
            FillDNFillDisplay()
            If mCucat = "D" Then
                XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
            End If
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            If moDataTable.Rows.Count <> 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString())
                FillGrid()
                DNFillDisplay.Enabled = True
            Else
                grConRiskMaster.DataSource = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Update mode needs the edit role and at least one record. The code box is locked because the
    ''' code identifies the row the procedure updates. The navigator is disabled so the record
    ''' cannot change mid-edit.
    ''' </summary>
    Private Sub frmRiskReasonMaster_frmEdit() Handles Me.frmEdit
        Dim OBJ As Object
        If Checkrole("RISKREASIONMASTEREDIT", "Risk Reason Master") = False Then
            Exit Sub
        End If
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
            For Each OBJ In brMainMenu.Items
                If OBJ.name = "Refresh" Or OBJ.name = "Exit" Then
                    OBJ.enabled = False
                End If
            Next
            ctxtRiskCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtRiskDesc.Focus()
        Else
            XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub frmRiskReasonMaster_frmExit() Handles Me.frmExit
        ' Only a confirmed exit sets IsExiting, which FormClosing needs. The exit action is
        ' recorded against this form's menu entry, and the main menu entries are re-enabled before
        ' closing.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuRiskReasonMaster.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuRiskReasonMaster)
            End With

            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Discards any edit after confirmation and returns to browse state. It reloads the list and
    ''' shows the first record, or leaves the form blank when the table is empty.
    ''' </summary>
    Private Sub frmRiskReasonMaster_frmRefresh() Handles Me.frmRefresh
        Dim OBJ As Object
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each OBJ In brMainMenu.Items
                If OBJ.name = "Save" Then
                    OBJ.enabled = False
                Else
                    OBJ.enabled = True
                End If

            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0)(0).ToString())
                FillGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Insert or update, depending on mCucat. Yes saves, No goes back to editing, and Cancel
    ''' discards the edit and returns to browsing.
    ''' </summary>
    Private Sub frmRiskReasonMaster_frmSave() Handles Me.frmSave

        Dim lcErrStr As String
        Dim lcokCancel As String
        Dim larrInputArray As New ArrayList
        Dim larroutArray() As String
        Dim obj As Object
        Dim liSetPos As Integer

        ' The DialogResult is stored as its numeric text, and the Case tests compare it as a
        ' number. Yes gives "6", which matches vbYes (6). No is 7 and Cancel is 2, so they match
        ' vbNo and vbCancel the same way.
        lcokCancel = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNoCancel)

        Select Case lcokCancel
            Case vbYes
                WaitForm.Instance("Saving...", Me) = True
                larrInputArray.Add("oresult¥O¥C¥")
                ' mCucat is "I" or "U" here, which tells the procedure whether to insert or
                ' update.
                larrInputArray.Add("iuact¥I¥C¥" & mCucat)
                larrInputArray.Add("icriskreasoncode¥I¥C¥" & ctxtRiskCode.Text.Trim())
                larrInputArray.Add("icriskreasondesc¥I¥C¥" & ctxtRiskDesc.Text.Trim())

                lcErrStr = LD_ExecProcedure("zensatro.sp_RiskReasonMaster", larrInputArray, gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...", Nothing) = False
                larroutArray = Split(lcErrStr, "~")
                If lcErrStr.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(larroutArray(0).Substring(2), "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' On success the procedure's own message (the text after "99") is shown.
                XtraMessageBox.Show(lcErrStr.Substring(2), "ZENSATRO - " + Me.Text, System.Windows.Forms.MessageBoxButtons.OK)
                FillDNFillDisplay()

                ' The list is reloaded and the saved code is re-read, so the form shows the
                ' stored, trimmed values and the grid includes a newly inserted row.
                DisplayRecords(ctxtRiskCode.Text)
                FillGrid()

                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                ' Back to browse mode, so the grid, navigator and P/N keys work again.
                mCucat = "X"
                DNFillDisplay.Enabled = True
            Case vbNo
                moLdcommFunc.LD_EnableChange(Me, True)
                ' Editing resumes, and the code stays editable only for a new record.
                ctxtRiskCode.Enabled = IIf(mCucat = "I", True, False)
            Case vbCancel
                ' The edit is discarded: controls are cleared, the browse toolbar is restored and
                ' the list is reloaded.
                mCucat = "X"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each obj In brMainMenu.Items
                    If obj.name = "Save" Then
                        obj.enabled = False
                    Else
                        obj.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                If moDataTable.Rows.Count > 0 Then
                    ' A negative index means no data row is focused. In that case the navigator
                    ' and the form fall back to the first record.
                    liSetPos = grVwRiskMaster.GetFocusedDataSourceRowIndex()
                    If liSetPos >= 0 Then
                        DNFillDisplay.Position = grVwRiskMaster.GetFocusedDataSourceRowIndex()
                        DisplayRecords(moDataTable.Rows(liSetPos)(0).ToString)
                    Else
                        DNFillDisplay.Position = 0
                        DisplayRecords(moDataTable.Rows(0)(0).ToString)
                    End If
                    FillGrid()
                End If
                DNFillDisplay.Enabled = True
        End Select


    End Sub

    Private Sub frmRiskReasonMaster_frmExcel() Handles Me.frmExcel
        ' Exports the grid view's current contents through the shared spreadsheet form.
        FrmSpreadSheet.ShowDocument(grVwRiskMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    ''' <summary>
    ''' Runs only while a code is displayed, and sets mode "S". The shared search form takes the
    ''' base query, the searchable fields and the ORDER BY separately.
    ''' </summary>
    Private Sub frmRiskReasonMaster_frmSearch() Handles Me.frmSearch
        Dim lcSQL As String
        Dim guSearch As frmCommonSearch

        Try
            If ctxtRiskCode.Text.Trim() <> "" Then
                guSearch = New frmCommonSearch
                mCucat = "S"

                lcSQL = ""
                lcSQL += " Select Trim(tblclriskreasonmast.criskreasoncode) as ""Risk Reason Code"" ,Trim(tblclriskreasonmast.criskreasondesc) as ""Risk Reason Desc"" "

                lcSQL += " from tblclriskreasonmast"

                With guSearch
                    pHelpon = ""
                    .Text = "Risk Reason Details"

                    .StartPosition = FormStartPosition.CenterParent

                    ' Each searchable field is a caption and a column expression joined by §, and
                    ' the fields are separated by ¥.
                    .SearchFiledsList = "Risk Reason Code§tblclriskreasonmast.criskreasoncode¥" _
                    + "Risk Reason Desc§Trim(tblclriskreasonmast.criskreasondesc)"
                    .SearchSQL = lcSQL
                    .ctxtSreachText.Text.ToUpper()

                    .OrderBy = " Order by tblclriskreasonmast.criskreasoncode "


                    .ShowDialog()
                    If .ResultList.Trim() = "" Then
                        Exit Sub
                    End If
                    Dim strStrings() As String
                    ' The returned string is ¥-separated with the code first. That code is
                    ' displayed, and the returned position is applied to the navigator and the
                    ' grid.
                    strStrings = Split(guSearch.pcSearchRetString, "¥")
                    DisplayRecords(strStrings(0).ToString())
                    DNFillDisplay.Position = guSearch.pnNetPosition
                    grVwRiskMaster.FocusedRowHandle = guSearch.pnNetPosition

                End With
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO - " & Me.Text, System.Windows.Forms.MessageBoxButtons.OK)

            End If

        Catch Excep As Exception
            CatchOperations(Excep, Me)
        Finally
            ' guSearch stays Nothing when no code was displayed, hence the check before Dispose.
            If guSearch IsNot Nothing Then guSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target row from the navigator's Position as read here. The bounds test turns
    ''' stepping past either end into a no-op. With 5 rows at position 4, Next gives 5, which fails
    ''' 5 &lt;= 4, so nothing is displayed. Other buttons keep the index and re-display the current
    ''' row.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lcKeyValue As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lcKeyValue = 0
                Case "Last"
                    lcKeyValue = moDataTable.Rows.Count - 1
                Case "Next"
                    lcKeyValue = lcKeyValue + 1
                Case "Prev"
                    lcKeyValue = lcKeyValue - 1
            End Select

            If lcKeyValue >= 0 And lcKeyValue <= moDataTable.Rows.Count - 1 Then
                DisplayRecords(moDataTable.Rows(lcKeyValue)(0).ToString)
                ' Only a successful move is recorded as a navigate action.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnuRiskReasonMaster)
            End If
        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try

    End Sub
    ''' <summary>
    ''' The grid binds to the same DefaultView as the navigator, so a row index means the same row
    ''' in both, and the grid is made read-only.
    ''' </summary>
    Private Sub FillGrid()
        grConRiskMaster.DataSource = moDataTable.DefaultView
        grVwRiskMaster.OptionsBehavior.Editable = False
    End Sub

    Private Sub grConRiskMaster_Click(sender As Object, e As EventArgs) Handles grConRiskMaster.Click
        ' Ignored while inserting or updating, so a click cannot overwrite the record being
        ' edited.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim lcKeyValue As Integer = grVwRiskMaster.GetFocusedDataSourceRowIndex()
        If lcKeyValue >= 0 Then
            DNFillDisplay.Position = grVwRiskMaster.GetFocusedDataSourceRowIndex()
            DisplayRecords(moDataTable.Rows(lcKeyValue)(0).ToString)
        End If
    End Sub

    Private Sub grVwRiskMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwRiskMaster.FocusedRowChanged
        ' A focus change, including one set by browse or search, keeps the navigator position and
        ' the displayed record in step with the grid, except during insert or update.
        If mCucat = "I" Or mCucat = "U" Then Exit Sub
        Dim lcKeyValue As Integer = grVwRiskMaster.GetFocusedDataSourceRowIndex()
        If lcKeyValue >= 0 Then
            DNFillDisplay.Position = lcKeyValue
            DisplayRecords(moDataTable.Rows(lcKeyValue)(0).ToString)
        End If
    End Sub
    Private Sub frmRiskReasonMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' In insert and update mode Escape offers to clear the form. In other modes P and N
            ' step backwards and forwards through the navigator buttons, which runs
            ' DNFillDisplay_ButtonClick.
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
        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After any key in the grid, the displayed record and the navigator are re-synced to the
    ''' focused data row. Negative indexes are skipped, and so are insert and update modes.
    ''' </summary>
    Private Sub grConRiskMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grConRiskMaster.KeyDown
        Try

            If mCucat = "I" Or mCucat = "U" Then
                Exit Sub
            End If
            Dim lcKeyValue As Integer = grVwRiskMaster.GetFocusedDataSourceRowIndex()
            If lcKeyValue < 0 Then
                Exit Sub
            End If
            DisplayRecords(moDataTable.Rows(lcKeyValue)(0).ToString)
            DNFillDisplay.Position = lcKeyValue
        Catch Excep As Exception
            CatchOperations(Excep, Me)
        End Try
    End Sub
End Class
