' Maintains a common branch master, where each record links a branch code to a firm and to branch
' codes and DP IDs in three linked schemas, reached through database links. On load it builds the
' toolbar, fills the navigator and grid from one DataTable, fills the three lookups, and shows the
' first record. Toolbar clicks raise private events that run add, edit, save, delete, find,
' browse, Excel and exit. Save and delete both call the stored procedure SP_COMMONBRMAST with one
' parameter layout. The mCuact field tracks the current action and decides which handlers run.
' Option Compare Text makes every = string test in the file case-insensitive, including the menu
' item names and mCuact values.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class frmCommonBranchmaster
    Implements IMenuDetails
    ''' <summary>
    ''' Helper that builds and enables the toolbar items; it is set to Nothing on exit, so nothing
    ''' may use it after the Exit handler has run.
    ''' </summary>
    Private moLDToolBar As New LDToolBar
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Backing table for the navigator and grid, reloaded by FillDNFillDisplay; row indexes from
    ''' either control index into its Rows.
    ''' </summary>
    Private moDataTable As New DataTable
    ''' <summary>
    ''' Results of the lookup queries run in FillComboBox, kept beside the copies that
    ''' LD_FillLookUpCombo loads into the lookup editors.
    ''' </summary>
    Private LoRsFirm, LoRsCDSLDpid, LoRsNSDLDpid, moLDBranch As DataTable
    ''' <summary>
    ''' Profile row read on each save; its connection-string columns decide the Y/N connection flags
    ''' sent to the procedure.
    ''' </summary>
    Private moConnect As DataTable
    Private moCCMToolTipCtrl As New CCMToolTipCtrl
    ''' <summary>
    ''' The current action: "I" add, "U" edit, "D" delete, "R" refresh, "X" after a save is
    ''' cancelled. It is "" only until the first of these.
    ''' </summary>
    Private mCuact As String = ""
    ''' <summary>
    ''' These events are raised only inside this form, by BarManager_ItemClick and, for frmRefresh,
    ''' by Escape, and each is handled by one Handles method below.
    ''' </summary>
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmRefresh()
    Private Event frmDelete()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmFind()
    Private Event frmExit()
    Private Event frmExcel()
    ''' <summary>
    ''' Firm number found for the NSDL DP ID, set by DisplayRecords and leNSDLDPID_Validating, and
    ''' sent as innsdlfirmnumber on save; 0 when no row or a null value is found.
    ''' </summary>
    Public lnNSDLFirmnumber As Int32
    Private lcFirmname As String = ""
    ''' <summary>
    ''' Set only after the user confirms Exit. FormClosing cancels every close until then, and
    ''' branch-code validation skips its checks once it is set.
    ''' </summary>
    Private IsExiting As Boolean
    Public Sub New()
        ' Shows the loading wait form before the controls are built; Load hides it at the end of
        ' its Try block.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    Private Sub frmCommonBranchmaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The close button is disabled in Load, and any other close attempt is cancelled here, so
        ' the form closes only through the Exit action.
        If IsExiting = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmCommonBranchmaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Space is set as the close-up key for the firm and CDSL lookups, so a choice can be
        ' confirmed from the keyboard.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        leLDFirmName.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCDSLDPID.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim aTool As New ArrayList
            ' Each entry is a caption, where & marks the access key, followed by a number after
            ' "$", passed as is to LD_ToolBar.
            With aTool
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, aTool)
            ' The navigator data must be loaded before the record display, because the first row's
            ' branch code comes from moDataTable.
            FillDNFillDisplay()
            FillComboBox()
            ' With an empty table, no record is shown and the grid is not bound.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
                FillGrid()
            End If
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Viewing state: every item except Save is enabled, and each item's hint is set to its
            ' name.
            For Each brMenuItem In brMainMenu.Items
                If brMenuItem.name = "Save" Then
                    brMenuItem.enabled = False
                Else
                    brMenuItem.enabled = True
                End If
                brMenuItem.hint = brMenuItem.name
            Next
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads all branch rows joined to the firm table over the link, ordered by branch code, into
    ''' moDataTable. The result must start with "99" for the load to count as good.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim Errstr As String = ""
            Dim LcStr As String = ""
            LcStr += " Select tblCommonbrmast.cCommonbranchcode as CCOMMONBRANCHCODE, "
            LcStr += " ldbo.tblfirmcreation.cFirmname as CFIRMNAME,tblCommonbrmast.cLdbranchcode as CLDBRANCHCODE, "
            LcStr += " tblCommonbrmast.nCdsldpid as NCDSLDPID, tblCommonbrmast.cCdslbranchcode as CCDSLBRANCHCODE, "
            LcStr += " tblCommonbrmast.cNsdldpid as CNSDLDPID, tblCommonbrmast.cNsdlbranchcode as CNSDLBRANCHCODE "
            LcStr += " from tblCommonbrmast tblCommonbrmast, ldbo.tblfirmcreation@cmldlink "
            LcStr += " Where tblCommonbrmast.cldfirmcode=ldbo.tblfirmcreation.cUSerFirmcode "
            LcStr += "  Order By tblCommonbrmast.cCommonbranchcode "
            moDataTable = LD_DataTable(LcStr, gcUserId, gcUserPass, gcDataString(0), Errstr)
            ' Any status other than a leading "99" counts as an error. The text after the first
            ' two characters is shown, and the navigator keeps its previous source. A status
            ' shorter than two characters throws, and the exception reaches CatchOperations.
            If Errstr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(Errstr.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The navigator is bound only when rows came back, so an empty result leaves its
            ' earlier binding in place.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the edit controls from the branch row whose code matches Lcstr, then looks up the NSDL
    ''' firm number for that row's NSDL DP ID.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim mStr As String = ""
            ' In VB an empty string equals Nothing, so both a missing and a blank code return here
            ' without touching the controls.
            If Lcstr = Nothing Then Exit Sub
            Dim Errstr As String = ""
            Dim lcQuery As String = ""
            lcQuery += " Select tblCommonbrmast.cCommonbranchcode as cCommonbranchcode, "
            lcQuery += " ldbo.tblfirmcreation.cFirmname as cFirmname,tblCommonbrmast.cLdbranchcode as cLdbranchcode, "
            lcQuery += " tblCommonbrmast.nCdsldpid as nCdsldpid, tblCommonbrmast.cCdslbranchcode as cCdslbranchcode, "
            lcQuery += " tblCommonbrmast.cNsdldpid as cNsdldpid, tblCommonbrmast.cNsdlbranchcode as cNsdlbranchcode "
            lcQuery += " from tblCommonbrmast tblCommonbrmast, ldbo.tblfirmcreation@cmldlink "
            lcQuery += " Where tblCommonbrmast.cldfirmcode=ldbo.tblfirmcreation.cUSerFirmcode "
            ' Single quotes are doubled, so a code such as A'1 becomes 'A''1' inside the literal.
            lcQuery += " and tblCommonbrmast.cCommonbranchcode= '" & Lcstr.Trim.Replace("'", "''") & "' "
            Dim LoDtBranch As DataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), Errstr)
            ' An unknown code leaves the controls showing the previous record.
            If LoDtBranch.Rows.Count = 0 Then Exit Sub
            ctxtBranchCode.Text = Trim(LoDtBranch(0).Item("cCommonbranchcode").ToString())
            leLDFirmName.Text = Trim(LoDtBranch(0).Item("cFirmname").ToString())
            ctxtLDBranch.Text = Trim(LoDtBranch(0).Item("cLdbranchcode").ToString())
            leCDSLDPID.Text = Trim(LoDtBranch(0).Item("NCDSLDPID").ToString())
            ctxtCDSLBranch.Text = Trim(LoDtBranch(0).Item("cCdslbranchcode").ToString())
            leNSDLDPID.Text = Trim(LoDtBranch(0).Item("cNsdldpid").ToString())
            ctxtNSDLBranch.Text = Trim(LoDtBranch(0).Item("cNsdlbranchcode").ToString())
            mStr = ""
            ' The NSDL firm number is looked up after the DP ID text has been set, because the
            ' query reads leNSDLDPID.Text.
            mStr += "Select dpnsdl.tblcompanymaster.nFirmnumber as nFirmnumber from dpnsdl.tblcompanymaster@cmnsdllink "
            mStr += "Where dpnsdl.tblcompanymaster.cdpid='" & leNSDLDPID.Text.Replace("'", "''") + "'"
            Dim LoDt = LD_DataTable(mStr, gcUserId, gcUserPass, gcDataString(0), Errstr)
            If Errstr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(Errstr.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If LoDt.Rows.Count > 0 Then
                ' A null nFirmnumber maps to 0, just as a missing row does, so save always
                ' receives a number.
                lnNSDLFirmnumber = IIf(IsDBNull(LoDt.Rows(0).Item("nFirmnumber")) = True, 0, LoDt.Rows(0).Item("nFirmnumber"))
            Else
                lnNSDLFirmnumber = 0
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out the target row for the navigator button that was pressed and loads that row's
    ''' branch code into the controls.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            grVwCommonBranch.OptionsSelection.MultiSelect = False
            Dim lnpos As Int32 = DNFillDisplay.Position
            ' The button type is matched by enum name. Other button types keep the navigator's
            ' current Position, so the current row is shown again.
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    lnpos = 0
                Case "Last"
                    lnpos = moDataTable.Rows.Count - 1
                Case "Next"
                    lnpos = lnpos + 1
                Case "Prev"
                    lnpos = lnpos - 1
            End Select
            ' A target out of range is ignored. For example, with 5 rows, Next from position 4
            ' gives 5, which is above 4, so nothing loads and nothing is audited.
            If lnpos >= 0 And lnpos <= moDataTable.Rows.Count - 1 Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mnecommbrmaster)
                DisplayRecords(moDataTable.Rows(lnpos).Item(0).ToString())
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches toolbar clicks by item name to the matching private event, so each action's logic
    ''' lives in its own handler.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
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
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new record if the COMMONBRANCHADD role check passes. It clears the fields, sets
    ''' mode "I", enables editing, and disables Refresh, Exit and the navigator so nothing can
    ''' overwrite the entry before Save.
    ''' </summary>
    Private Sub frmCommonBranchmaster_frmAdd() Handles Me.frmAdd
        If Checkrole("COMMONBRANCHADD", "Common Branch Add") = False Then Exit Sub
        Try
            moLdcommFunc.LD_ClearControls(Me)
            mCuact = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            For Each brMenuItem In brMainMenu.Items
                If brMenuItem.name = "Refresh" Or brMenuItem.name = "Exit" Then
                    brMenuItem.enabled = False
                End If
            Next
            DNFillDisplay.Enabled = False
            ctxtBranchCode.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Starts editing the shown record. It is refused with a message when the table has no rows.
    ''' </summary>
    Private Sub frmCommonBranchmaster_frmEdit() Handles Me.frmEdit
        If Checkrole("COMMONBRANCHEDIT", "Common Branch Edit") = False Then Exit Sub
        Try
            If moDataTable.Rows.Count > 0 Then
                mCuact = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each brMenuItem In brMainMenu.Items
                    If brMenuItem.name = "Refresh" Or brMenuItem.name = "Exit" Then
                        brMenuItem.enabled = False
                    End If
                Next
                ' The branch code stays locked during an edit, because it is the value sent as
                ' iccommonbrcode and the value used to reload the record after the save.
                ctxtBranchCode.Enabled = False
                DNFillDisplay.Enabled = False
                leLDFirmName.Focus()
            Else
                XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, it sets IsExiting so FormClosing lets the close through, and re-enables
    ''' the main menu items, including this form's own entry.
    ''' </summary>
    Private Sub frmCommonBranchmaster_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            IsExiting = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnecommbrmaster.Enabled = True
            End With
            moLdcommFunc = Nothing : moLDToolBar = Nothing : moLDBranch = Nothing
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Loads the firm, CDSL DP ID and NSDL DP ID lists. Each SQL text is run into a field and also
    ''' handed to LD_FillLookUpCombo for the editor.
    ''' </summary>
    Private Sub FillComboBox()
        Try
            Dim Errstr As String = ""
            Dim LcStr As String = ""
            LcStr += " Select ldbo.tblfirmcreation.cFirmname as CFIRMNAME, "
            LcStr += " ldbo.tblfirmcreation.cUSerFirmCode as CUSERFIRMCODE "
            LcStr += " from ldbo.tblfirmcreation@cmldlink "
            LcStr += " Order by ldbo.tblfirmcreation.CFIRMNAME "
            LoRsFirm = LD_DataTable(LcStr, gcUserId, gcUserPass, gcDataString(0), Errstr)
            Errstr = LD_FillLookUpCombo(leLDFirmName, LcStr, gcUserId, gcUserPass, gcDataString(0), Nothing)
            LcStr = ""
            ' A blank row with firm number 9 is put first through a union with dual. Save treats
            ' an EditValue of 9 as that blank CDSL choice.
            LcStr += "select ' ' as NDPID , 9 as NFIRMNUMBER from dual union all "
            LcStr += " Select trim(dpcdsl.tblcompanymaster.nDpid) as NDPID,dpcdsl.tblcompanymaster.nFirmnumber as NFIRMNUMBER "
            LcStr += " from dpcdsl.tblcompanymaster@cmcdsllink order by NDPID "
            LoRsCDSLDpid = LD_DataTable(LcStr, gcUserId, gcUserPass, gcDataString(0), Errstr)
            Errstr = LD_FillLookUpCombo(leCDSLDPID, LcStr, gcUserId, gcUserPass, gcDataString(0), Nothing)
            LcStr = ""
            LcStr += "select ' ' as NDPID , 9 as NFIRMNUMBER from dual union all "
            LcStr += "Select dpnsdl.tblcompanymaster.cdpid as NDPID ,dpnsdl.tblcompanymaster.nFirmnumber as nFirmnumber from dpnsdl.tblcompanymaster@cmnsdllink "
            LoRsNSDLDpid = LD_DataTable(LcStr, gcUserId, gcUserPass, gcDataString(0), Errstr)
            Errstr = LD_FillLookUpCombo(leNSDLDPID, LcStr, gcUserId, gcUserPass, gcDataString(0), Nothing)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Asks Yes/No/Cancel. Yes sends the form to SP_COMMONBRMAST with mCuact as the action. No
    ''' stays in edit mode. Cancel drops the changes and reloads.
    ''' </summary>
    Private Sub frmCommonBranchmaster_frmSave() Handles Me.frmSave
        Dim lnMsgResult As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Text, MessageBoxButtons.YesNoCancel)
        Try
            If lnMsgResult = vbYes Then
                Dim Errstring As String = ""
                Dim lcConnect As String = ""
                Dim lcconnectCDSL As String = ""
                Dim lcconnectNSDL As String = ""
                Dim lcFirmname As String = ""
                lcFirmname = leLDFirmName.Text
                moConnect = GetProfileDetails()
                ' An empty connection string in the profile gives flag "N", any other value gives
                ' "Y". The same rule applies to the CDSL and NSDL columns below.
                If moConnect.Rows(0).Item("CLDCONNECTSTRING") = "" Then
                    lcConnect = "N"
                Else
                    lcConnect = "Y"
                End If
                If moConnect.Rows(0).Item("CLDCDSLCONNECTSTRING") = "" Then
                    lcconnectCDSL = "N"
                Else
                    ' Even with a CDSL connection set, choosing the blank CDSL row, whose firm
                    ' number is 9, sends "N".
                    If leCDSLDPID.EditValue = 9 Then
                        lcconnectCDSL = "N"
                    Else
                        lcconnectCDSL = "Y"
                    End If
                End If
                If moConnect.Rows(0).Item("CLDNSDLCONNECTSTRING") = "" Then
                    lcconnectNSDL = "N"
                Else
                    lcconnectNSDL = "Y"
                End If
                Dim passParameterList As New ArrayList
                With passParameterList
                    .Add("oresult¥O¥C¥")
                    ' infirmnumber takes the CDSL lookup's EditValue, while incdsldpid takes its
                    ' displayed text.
                    .Add("infirmnumber¥I¥N¥" & leCDSLDPID.EditValue)
                    .Add("icuact¥I¥C¥" & mCuact)
                    .Add("iccommonbrcode¥I¥C¥" & ctxtBranchCode.Text.ToString.Trim())
                    .Add("icldbrcode¥I¥C¥" & ctxtLDBranch.Text.ToString.Trim())
                    .Add("iccdslbrcode¥I¥C¥" & ctxtCDSLBranch.Text)
                    .Add("icnsdlbrcode¥I¥C¥" & ctxtNSDLBranch.Text)
                    .Add("icldfirmcode¥I¥C¥" & leLDFirmName.EditValue)
                    .Add("incdsldpid¥I¥N¥" & leCDSLDPID.Text.Trim())
                    .Add("innsdlfirmnumber¥I¥N¥" & lnNSDLFirmnumber)
                    .Add("icnsdldpid¥I¥C¥" & leNSDLDPID.Text)
                    .Add("icldconnection¥I¥C¥" & lcConnect)
                    .Add("iccdslconnection¥I¥C¥" & lcconnectCDSL)
                    .Add("icnsdlconnection¥I¥C¥" & lcconnectNSDL)
                End With
                Dim mLsRescommBranchReturn As String = LD_ExecProcedure("ZENSATRO.SP_COMMONBRMAST", passParameterList, gcUserId, gcUserPass, gcDataString(0), 1)
                ' The procedure returns a status whose first two characters are "99" on success.
                ' On failure, the message is the first "~" segment without those two characters.
                Dim mStrings As String() = Split(mLsRescommBranchReturn, "~")
                If mLsRescommBranchReturn.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(mStrings(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(mLsRescommBranchReturn.Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                End If
                ' After a good save, the list is reloaded and the saved code is shown again, so
                ' the screen matches the database before editing is locked.
                FillDNFillDisplay()
                DisplayRecords(ctxtBranchCode.Text)
                FillGrid()
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            ElseIf lnMsgResult = vbNo Then
                moLdcommFunc.LD_EnableChange(Me, True)
                ' Editing is re-enabled, but the branch code stays editable only when adding
                ' ("I").
                ctxtBranchCode.Enabled = IIf(mCuact = "I", True, False)
            ElseIf lnMsgResult = vbCancel Then
                ' Mode "X" is not "", so the grid-control click handler will no longer load
                ' records; the grid view's own Click handler still does.
                mCuact = "X"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each brMenuItem In brMainMenu.Items
                    If brMenuItem.name = "Save" Then
                        brMenuItem.enabled = False
                    Else
                        brMenuItem.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                If moDataTable.Rows.Count > 0 Then
                    ' It returns to the grid's focused row, which indexes moDataTable because the
                    ' grid is bound to its unsorted DefaultView, or to row 0 when no row has
                    ' focus.
                    Dim lnfocusedRow As Int32 = grVwCommonBranch.GetFocusedDataSourceRowIndex
                    If lnfocusedRow >= 0 Then
                        DNFillDisplay.Position = grVwCommonBranch.GetFocusedDataSourceRowIndex
                        DisplayRecords(moDataTable.Rows(lnfocusedRow).Item(0).ToString)
                    Else
                        DNFillDisplay.Position = 0
                        DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                    End If
                    FillGrid()
                End If
                DNFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the shared search dialog over the branch query. The first ¥ field of the result is the
    ''' branch code, which is displayed and then focused in the grid.
    ''' </summary>
    Private Sub frmCommonBranchmaster_frmFind() Handles Me.frmFind
        Dim MsFrm As New frmCommonSearch
        Try
            Dim LcStr As String = ""
            Dim gstrfields As String()
            LcStr = ""
            LcStr += " Select tblCommonbrmast.cCommonbranchcode as ""Common Branch Code"", "
            LcStr += " ldbo.tblfirmcreation.cFirmname as ""Firm Name"",tblCommonbrmast.cLdbranchcode as ""Ld Branch Code"", "
            LcStr += " tblCommonbrmast.nCdsldpid as ""CDSL DpId"", tblCommonbrmast.cCdslbranchcode as ""CDSL Branch"", "
            LcStr += " tblCommonbrmast.cNsdldpid as ""NSDL DpId"", tblCommonbrmast.cNsdlbranchcode as ""NSDL Branch"" "
            LcStr += " from tblCommonbrmast tblCommonbrmast, ldbo.tblfirmcreation@cmldlink "
            LcStr += " Where tblCommonbrmast.cldfirmcode=ldbo.tblfirmcreation.cUSerFirmcode "
            With MsFrm
                .pcSearchFormCap = "Find : Common Branch Master "
                pHelpon = "COMMONBRANCH"
                .pcColWidth = "100,200,100,100,100,100,100" : .Height = 348
                .SearchSQL = LcStr
                .OrderBy = "Order by tblCommonbrmast.cCommonbranchcode"
                ' The search field is given as a caption, then §, then the column it filters on.
                .SearchFiledsList = "Common Branch Code§tblCommonbrmast.cCommonbranchcode"
                .ShowDialog(Me)
            End With
            gstrfields = Split(MsFrm.pcSearchRetString, "¥")
            ' A cancelled search returns an empty string. Split then yields one empty element, and
            ' DisplayRecords returns at once.
            DisplayRecords(gstrfields(0))
            If MsFrm.pnNetPosition = 0 Then
                ' With no position from the dialog, the grid row is found by its CCOMMONBRANCHCODE
                ' value. Integer.MinValue is treated as "not found", and focus is left as it was.
                Dim lnRowHandle As Integer = GetRowHandleByColumnValue(grVwCommonBranch, "CCOMMONBRANCHCODE", gstrfields(0))
                If lnRowHandle <> Integer.MinValue Then grVwCommonBranch.FocusedRowHandle = lnRowHandle
            Else
                DNFillDisplay.Position = MsFrm.pnNetPosition
                grVwCommonBranch.FocusedRowHandle = MsFrm.pnNetPosition
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            MsFrm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the browse dialog. If it returns a code, that record is shown, and the navigator and
    ''' grid move to the returned position.
    ''' </summary>
    Private Sub frmCommonBranchmaster_frmBrowse() Handles Me.frmBrowse
        Try
            Dim LcStr As String = ""
            Dim fillbrbrowseform As New FrmCommonBrowse
            LcStr = ""
            LcStr += " Select tblCommonbrmast.cCommonbranchcode as ""Common Branch Code"", "
            LcStr += " ldbo.tblfirmcreation.cFirmname as ""Firm Name"",tblCommonbrmast.cLdbranchcode as ""Ld Branch Code"", "
            LcStr += " tblCommonbrmast.nCdsldpid as ""CDSL DpId"", tblCommonbrmast.cCdslbranchcode as ""CDSL Branch"", "
            LcStr += " tblCommonbrmast.cNsdldpid as ""NSDL DpId"", tblCommonbrmast.cNsdlbranchcode as ""NSDL Branch"" "
            LcStr += " from tblCommonbrmast tblCommonbrmast, ldbo.tblfirmcreation@cmldlink "
            LcStr += " Where tblCommonbrmast.cldfirmcode=ldbo.tblfirmcreation.cUSerFirmcode "
            LcStr += "Order By tblCommonbrmast.cCommonbranchcode "
            With fillbrbrowseform
                .pcBrowFormCap = "Browse : Common Branch Master"
                .pcColWidth = "100,200,100,100,100,100,100"
                .pcBrowQuery = LcStr
                .pcBrowseInputString = "cCommonbranchcode"
                .ShowDialog(Me)
                If .pcBrowRetString = "" Then Exit Sub
                If .pcBrowRetString = String.Empty Then Exit Sub
                DisplayRecords(fillbrbrowseform.pcBrowRetString)
                DNFillDisplay.Position = .pnNetPosition
                grVwCommonBranch.FocusedRowHandle = .pnNetPosition
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the shown record after the role check, a non-empty table and confirmation, then
    ''' shows the first remaining row or unbinds the grid when none are left.
    ''' </summary>
    Private Sub frmCommonBranchmaster_frmDelete() Handles Me.frmDelete
        If Checkrole("COMMONBRANCHDEL", "Common Branch Delete") = False Then Exit Sub
        Dim lnmsgResult As Int32
        Try
            If moDataTable.Rows.Count = 0 Then
                XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            lnmsgResult = XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Text, MessageBoxButtons.YesNo)
            If lnmsgResult = vbYes Then
                mCuact = "D"
                Dim passParameterList As New ArrayList
                With passParameterList
                    .Add("oresult¥O¥C¥")
                    ' The delete sends fixed literals for the firm fields and "Y" for all three
                    ' connection flags; only the branch codes and DP IDs come from the screen.
                    .Add("infirmnumber¥I¥N¥" & 0)
                    .Add("icuact¥I¥C¥" & mCuact)
                    .Add("iccommonbrcode¥I¥C¥" & ctxtBranchCode.Text.Trim)
                    .Add("icldbrcode¥I¥C¥" & ctxtLDBranch.Text.Trim())
                    .Add("iccdslbrcode¥I¥C¥" & ctxtCDSLBranch.Text.Trim)
                    .Add("icnsdlbrcode¥I¥C¥" & ctxtNSDLBranch.Text.Trim)
                    .Add("icldfirmcode¥I¥C¥" & 1)
                    .Add("incdsldpid¥I¥N¥" & leCDSLDPID.Text.Trim())
                    .Add("innsdlfirmnumber¥I¥N¥" & 2)
                    .Add("icnsdldpid¥I¥C¥" & leNSDLDPID.Text.Trim())
                    .Add("icldconnection¥I¥C¥Y")
                    .Add("iccdslconnection¥I¥C¥Y")
                    .Add("icnsdlconnection¥I¥C¥Y")
                End With
                Dim mLsResDel As String = LD_ExecProcedure("ZENSATRO.SP_COMMONBRMAST", passParameterList, gcUserId, gcUserPass, gcDataString(0), 1)
                Dim mStrings As String() = Split(mLsResDel, "~")
                If Not mLsResDel.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(mStrings(0).Substring(2), "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    ' The table is reloaded before the controls are cleared, so the row count
                    ' below reflects the deletion.
                    FillDNFillDisplay()
                    If mCuact = "D" Then XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Text, MessageBoxButtons.OK)
                    moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                    moLdcommFunc.LD_ClearControls(Me)
                    moLdcommFunc.LD_EnableChange(Me, False)
                    If Not moDataTable.Rows.Count = 0 Then
                        DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
                        FillGrid()
                        DNFillDisplay.Enabled = True
                    Else
                        grConCommonBranch.DataSource = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmCommonBranchmaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape raises the refresh action, which asks before clearing the form.
        If e.KeyChar = Chr(Keys.Escape) Then
            RaiseEvent frmRefresh()
        End If
    End Sub
    ''' <summary>
    ''' On confirmation, it sets mode "R", clears and locks the controls, restores the viewing
    ''' toolbar state, reloads the table and shows its first row.
    ''' </summary>
    Private Sub frmCommonBranchmaster_frmRefresh() Handles Me.frmRefresh
        Try
            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mCuact = "R"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                For Each brMenuItem In brMainMenu.Items
                    If brMenuItem.name = "Save" Then
                        brMenuItem.enabled = False
                    Else
                        brMenuItem.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                If moDataTable.Rows.Count > 0 Then
                    DNFillDisplay.Enabled = True
                    DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' The grid shares moDataTable.DefaultView with the navigator, so the grid's data-source row
    ''' indexes and navigator positions point to the same rows. The grid is read-only.
    ''' </summary>
    Private Sub FillGrid()
        grConCommonBranch.DataSource = moDataTable.DefaultView
        grVwCommonBranch.OptionsBehavior.Editable = False
    End Sub
    Private Sub grConCommonBranch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConCommonBranch.Click
        Try
            ' Clicks are ignored while adding or editing, so the fields being entered are not
            ' overwritten.
            If mCuact = "I" Or mCuact = "U" Then Exit Sub
            grVwCommonBranch.OptionsSelection.MultiSelect = True
            ' Past this point only the state before the first action (mCuact "") loads a record
            ' here; otherwise grVwCommonBranch_Click handles it.
            If Not mCuact = "" Then Exit Sub
            Dim lnRec As Int32 = grVwCommonBranch.GetFocusedDataSourceRowIndex
            If lnRec >= 0 Then
                DNFillDisplay.Position = grVwCommonBranch.GetFocusedDataSourceRowIndex
                DisplayRecords(moDataTable.Rows(lnRec).Item(0).ToString())
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grVwCommonBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grVwCommonBranch.Click
        Try
            If mCuact = "I" Or mCuact = "U" Then Exit Sub
            Dim lnRec As Int32 = grVwCommonBranch.GetFocusedDataSourceRowIndex
            If lnRec < 0 Then Exit Sub
            ' The cell value is an Object that is converted to the String parameter; the navigator
            ' is then moved to the same index.
            DisplayRecords(moDataTable.Rows(lnRec).Item(0))
            DNFillDisplay.Position = lnRec
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' F2 opens the CDSL branch search after any action has started; F1 opens that field's help
    ''' topic.
    ''' </summary>
    Private Sub ctxtCDSLBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtCDSLBranch.KeyDown
        Dim MsFrm As New frmCommonSearch
        Dim gstrFields As String()
        Try
            If mCuact = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                pHelpon = "CDSLBranch"
                ' The dialog reads the shared globals pHelpon and pSqlQuery. pHelpon is reset
                ' afterwards so later searches do not inherit "CDSLBranch". The branch code is the
                ' second ¥ field of the result.
                pSqlQuery = UCase(ctxtCDSLBranch.Text)
                MsFrm.ShowDialog(Me)
                pHelpon = ""
                If Not MsFrm.pcSearchRetString = "" Then
                    gstrFields = Split(MsFrm.pcSearchRetString, "¥")
                    ctxtCDSLBranch.Text = gstrFields(1).ToString()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1453")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            MsFrm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Checks that a non-empty CDSL branch code exists. On failure it cancels validation, clears
    ''' the box and keeps focus there.
    ''' </summary>
    Private Sub ctxtCDSLBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtCDSLBranch.Validating

        Dim lcStr As String = ""
        Dim lcBr As String = ""
        Dim lo As New clsValidate
        lcBr = ""
        Try
            If sender.text = "" Then Exit Sub
            lcStr = ""
            lcStr += "Select dpcdsl.TBLBRANCHMASTER.cbranchname "
            lcStr += "from dpcdsl.TBLBRANCHMASTER@CMCDSLLINK "
            ' The lookup is scoped by gnFirmnumber, which leCDSLDPID_Validating sets from the
            ' selected DP ID, so the DP ID must be validated before the branch.
            lcStr += "where dpcdsl.TBLBRANCHMASTER.nfirmnumber = " & gnFirmnumber & " "
            lcStr += "and dpcdsl.TBLBRANCHMASTER.cbranchcode= '" & ctxtCDSLBranch.Text.Replace("'", "''") & "'  "
            lcBr = lo.GetRecord(lcStr)
            If lcBr = "" Then
                XtraMessageBox.Show("Enter Correct Branch", "ZENSATRO: Error")
                e.Cancel = True
                ctxtCDSLBranch.Text = ""
                ctxtCDSLBranch.Focus()

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same F2 search and F1 help as the CDSL branch box, using pHelpon "NSDLBranch".
    ''' </summary>
    Private Sub ctxtNSDLBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtNSDLBranch.KeyDown
        Dim MsFrm As New frmCommonSearch
        Try
            Dim gstrFields As String()
            If mCuact = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                pHelpon = "NSDLBranch"
                pSqlQuery = UCase(ctxtNSDLBranch.Text)
                MsFrm.ShowDialog(Me)
                pHelpon = ""
                If Not MsFrm.pcSearchRetString = "" Then
                    gstrFields = Split(MsFrm.pcSearchRetString, "¥")
                    ctxtNSDLBranch.Text = gstrFields(1).ToString()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1455")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            MsFrm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Checks that a non-empty NSDL branch code exists in the NSDL branch table, matching on code
    ''' alone. A miss cancels validation and clears the box.
    ''' </summary>
    Private Sub ctxtNSDLBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtNSDLBranch.Validating
        Dim lcStr As String = ""
        Dim lcBr As String = ""
        Dim lo As New clsValidate
        lcBr = ""
        Try
            If sender.text = "" Then Exit Sub
            lcStr = ""
            lcStr = ""
            lcStr += "Select dpnsdl.TBLBRANCHMASTER.cbranchcode from dpnsdl.TBLBRANCHMASTER@cmnsdllink "
            lcStr += "where dpnsdl.TBLBRANCHMASTER.cbranchcode= '" & ctxtNSDLBranch.Text.Replace("'", "''") & "' "
            lcBr = lo.GetRecord(lcStr)
            If lcBr = "" Then
                XtraMessageBox.Show("Enter Correct Branch", "ZENSATRO: Error")
                e.Cancel = True
                ctxtNSDLBranch.Text = ""
                ctxtNSDLBranch.Focus()

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' F2 search for LD branches, scoped to the selected firm through pcLDFirmcode. It is skipped
    ''' before the first action.
    ''' </summary>
    Private Sub ctxtLDBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtLDBranch.KeyDown
        Dim Gstrfields As String()
        If mCuact = "" Then Exit Sub
        Dim MsFrm As New frmCommonSearch
        Try
            If e.KeyCode = Keys.F2 Then
                pHelpon = "LDBranch"
                ' Reading EditValue.ToString throws when no firm is chosen, and the exception is
                ' handled by CatchOperations.
                pcLDFirmcode = leLDFirmName.EditValue.ToString()
                pSqlQuery = UCase(ctxtLDBranch.Text)
                MsFrm.ShowDialog(Me)
                pHelpon = ""
                If Not MsFrm.pcSearchRetString = "" Then
                    Gstrfields = Split(MsFrm.pcSearchRetString, "¥")
                    ctxtLDBranch.Text = Gstrfields(1).ToString()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1451")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            MsFrm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the LD branch code for the selected firm. On a miss it shows a message and returns,
    ''' leaving the text and validation result unchanged.
    ''' </summary>
    Private Sub ctxtLDBranch_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtLDBranch.Validating
        Dim lcStr As String = ""
        Dim lcBr As String = ""
        Dim lo As New clsValidate
        Try
            If sender.text.trim = "" Then Exit Sub
            lcStr = ""
            lcStr += "Select ldbo.branchho.branchcode as ""Branch Code"" from ldbo.branchho@cmldlink "
            lcStr += "where ldbo.branchho.branchcode='" & ctxtLDBranch.Text.Replace("'", "''") & "'" _
                & " and ldbo.branchho.firmnumber='" & leLDFirmName.EditValue.ToString.Trim().Replace("'", "''") & "' "
            lcBr = lo.GetRecord(lcStr)
            If lcBr.Trim = "" Then
                XtraMessageBox.Show("Enter Correct LD Branch code", "ZENSATRO:LD Branch validation")
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the chosen CDSL DP ID and its EditValue into the globals gNdpid and gnFirmnumber; the
    ''' CDSL branch check reads gnFirmnumber.
    ''' </summary>
    Private Sub leCDSLDPID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leCDSLDPID.Validating
        Try
            If sender.TEXT.TRIM <> "" Then
                gNdpid = leCDSLDPID.Text.Trim()
                gnFirmnumber = leCDSLDPID.EditValue
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' F1 picks a help topic by the sending control's name.
    ''' </summary>
    Private Sub leNSDLDPID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leNSDLDPID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Select Case sender.name
                    Case "leNSDLDPID"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1454")
                    Case "leCDSLDPID"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1452")
                    Case "leLDFirmName"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1450")
                    Case "ctxtBranchCode"
                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1449")
                End Select
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes lnNSDLFirmnumber for the DP ID just entered, giving 0 for no row or a null value,
    ''' so the next save sends the matching firm number.
    ''' </summary>
    Private Sub leNSDLDPID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leNSDLDPID.Validating
        Dim lcStr As String = ""
        Dim lcBr As String = ""
        Dim Errstr As String = ""
        Try
            lcStr = ""
            lcStr += "Select dpnsdl.tblcompanymaster.nFirmnumber as nFirmnumber from dpnsdl.tblcompanymaster@cmnsdllink "
            lcStr += "Where dpnsdl.tblcompanymaster.cdpid='" & leNSDLDPID.Text.Replace("'", "''") + "'"
            Dim LoDt = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), Errstr)
            If Errstr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(Errstr.Substring(2).Trim, "ZENSATRO - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If LoDt.Rows.Count > 0 Then
                lnNSDLFirmnumber = IIf(IsDBNull(LoDt.Rows(0).Item("nFirmnumber")) = True, 0, LoDt.Rows(0).Item("nFirmnumber"))
            Else
                lnNSDLFirmnumber = 0
            End If
            If lnNSDLFirmnumber = 0 Then Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the grid view to the spreadsheet form for export.
    ''' </summary>
    Private Sub frmCommonBranchmaster_frmExcel() Handles Me.frmExcel
        FrmSpreadSheet.ShowDocument(grVwCommonBranch, Me, True, Nothing, Nothing, False, False, False)
    End Sub
    Private Sub frmCommonBranchmaster_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When maximized, the main menu form's logo and motto controls are moved to the back.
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
    ''' Enter on the grid loads the focused row the same way a click does, except while adding or
    ''' editing.
    ''' </summary>
    Private Sub grVwCommonBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwCommonBranch.KeyDown
        Try
            If e.KeyCode <> Keys.Enter Then Exit Sub
            If mCuact = "I" Or mCuact = "U" Then Exit Sub
            Dim lnRec As Int32 = grVwCommonBranch.GetFocusedDataSourceRowIndex
            If lnRec < 0 Then Exit Sub
            DisplayRecords(moDataTable.Rows(lnRec).Item(0))
            DNFillDisplay.Position = lnRec
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmCommonBranchmaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Outside add and edit, the P and N keys click the navigator's Prev and Next buttons.
        ' Inside add and edit, only F1 is handled.
        If Not mCuact = "I" And Not mCuact = "U" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            End If
        Else
            If e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2972")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only while an action is active and not while exiting. It rejects a blank code or one
    ''' that Code_NoJunk flags, showing an error and returning focus, without cancelling validation.
    ''' </summary>
    Private Sub ctxtBranchCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtBranchCode.Validating
        Try
            If IsExiting = True Then Exit Sub
            If mCuact.Trim = "" Then Exit Sub
            If ctxtBranchCode.Text.Trim = "" Then
                XtraMessageBox.Show("Code Cannot be Left Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtBranchCode.Focus()
            Else
                If Code_NoJunk(ctxtBranchCode.Text) = True Then
                    XtraMessageBox.Show("Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtBranchCode.Focus()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Gives IMenuDetails the main menu item that opens this form. Shadows hides the inherited
    ''' Form.Menu member.
    ''' </summary>
    Public Shadows ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnecommbrmaster
        End Get
    End Property
End Class
