' Maintains a master list of portfolio codes and descriptions. The full list is fetched through
' getPortfolioMaster and Convert_XML into dtFillDisplay, which backs the record navigator
' DNFillDisplay and the read-only grid, while the detail fields show one record fetched again by
' its code. Toolbar clicks and keys become private events, and each event is handled by one method
' in this class. The shared pcFuncFlag holds the current mode ("Create", "Edit", "Search", "D" or
' "C") and decides which keys act. Save and Delete send the mode and fields to fn_CCMS_Transfer
' and treat a reply starting with "00" as success. Option Compare Text makes every string
' comparison here ignore case, including the mode checks and menu item names.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMSCommonFun
Imports CCMService.Authentication
Imports CCMService.Common
Imports System.Text.RegularExpressions


Public Class frmPortfolioMaster

    Private LDToolBar As New LDToolBar
    Private LDconnection As New LDconnection
    ''' <summary>
    ''' Full list from the empty-code request. Column 0 of each row is the key passed to
    ''' fn_GetDispDetails, and the navigator position and the grid's data-source indexes refer to
    ''' row indexes in this table. Each reload replaces it rather than refilling it, so the grid
    ''' must be rebound through fn_GrdFillPortfolioMaster afterwards.
    ''' </summary>
    Private dtFillDisplay As New DataTable

    Private ObjLDcommonFunctions As New LDcommonFunctions
    ''' <summary>
    ''' Current mode. "Create" and "Edit" are set when editing starts and block the navigation keys;
    ''' "D", "C" and "Search" are set by delete, cancel and reference search. Save and delete also
    ''' send its value as FUNCFLAG.
    ''' </summary>
    Dim pcFuncFlag As String

    ''' <summary>
    ''' Raised by brMainMenu_ItemClick and the key handlers. Each has one handler in this class
    ''' bound through a Handles clause, so raising an event runs that handler at once.
    ''' </summary>
    Private Event CreateClickProc()
    Private Event SearchClickProc()
    Private Event SaveClickProc()
    Private Event CancelClickProc()
    Private Event ExitClickProc()
    Private Event DeleteClickProc()
    Private Event BrowseClickProc()
    Private Event CommonSearchClick()
    Private Event ResetClickProc()

#Region "CCMS DECLARATION"
    ''' <summary>
    ''' Stays False until the user confirms Exit. While it is False, FormClosing cancels every close
    ''' attempt, so RaiseExitClick is the only path in this class that can close the form.
    ''' </summary>
    Private pblnClosebutton As Boolean
    Private objclsMasterother As New TORVEDOR.clsMasterother
#End Region

    ''' <summary>
    ''' Shows the wait form before the designer builds the controls; frmPortfolioMaster_Load hides
    ''' it again once loading finishes without error.
    ''' </summary>
    Sub New()
        WaitForm.Instance(, Me) = True
        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Private Sub frmPortfolioMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If pblnClosebutton = False Then
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Outside editing, Escape raises Cancel, which still asks for confirmation. During Create or
    ''' Edit, Escape is left to frmPortfolioMaster_KeyDown. The flag is set to "C" before the event
    ''' is raised, so it reads "C" even if the user declines the prompt.
    ''' </summary>
    Private Sub frmPortfolioMaster_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles Me.KeyPress
        If (e.KeyChar = ChrW(Keys.Escape)) Then
            If (pcFuncFlag = "Create") Or (pcFuncFlag = "Edit") Then Exit Sub
            pcFuncFlag = "C"
            RaiseEvent CancelClickProc()
        End If

    End Sub
    ''' <summary>
    ''' Pins the form to the top-left corner, sets up the toolbar, and loads the list, showing its
    ''' first row in the fields and grid. It then locks the fields and enables every toolbar item
    ''' except Save; Cancel and the Cancel branch of Save restore this same view state.
    ''' </summary>
    Private Sub frmPortfolioMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ObjLDcommonFunctions.LD_DisableCloseButton(Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            ' Names of the toolbar items, handed to LD_ToolBar together with the bar manager and
            ' the bar.
            Dim bseObj As New ArrayList
            With bseObj
                .Add("mnuFooterNo")
                .Add("mnuFooterCancel")
                .Add("mnuFooterExit")
                .Add("Separator6")
                .Add("mnuFooterSave")
                .Add("mnuFooterReset")
                .Add("mnuFooterRefresh")
                .Add("mnuFooterSearch")
            End With
            LDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, bseObj)
            fn_PortfolioMasterDisp()
            ' With no records the fields stay empty and the grid stays unbound. Otherwise column 0
            ' of the first row is the code of the record shown first.
            If dtFillDisplay.Rows.Count > 0 Then
                fn_GetDispDetails(dtFillDisplay.Rows(0)(0).ToString)
                fn_GrdFillPortfolioMaster()
            End If
            ObjLDcommonFunctions.LD_EnableChange(Me, False)
            For Each BarItem In brMainMenu.Items
                If BarItem.Name = "mnuFooterSave" Then
                    BarItem.Enabled = False
                Else
                    BarItem.Enabled = True
                End If
            Next
            WaitForm.Instance() = False
        Catch ex As Exception
            ' The stack trace is searched for "espace". When a match is found past position 0, the
            ' text right after it (match index plus its 6 characters) is converted to an Integer
            ' and shown after the message and the method name. With no match the number shown is
            ' 0. The handlers below repeat this block.
            Dim pnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    pnErrLine = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If
            Dim dr As DialogResult = XtraMessageBox.Show(Me, vbCrLf + ex.Message + vbCrLf + Reflection.MethodBase.GetCurrentMethod.Name + vbCrLf & pnErrLine, CommonMSG.Progcap)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The empty-code request is the one used for the whole list, while fn_GetDispDetails passes a
    ''' code to get one record. The converted table replaces dtFillDisplay and is bound only to the
    ''' navigator, so callers rebind the grid themselves. Errors go to ClsParameter.Onerror.
    ''' </summary>
    Private Sub fn_PortfolioMasterDisp()
        Try
            Dim pcfillSQL As String
            Dim pcxmlDetails As String = ""
            pcfillSQL = objclsMasterother.getPortfolioMaster(ClsParameter.pcBcode, 1, "", ClsParameter.pgtraceid)
            dtFillDisplay = Convert_XML(pcfillSQL, ClsParameter.pcSystemCode, ClsParameter.pcComp, ClsParameter.userid(0), pcxmlDetails, ClsParameter.pgtraceid)
            DNFillDisplay.DataSource = dtFillDisplay.DefaultView
        Catch ex As Exception
            ClsParameter.Onerror(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the code and description fields from the first row returned for pccode. Convert_XML
    ''' writes a status into pcComp. When its first two characters after trimming are not "00", the
    ''' text after them is shown; for example, a status "01abc" shows "abc". The fields are still
    ''' filled whenever rows came back.
    ''' </summary>
    Private Sub fn_GetDispDetails(ByVal pccode As String)
        Try
            Dim ptview As DataTable
            Dim pcfillSQL As String = ""
            Dim pcComp As String = ""
            ' A String compared with Nothing is compared as an empty string. So both Nothing and
            ' "" leave through Exit Try without fetching, and the fields keep their previous
            ' values.
            If pccode = Nothing Then Exit Try
            pcfillSQL = objclsMasterother.getPortfolioMaster(ClsParameter.pcBcode, 1, pccode, ClsParameter.pgtraceid)
            ptview = Convert_XML(pcfillSQL, ClsParameter.pcSystemCode, ClsParameter.pcComp, ClsParameter.userid(0), pcComp, ClsParameter.pgtraceid)
            ' Substring(0, 2) needs at least two characters after trimming. A shorter status
            ' throws and ends in the Catch block with the fields unchanged.
            If pcComp.Trim.Substring(0, 2) <> "00" Then
                Dim dr As DialogResult = XtraMessageBox.Show(pcComp.Substring(2).Trim(), CommonMSG.Progcap + Me.Text, MessageBoxButtons.OK)
            End If
            If ptview.Rows.Count > 0 Then
                Me.ctxtPortfolioCode.Text = Trim(ptview.Rows(0)("CPORTFOLIOCODE").ToString)
                Me.ctxtPortfolioDesc.Text = Trim(ptview.Rows(0)("CPORTFOLIODESC").ToString)
            End If
        Catch ex As Exception
            Dim pnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    pnErrLine = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If
            Dim dr As DialogResult = XtraMessageBox.Show(Me, vbCrLf + ex.Message + vbCrLf + Reflection.MethodBase.GetCurrentMethod.Name + vbCrLf & pnErrLine, CommonMSG.Progcap)
        End Try

    End Sub

    ''' <summary>
    ''' Maps the clicked item's name to its event. An item whose name is not listed does nothing,
    ''' and the name match ignores case.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "mnuFooterNo"
                    RaiseEvent CreateClickProc()
                Case "mnuFooterSearch"
                    RaiseEvent SearchClickProc()
                Case "mnuFooterSave"
                    RaiseEvent SaveClickProc()
                Case "mnuFooterCancel"
                    RaiseEvent CancelClickProc()
                Case "mnuFooterExit"
                    RaiseEvent ExitClickProc()
                Case "mnuFooterDelete"
                    RaiseEvent DeleteClickProc()
                Case "mnuFooterBrowse"
                    RaiseEvent BrowseClickProc()
                Case "mnuFooterFind"
                    RaiseEvent CommonSearchClick()
                Case "mnuFooterReset"
                    RaiseEvent ResetClickProc()
            End Select

        Catch ex As Exception
            Dim pnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    pnErrLine = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If
            XtraMessageBox.Show(Me, vbCrLf + ex.Message + vbCrLf + Reflection.MethodBase.GetCurrentMethod.Name + vbCrLf & pnErrLine, CommonMSG.Progcap)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new record. LD_Validation is checked with the key column name and the caption, and
    ''' if it fails the form stays as it is. On success the fields are cleared and unlocked and the
    ''' toolbar switches to its "EDIT" layout. Cancel and Exit are disabled, so from the toolbar
    ''' only Save ends the edit: its No answer keeps editing and its Cancel answer discards it.
    ''' </summary>
    Private Sub RaiseNewClick() Handles Me.CreateClickProc
        Dim ObjVlad As String = ""
        Dim ObjKeyid, KeyCode As String
        Try
            ObjKeyid = "CPORTFOLIOCODE"
            KeyCode = "Portfolio Master"
            If Not ClsParameter.LD_Validation(ObjKeyid, KeyCode) Then
                Exit Try
            Else
                ObjLDcommonFunctions.LD_ClearControls(Me)
                pcFuncFlag = "Create"
                ObjLDcommonFunctions.LD_EnableChange(Me, True)
                LDToolBar.LD_EnableDisableToolBar(brMainMenu, "EDIT")
                For Each BarItem In brMainMenu.Items
                    If BarItem.Name = "mnuFooterCancel" Or BarItem.Name = "mnuFooterExit" Then
                        BarItem.Enabled = False
                    End If
                Next
            End If
        Catch ex As Exception
            Dim pnErrLine As Integer
            If Regex.IsMatch(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(Regex.Match(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    pnErrLine = ex.StackTrace.Substring(Regex.Match(ex.StackTrace, "espace", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If
            XtraMessageBox.Show(Me, vbCrLf + ex.Message + vbCrLf + Reflection.MethodBase.GetCurrentMethod.Name + vbCrLf & pnErrLine, CommonMSG.Progcap)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog on the full-list request, with CPORTFOLIOCODE as the input
    ''' column. An empty return string means nothing was chosen. Otherwise the returned code is
    ''' displayed, and pnNetPosition moves both the navigator and the grid focus. If the focus
    ''' changes, grVwPortfolioMaster_FocusedRowChanged fires and loads that row as well.
    ''' </summary>
    Private Sub RaiseBrowseClick() Handles Me.BrowseClickProc
        Dim frmBrowse As New FrmCommonBrowse
        Dim pcBrowseSQL As String = objclsMasterother.getPortfolioMaster(ClsParameter.pcBcode, 1, "", ClsParameter.pgtraceid)
        frmBrowse.pcBrowFormCap = ""
        frmBrowse.pcColWidth = ""
        frmBrowse.pcBrowQuery = pcBrowseSQL
        frmBrowse.pcBrowseInputString = "CPORTFOLIOCODE"
        frmBrowse.pcBrowseoption = ""
        Dim dr As DialogResult = frmBrowse.ShowDialog(Me)
        If frmBrowse.pcBrowRetString <> String.Empty Then
            fn_GetDispDetails(frmBrowse.pcBrowRetString)
            DNFillDisplay.Position = CInt(frmBrowse.pnNetPosition)
            grVwPortfolioMaster.FocusedRowHandle = CInt(frmBrowse.pnNetPosition)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the displayed record after LD_Validation (called with an empty key column) and a Yes
    ''' answer. The request list holds the function id, then "key|value" entries for the flag "D",
    ''' the trimmed code and the trimmed description. A reply that does not start with "00" shows
    ''' its part before the first CommonMSG.dup separator, minus the two status characters, and
    ''' leaves the form as it was.
    ''' </summary>
    Private Sub RaiseDeleteClick() Handles Me.DeleteClickProc
        Dim ObjKeyid As String = ""
        Dim KeyCode As String = "Portfolio Master"
        If Not ClsParameter.LD_Validation(ObjKeyid, KeyCode) Then Exit Sub
        If dtFillDisplay.Rows.Count = 0 Then
            XtraMessageBox.Show(CommonMSG.RecAdd, CommonMSG.Progcap + Me.Text, MessageBoxButtons.OK)
        Else
            If XtraMessageBox.Show("", CommonMSG.Progcap + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                pcFuncFlag = "D"
                WaitForm.Instance(, Me) = True
                Dim cAddStr As New ArrayList
                cAddStr.Add(CommonMSG.FunctionId)
                cAddStr.Add("FUNCFLAG|" + pcFuncFlag)
                cAddStr.Add("CPORTFOLIOCODE|" + Me.ctxtPortfolioCode.Text.Trim)
                cAddStr.Add("CPORTFOLIODESC|" + Me.ctxtPortfolioDesc.Text.Trim)
                WaitForm.Instance() = False
                Dim result As String = fn_CCMS_Transfer(CommonMSG.TransId, cAddStr, ClsParameter.pcSystemCode, ClsParameter.pcComp, ClsParameter.userid(0), 1)
                Dim pcSplits As String() = Split(result, CommonMSG.dup, -1, CompareMethod.Text)
                If result.Substring(0, 2) <> "00" Then
                    Dim dr As DialogResult = XtraMessageBox.Show(pcSplits(0).Substring(2), CommonMSG.Progcap + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                cAddStr.Clear()
                ' After success the list is reloaded and the form returns to view mode, showing
                ' the new first row. If the list is now empty, the grid's DataSource is cleared
                ' instead, because the rebinding is skipped.
                fn_PortfolioMasterDisp()
                If pcFuncFlag = "D" Then
                    Dim dr As DialogResult = XtraMessageBox.Show("", CommonMSG.Progcap + Me.Text, MessageBoxButtons.OK)
                End If
                LDToolBar.LD_EnableDisableToolBar(brMainMenu, "mnuFooterSave")
                ObjLDcommonFunctions.LD_ClearControls(Me)
                ObjLDcommonFunctions.LD_EnableChange(Me, False)
                If dtFillDisplay.Rows.Count <> 0 Then
                    fn_GetDispDetails(dtFillDisplay.Rows(0)(0).ToString)
                    fn_GrdFillPortfolioMaster()
                    DNFillDisplay.Enabled = True
                Else
                    grConPortfolioMaster.DataSource = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches the displayed record into Edit mode. The code field is locked so the key cannot
    ''' change, and the navigator is disabled so the record cannot change while editing. Cancel and
    ''' Exit are disabled as in RaiseNewClick, and focus goes to the description. With an empty
    ''' list, only CommonMSG.RecAdd is shown.
    ''' </summary>
    Private Sub RaiseSearchClick() Handles Me.SearchClickProc
        Dim ObjKeyid, KeyCode As String
        ObjKeyid = ""
        KeyCode = "Portfolio Master"
        If Not ClsParameter.LD_Validation(ObjKeyid, KeyCode) Then
            Exit Sub
        End If

        If dtFillDisplay.Rows.Count > 0 Then
            pcFuncFlag = "Edit"
            ObjLDcommonFunctions.LD_EnableChange(Me, True)
            LDToolBar.LD_EnableDisableToolBar(brMainMenu, "mnuFooterSearch")
            For Each BarItem In brMainMenu.Items
                If BarItem.Name = "mnuFooterCancel" Or BarItem.Name = "mnuFooterExit" Then
                    BarItem.Enabled = False
                End If
            Next
            Me.ctxtPortfolioCode.Enabled = False
            DNFillDisplay.Enabled = False
            Me.ctxtPortfolioDesc.Focus()
        Else
            Dim dr As DialogResult = XtraMessageBox.Show(CommonMSG.RecAdd, CommonMSG.Progcap + Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' Setting pblnClosebutton before Close lets frmPortfolioMaster_FormClosing allow the close.
    ''' Before closing, the listed frmMenu items, including the one for this form, are enabled
    ''' again, and an Exit action is recorded against mnuPortfolioMaster. Answering No changes
    ''' nothing.
    ''' </summary>
    Private Sub RaiseExitClick() Handles Me.ExitClickProc
        If XtraMessageBox.Show(CommonMSG.ExitMSG, CommonMSG.Progcap + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            pblnClosebutton = True
            Dim tmpfrmmenuframe As frmMenu
            tmpfrmmenuframe = My.Forms.frmMenu
            tmpfrmmenuframe.mnucompparameter.Enabled = True
            tmpfrmmenuframe.mnCompany.Enabled = True
            tmpfrmmenuframe.mnumandatory.Enabled = True
            tmpfrmmenuframe.mnuResetDisplay.Enabled = True
            tmpfrmmenuframe.mnuPortfolioMaster.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.[Exit], My.Forms.frmMenu.mnuPortfolioMaster)
            tmpfrmmenuframe = Nothing
            Dispose(True)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' After a Yes to CommonMSG.DelMSG, discards any edit. The fields are cleared and locked, every
    ''' toolbar item except Save is enabled, and the list is reloaded with its first row shown and
    ''' the navigator enabled again.
    ''' </summary>
    Private Sub RaiseCancelClick() Handles Me.CancelClickProc
        If XtraMessageBox.Show(CommonMSG.DelMSG, CommonMSG.Progcap + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            pcFuncFlag = "C"
            ObjLDcommonFunctions.LD_ClearControls(Me)
            ObjLDcommonFunctions.LD_EnableChange(Me, False)
            For Each BarItem In brMainMenu.Items
                If BarItem.Name = "mnuFooterSave" Then
                    BarItem.Enabled = False
                Else
                    BarItem.Enabled = True
                End If
            Next
            fn_PortfolioMasterDisp()
            If dtFillDisplay.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                fn_GetDispDetails(dtFillDisplay.Rows(0)(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The message box result is converted to Integer and stored as text, then compared with
    ''' DialogResult values through implicit conversion. For example, Yes gives 6, kept as "6",
    ''' which equals DialogResult.Yes.
    ''' </summary>
    Private Sub RaiseSaveClick() Handles Me.SaveClickProc
        Dim pcSaveType As String = CInt(XtraMessageBox.Show(CommonMSG.SaveMSG, CommonMSG.Progcap + Me.Text, MessageBoxButtons.YesNoCancel))
        If pcSaveType = DialogResult.Yes Then
            WaitForm.Instance(, Me) = True
            Dim cAddStr As New ArrayList
            cAddStr.Add(CommonMSG.FunctionId)
            ' The current mode, "Create" or "Edit", goes out as FUNCFLAG, so one request layout
            ' serves both new and changed records.
            cAddStr.Add("FUNCFLAG|" + pcFuncFlag)
            cAddStr.Add("CPORTFOLIOCODE|" + Me.ctxtPortfolioCode.Text.Trim)
            cAddStr.Add("CPORTFOLIODESC|" + Me.ctxtPortfolioDesc.Text.Trim)
            WaitForm.Instance() = False
            Dim result As String = fn_CCMS_Transfer(CommonMSG.TransId, cAddStr, ClsParameter.pcSystemCode, ClsParameter.pcComp, ClsParameter.userid(0), 1)
            Dim pcSplits As String() = Split(result, CommonMSG.dup, -1, CompareMethod.Text)
            ' A reply that does not start with "00" shows its first segment minus the status
            ' characters and leaves the form in its editing state, so the user can correct the
            ' fields and save again. On success the whole reply minus those two characters is
            ' shown, the list is reloaded, the saved code is redisplayed, the grid is rebound and
            ' the fields are locked.
            If result.Substring(0, 2) <> "00" Then
                Dim dr As DialogResult = XtraMessageBox.Show(pcSplits(0).Substring(2), CommonMSG.Progcap + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                Dim dr As DialogResult = XtraMessageBox.Show(result.Substring(2), CommonMSG.Progcap + Me.Text, MessageBoxButtons.OK)
                cAddStr.Clear()
                fn_PortfolioMasterDisp()
                fn_GetDispDetails(ctxtPortfolioCode.Text)
                fn_GrdFillPortfolioMaster()
                LDToolBar.LD_EnableDisableToolBar(brMainMenu, "mnuFooterSave")
                ObjLDcommonFunctions.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If
        ElseIf pcSaveType = DialogResult.No Then
            ' No keeps editing. The fields are unlocked again, the code field stays editable only
            ' for a new record, and any other mode becomes "Edit".
            ObjLDcommonFunctions.LD_EnableChange(Me, True)
            ctxtPortfolioCode.Enabled = IIf(pcFuncFlag = "Create", True, False)
            If pcFuncFlag <> "Create" Then pcFuncFlag = "Edit"
        ElseIf pcSaveType = DialogResult.Cancel Then
            ' Cancel discards the edit as RaiseCancelClick does, but without its prompt. It then
            ' redisplays the grid's focused row, or the first row when the grid has no focused
            ' data row (negative index).
            pcFuncFlag = "C"
            ObjLDcommonFunctions.LD_ClearControls(Me)
            ObjLDcommonFunctions.LD_EnableChange(Me, False)
            For Each BarItem In brMainMenu.Items
                If BarItem.Name = "mnuFooterSave" Then
                    BarItem.Enabled = False
                Else
                    BarItem.Enabled = True
                End If
            Next
            fn_PortfolioMasterDisp()
            If dtFillDisplay.Rows.Count > 0 Then
                Dim pnCurrentdisplayRowIndex As Integer
                pnCurrentdisplayRowIndex = grVwPortfolioMaster.GetFocusedDataSourceRowIndex()
                If pnCurrentdisplayRowIndex >= 0 Then
                    DNFillDisplay.Position = grVwPortfolioMaster.GetFocusedDataSourceRowIndex()
                    fn_GetDispDetails(dtFillDisplay.Rows(pnCurrentdisplayRowIndex)(0).ToString)
                Else
                    DNFillDisplay.Position = 0
                    fn_GetDispDetails(dtFillDisplay.Rows(0)(0).ToString)
                End If
                fn_GrdFillPortfolioMaster()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Auto-sizes the grid's column widths through LD_AutoResizeColumnWidth.
    ''' </summary>
    Private Sub RaiseResetClick() Handles Me.ResetClickProc
        LD_AutoResizeColumnWidth(grVwPortfolioMaster, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    ''' <summary>
    ''' Runs a reference search over description and code. A record must be displayed (a non-blank
    ''' code field); otherwise only CommonMSG.Search is shown. The dialog gets the full-list request
    ''' and its column layout. Its result is split on CommonMSG.dup, the first part is taken as the
    ''' code to display, and pnNetPosition moves the navigator and the grid focus.
    ''' </summary>
    Private Sub RaiseCommonSearchClick() Handles Me.CommonSearchClick
        Try

            If Me.ctxtPortfolioCode.Text.Trim <> "" Then
                Dim frmCommonSearch As New frmCommonSearch
                Dim pcSearchTab() As String
                Dim pcSearchSQL As String
                Dim pcSearchStr As String
                pcFuncFlag = "Search"
                pcSearchSQL = objclsMasterother.getPortfolioMaster(ClsParameter.pcBcode, 1, "", ClsParameter.pgtraceid)
                With frmCommonSearch
                    ClsParameter.pcformSearchCap = ""
                    .Text = "Portfolio Code Reference Search"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "CPORTFOLIODESC,CPORTFOLIOCODE"
                    .SearchSQL = pcSearchSQL
                    pcSearchStr = .ctxtSreachText.Text.ToUpper
                    .GridColumnNames = "Portfolio Desc~C|75,Portfolio Code~C|75"
                    Dim result = .ShowDialog
                    ' A blank ResultList means nothing was chosen, so the sub ends with the
                    ' current record still shown and pcFuncFlag left as "Search".
                    If .ResultList.Trim = "" Then Exit Sub
                    pcSearchTab = Split(frmCommonSearch.pcSearchRetString, CommonMSG.dup, -1, CompareMethod.Text)
                    fn_GetDispDetails(pcSearchTab(0).ToString)
                    DNFillDisplay.Position = frmCommonSearch.pnNetPosition
                    grVwPortfolioMaster.FocusedRowHandle = frmCommonSearch.pnNetPosition
                End With
            Else
                XtraMessageBox.Show(CommonMSG.Search, CommonMSG.Progcap + Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            ClsParameter.Onerror(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the target row from the button pressed. First is 0, Last is Rows.Count - 1, Next
    ''' and Prev step by one from the navigator's position, and any other button keeps the position.
    ''' The target is shown only when it lies within 0 to Rows.Count - 1. For example, Prev at
    ''' position 0 gives -1 and nothing happens; with 5 rows, Next at 4 gives 5 and nothing happens.
    ''' Only a displayed move is recorded as a navigation action.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim ibcurr_pos As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    ibcurr_pos = 0
                Case "Last"
                    ibcurr_pos = dtFillDisplay.Rows.Count - 1
                Case "Next"
                    ibcurr_pos = ibcurr_pos + 1
                Case "Prev"
                    ibcurr_pos = ibcurr_pos - 1
            End Select
            If ibcurr_pos >= 0 And ibcurr_pos <= dtFillDisplay.Rows.Count - 1 Then
                fn_GetDispDetails(dtFillDisplay.Rows(ibcurr_pos)(0).ToString)
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, My.Forms.frmMenu.mnuPortfolioMaster)
            End If
        Catch ex As Exception
            ClsParameter.Onerror(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to the current list view and makes it read-only. It has to follow
    ''' fn_PortfolioMasterDisp, which replaces dtFillDisplay.
    ''' </summary>
    Private Sub fn_GrdFillPortfolioMaster()
        grConPortfolioMaster.DataSource = dtFillDisplay.DefaultView
        grVwPortfolioMaster.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' On a click, brings the fields and navigator back in line with the grid's focused data row,
    ''' and skips when no data row is focused.
    ''' </summary>
    Private Sub grConPortfolioMaster_Click(sender As Object, e As EventArgs) Handles grConPortfolioMaster.Click
        Dim pnCurrentFocusedRowIndex As Integer
        pnCurrentFocusedRowIndex = grVwPortfolioMaster.GetFocusedDataSourceRowIndex()
        If pnCurrentFocusedRowIndex >= 0 Then
            DNFillDisplay.Position = grVwPortfolioMaster.GetFocusedDataSourceRowIndex()
            fn_GetDispDetails(dtFillDisplay.Rows(pnCurrentFocusedRowIndex)(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' GetFocusedDataSourceRowIndex gives the row's index in dtFillDisplay rather than its place in
    ''' the grid, so the fields and navigator follow the right record even when the grid is sorted.
    ''' A negative value means no data row is focused and is ignored.
    ''' </summary>
    Private Sub grVwPortfolioMaster_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwPortfolioMaster.FocusedRowChanged

        Dim pnCurrentFocusedRowIndex As Integer
        pnCurrentFocusedRowIndex = grVwPortfolioMaster.GetFocusedDataSourceRowIndex()
        If pnCurrentFocusedRowIndex < 0 Then Exit Sub
        DNFillDisplay.Position = pnCurrentFocusedRowIndex
        fn_GetDispDetails(dtFillDisplay.Rows(pnCurrentFocusedRowIndex)(0).ToString)
    End Sub

    ''' <summary>
    ''' During Create or Edit, every key is ignored here except key code 27, which raises Cancel
    ''' with its confirmation. Otherwise, key codes 80 and 78 press the navigator's Prev and Next
    ''' buttons as a click would.
    ''' </summary>
    Private Sub frmPortfolioMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try
            If (pcFuncFlag = "Create") Or (pcFuncFlag = "Edit") Then
                If e.KeyCode = 27 Then
                    RaiseEvent CancelClickProc()
                End If
                Exit Sub

            End If
            If e.KeyCode = 80 Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = 78 Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        Catch ex As Exception
            ClsParameter.Onerror(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' After key presses, keeps the fields and navigator on the grid's focused data row, except
    ''' while creating or editing. A negative index means no data row is focused.
    ''' </summary>
    Private Sub grConPortfolioMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles grConPortfolioMaster.KeyDown
        Try
            If (pcFuncFlag = "Create") Or (pcFuncFlag = "Edit") Then
                Exit Sub
            End If

            Dim pnCurrentFocusedRowIndex As Integer
            pnCurrentFocusedRowIndex = grVwPortfolioMaster.GetFocusedDataSourceRowIndex()
            If pnCurrentFocusedRowIndex < 0 Then Exit Sub
            fn_GetDispDetails(dtFillDisplay.Rows(pnCurrentFocusedRowIndex)(0).ToString)
            DNFillDisplay.Position = pnCurrentFocusedRowIndex

        Catch ex As Exception
            ClsParameter.Onerror(ex, Me)
        End Try
    End Sub
End Class
