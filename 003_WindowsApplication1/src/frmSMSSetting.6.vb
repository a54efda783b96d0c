' Keeps the rows of tblsmsprovider (provider link, user ID and password with their captions, phone
' and text captions, flash settings and sender) on a DevExpress form that has a toolbar, a record
' navigator and a read-only grid. Toolbar clicks raise private events that this same form handles.
' The mode field mCucat decides which keys, clicks and validations act: "I" after Add, "U" after
' Edit, "D" during Delete, and empty when browsing. Reads are plain SQL through LD_DataTable,
' while save and delete send one field list to ZENSATRO.SP_SMSSETTING through LD_ExecProcedure and
' refresh the form only when the reply starts with "99". moDatatable feeds the navigator and the
' grid is filled separately in the same nsmsprovider order, while mnsmsprovider tracks the record
' on screen so refreshForm can show it again. Option Compare Text makes every string = in this
' file case-insensitive, which covers the menu-name checks and the Y/N check.
Option Compare Text
Imports CCMService.Entity
Imports System.Resources
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.ComponentModel

''' <summary>
''' Implements IMenuDetails by exposing frmMenu.mnuSMSSetting through Menu, the same menu item that
''' frmExit re-enables on the way out.
''' </summary>
Public Class frmSMSSetting
    Implements IMenuDetails
    Private moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Provider ids and links ordered by nsmsprovider, bound to dnFillDisplay and indexed by
    ''' navigator position; Edit refuses to start while it has no rows.
    ''' </summary>
    Private moDatatable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode flag: "I" set by Add, "U" by Edit, "D" by Delete, and "" after refreshForm; Save, the
    ''' key handlers, the grid handlers and the flash validation all branch on it.
    ''' </summary>
    Private mCucat As String
    ''' <summary>
    ''' Stays False until the user confirms Exit, and FormClosing cancels any close while it is
    ''' False, so the form closes only through the Exit command.
    ''' </summary>
    Private mbFormClose As Boolean
    ''' <summary>
    ''' Raised only from BrMainMenu_ItemClick, one per toolbar command, and handled by the matching
    ''' Handles methods below.
    ''' </summary>
    Private Event frmSave()
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmExit()
    Private Event frmBrowse()
    ''' <summary>
    ''' Id of the provider now on screen, set by DisplayRecords and, after an insert, by Save;
    ''' refreshForm uses it to show the same record again.
    ''' </summary>
    Private mnsmsprovider As Int32
    ''' <summary>
    ''' Next id for an insert, held as text; setProviderId fills it and Save converts it with Val.
    ''' </summary>
    Private mcmaxprovider As String
    Public Sub New()
        MyBase.New()
        ' The wait form is shown before the controls are built and is hidden again at the end of
        ' frmSMSSetting_Load.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The close goes ahead only after frmExit has set mbFormClose; SetWorkingSet runs even when
    ''' the close is cancelled.
    ''' </summary>
    Private Sub frmSMSSetting_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbFormClose = False Then
            e.Cancel = True
        End If
        SetWorkingSet()
    End Sub
    ''' <summary>
    ''' Starts insert mode: the controls are cleared and unlocked, mCucat becomes "I", and the next
    ''' id is fetched before anything is saved.
    ''' </summary>
    Private Sub frmSMSSetting_frmAdd() Handles Me.frmAdd
        Try
            moLdcommFunc.LD_ClearControls(Me)
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)

            moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "New")
            ' Refresh and Exit stay disabled while editing, so the user has to Save (or cancel
            ' from its prompt) or press Escape before leaving; refreshForm enables them again.
            For Each MenuItem1 In BrMainMenu.Items
                If MenuItem1.name = "Refresh" Or MenuItem1.name = "Exit" Then
                    MenuItem1.enabled = False
                End If
            Next
            ' Reads max(nsmsprovider)+1 now, so the id that Save sends is fixed when Add is
            ' clicked, not when Save is clicked.
            setProviderId()
            ctxtProviderLink.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the shared browse dialog on the provider list; its query leaves out the flash columns,
    ''' so the dialog shows fewer fields than the grid.
    ''' </summary>
    Private Sub frmSMSSetting_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcStr As String
            Dim frmBr As New FrmCommonBrowse()
            lcStr = ""
            lcStr = lcStr & " select tblsmsprovider.nsmsprovider as ""Provider ID"","
            lcStr = lcStr & " tblsmsprovider.csmsproviderlink as ""ProviderLink"","
            lcStr = lcStr & " tblsmsprovider.csmsuseridcaption as ""UserIDCaption"","
            lcStr = lcStr & " tblsmsprovider.csmsuserid as ""UserID"" ,"
            lcStr = lcStr & " tblsmsprovider.csmsuserpwdcaption as ""UserPasswordCaption"","
            lcStr = lcStr & " tblsmsprovider.csmsuserpwd as ""UserPassword"","
            lcStr = lcStr & " tblsmsprovider.cphonenocaption as ""PhoneCaption"","
            lcStr = lcStr & " tblsmsprovider.ctextcaption as ""TextCaption"","
            lcStr = lcStr & " tblsmsprovider.cmessagesender as ""MsgSender"""
            lcStr = lcStr & " from tblsmsprovider "
            lcStr = lcStr & " order by tblsmsprovider.nsmsprovider "
            With frmBr
                .pcBrowFormCap = Me.Text
                .Width = 500
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = lcStr
                .pcBrowseInputString = "nsmsprovider"
                .ShowDialog(Me)
                ' An empty return string leaves the current record on screen unchanged.
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
            End With
            ' The returned string is passed on as the provider code, and DisplayRecords loads the
            ' full row for it.
            DisplayRecords(frmBr.pcBrowRetString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the displayed provider through the same procedure as Save, with mCucat "D" and every
    ''' field value sent along.
    ''' </summary>
    Private Sub frmSMSSetting_frmDelete() Handles Me.frmDelete
        Try
            Dim lcResult As String
            ' An empty provider link is taken to mean no record is loaded, so the message is shown
            ' and no call is made.
            If ctxtProviderLink.Text.Trim <> "" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    WaitForm.Instance("Deleting...", Me) = True
                    mCucat = "D"
                    Dim llNewRec As New ArrayList
                    With llNewRec
                        ' Each entry joins a name, an I/O marker, a type letter and a value with
                        ' ¥; only the first entry is marked O and it carries no value.
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" & mCucat)
                        .Add("insmsprovider¥I¥N¥" & mnsmsprovider)
                        .Add("icsmsproviderlink¥I¥C¥" & ctxtProviderLink.Text.ToString.Trim)
                        .Add("icsmsuseridcaption¥I¥C¥" & ctxtUserCaption.Text.ToString.Trim())
                        .Add("icsmsuserid¥I¥C¥" & ctxtUserID.Text.ToString.Trim())
                        .Add("icsmsuserpwdcaption¥I¥C¥" & ctxtPasswdCaption.Text.ToString.Trim())
                        .Add("icsmsuserpwd¥I¥C¥" & ctxtPassword.Text.ToString.Trim())
                        .Add("icphonenocaption¥I¥C¥" & ctxtPhoneCaption.Text.ToString.Trim())
                        .Add("ictextcaption¥I¥C¥" & ctxtMsgCaption.Text.ToString.Trim())
                        .Add("icflashsmscaption¥I¥C¥" & ctxtFlashCaption.Text.ToString.Trim())
                        .Add("icflashsms¥I¥C¥" & ctxtFlashMsg.Text.ToString.Trim())
                        .Add("icmessagesender¥I¥C¥" & ctxtMsgSender.Text.ToString.Trim())
                    End With
                    ' The return string is read as a two-character status followed by a message;
                    ' the message is shown either way.
                    lcResult = LD_ExecProcedure("ZENSATRO.SP_SMSSETTING", llNewRec, gcUserId, gcUserPass, gcDataString(0), 1)
                    WaitForm.Instance("Loading...", Nothing) = False
                    ' Any status other than "99" leaves the form as it is.
                    If lcResult.Substring(0, 2) <> "99" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(Microsoft.VisualBasic.Trim(lcResult.Substring(2)), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(Microsoft.VisualBasic.Trim(lcResult.Substring(2)), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        ' mnsmsprovider still holds the deleted id here, so DisplayRecords in
                        ' refreshForm finds no row and the controls stay cleared.
                        refreshForm()
                    End If
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Data does not Exists for Deletion", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Edit is allowed only when the navigator table has at least one row; the record being edited
    ''' is whichever DisplayRecords last loaded (mnsmsprovider).
    ''' </summary>
    Private Sub frmSMSSetting_frmEdit() Handles Me.frmEdit
        Try
            If moDatatable.Rows.Count > 0 Then
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "Edit")
                For Each MenuItem1 In BrMainMenu.Items
                    If MenuItem1.name = "Refresh" Or MenuItem1.name = "Exit" Then
                        MenuItem1.enabled = False
                    End If
                Next
                ctxtProviderLink.Focus()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("No SMS Provider Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Example: if the highest nsmsprovider is 7, mcmaxprovider becomes "8"; with an empty table
    ''' max() returns NULL, ToString gives "", and the id starts at 1.
    ''' </summary>
    Private Sub setProviderId()
        Try
            Dim ldProvider As New DataTable
            Dim lcstr As String = ""
            Dim lcauth As String = ""
            lcstr = ""
            lcstr = lcstr & " Select max(tblsmsprovider.nsmsprovider) AS nsmsprovider"
            lcstr = lcstr & " from tblsmsprovider"
            ldProvider = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcauth)
            If ldProvider.Rows.Count > 0 Then
                mcmaxprovider = ldProvider.Rows(0).Item("nsmsprovider").ToString.Trim
                ' The empty check covers the NULL that max() returns on an empty table; assigning
                ' 1 to this String field stores "1".
                If mcmaxprovider.ToString = "" Then
                    mcmaxprovider = 1
                Else
                    ' String + Integer is evaluated as numeric addition under the file's loose
                    ' typing, so "7" + 1 gives 8, which is then stored back as "8".
                    mcmaxprovider = (mcmaxprovider) + 1
                End If
            Else
                mcmaxprovider = 1
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exit is the only path that sets mbFormClose; it drops the helper objects and re-enables the
    ''' frmMenu entries before closing.
    ''' </summary>
    Private Sub frmSMSSetting_frmExit() Handles Me.frmExit
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbFormClose = True
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing
                frmMenu.mnucompparameter.Enabled = True
                frmMenu.mnCompany.Enabled = True
                frmMenu.mnumandatory.Enabled = True
                frmMenu.mnuResetDisplay.Enabled = True
                frmMenu.mnuSMSSetting.Enabled = True
                ' Close raises FormClosing, which now lets the form close because mbFormClose is
                ' True.
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts or updates a provider, depending on mCucat, through ZENSATRO.SP_SMSSETTING.
    ''' </summary>
    Private Sub frmSMSSetting_frmSave() Handles Me.frmSave
        Try
            Dim lcResult As String = ""
            Dim lcStVal As String = ""
            ' The DialogResult is stored as its numeric text, so the checks below read 6 as Yes, 7
            ' as No and 2 as Cancel.
            lcStVal = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcStVal = 6 Then
                WaitForm.Instance("Saving...", Me) = True
                Dim llNewRec As New ArrayList
                With llNewRec
                    .Add("Oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" & mCucat)
                    ' An insert sends the id prepared by setProviderId, and an update sends the id
                    ' of the loaded record.
                    If mCucat = "I" Then
                        .Add("insmsprovider¥I¥N¥" & Val(mcmaxprovider))
                    ElseIf mCucat = "U" Then
                        .Add("insmsprovider¥I¥N¥" & mnsmsprovider)
                    End If
                    .Add("icsmsproviderlink¥I¥C¥" & ctxtProviderLink.Text.ToString.Trim())
                    .Add("icsmsuseridcaption¥I¥C¥" & ctxtUserCaption.Text.ToString.Trim())
                    .Add("icsmsuserid¥I¥C¥" & ctxtUserID.Text.ToString.Trim())
                    .Add("icsmsuserpwdcaption¥I¥C¥" & ctxtPasswdCaption.Text.ToString.Trim())
                    .Add("icsmsuserpwd¥I¥C¥" & ctxtPassword.Text.ToString.Trim())
                    .Add("icphonenocaption¥I¥C¥" & ctxtPhoneCaption.Text.ToString.Trim())
                    .Add("ictextcaption¥I¥C¥" & ctxtMsgCaption.Text.ToString.Trim())
                    .Add("icflashsmscaption¥I¥C¥" & ctxtFlashCaption.Text.ToString.Trim())
                    .Add("icflashsms¥I¥C¥" & ctxtFlashMsg.Text.ToString.Trim())
                    .Add("icmessagesender¥I¥C¥" & ctxtMsgSender.Text.ToString.Trim())

                End With
                lcResult = LD_ExecProcedure("ZENSATRO.SP_SMSSETTING", llNewRec, gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...", Nothing) = False
                ' On a status other than "99" the form stays in edit mode, so the user can correct
                ' the values and save again.
                If lcResult.Substring(0, 2) <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    If mCucat = "I" Then
                        ' After an insert the new id becomes the current record, so refreshForm
                        ' shows the row that was just added.
                        mnsmsprovider = mcmaxprovider
                    End If
                    refreshForm()
                End If
            ElseIf lcStVal = 7 Then
                Exit Sub
            ElseIf lcStVal = 2 Then
                refreshForm()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' KeyPreview is set in Load, so the form gets these keys before the focused control does.
    ''' </summary>
    Private Sub frmSMSSetting_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' While editing, Escape offers to discard the changes through refreshForm, and F1
            ' opens the form's help topic.
            If mCucat = "I" Or mCucat = "U" Then
                If e.KeyCode = Keys.Escape Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Refresh Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        If e.KeyCode = Keys.Escape Then
                            refreshForm()
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    If e.KeyCode = Keys.F1 Then
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2896")
                    End If
                End If
            Else
                ' In browse mode the fields are locked, so plain P and N act as shortcuts for the
                ' navigator's Prev and Next buttons.
                If e.KeyCode = Keys.P Then
                    Me.dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    Me.dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the toolbar, loads the navigator table, locks the fields, fills the grid and shows
    ''' the first provider, in that order.
    ''' </summary>
    Private Sub frmSMSSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            Dim ModuleName As String
            Dim llToolBarButtons As ArrayList
            Me.KeyPreview = True
            llToolBarButtons = New ArrayList()
            ModuleName = ""
            With llToolBarButtons
                ' Each button is passed to LD_ToolBar as a caption and a number joined by $;
                ' BrMainMenu_ItemClick later matches items by name, such as "Add" or "Exit".
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Browse$5")
                .Add("E&xit$8")
            End With
            moLDToolBar.LD_ToolBar(Me, BrMainMenu, brToolBar, llToolBarButtons)
            FillDNFillDisplay()
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Browse-mode menu state: every item except Save is enabled, and each item's hint is
            ' set to its name.
            For Each MenuItem1 In BrMainMenu.Items
                If MenuItem1.name = "Save" Then
                    MenuItem1.enabled = False
                Else
                    MenuItem1.enabled = True
                End If
                MenuItem1.hint = MenuItem1.name
            Next

            FillGridDetails()

            ' Loads the first row in nsmsprovider order, if there is one; with an empty table the
            ' cleared fields stay blank.
            If moDatatable.Rows.Count > 0 Then
                DisplayRecords(moDatatable.Rows(0).Item(0).ToString())
            End If
            ' Hides the wait form shown by the constructor.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a toolbar click into the matching private event by item name; any other name does
    ''' nothing.
    ''' </summary>
    Private Sub BrMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BrMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads every provider column into the read-only grid; the "Provider ID" alias is the column
    ''' name the grid handlers read.
    ''' </summary>
    Private Sub FillGridDetails()
        Try
            Dim ldData As New DataTable
            ldData = Nothing
            Dim lcstr As String = "", lcauth As String = ""
            lcstr = ""
            lcstr = lcstr & " select tblsmsprovider.nsmsprovider as ""Provider ID"","
            lcstr = lcstr & " tblsmsprovider.csmsproviderlink as ""ProviderLink"","
            lcstr = lcstr & " tblsmsprovider.csmsuseridcaption as ""UserIDCaption"","
            lcstr = lcstr & " tblsmsprovider.csmsuserid as ""UserID"" ,"
            lcstr = lcstr & " tblsmsprovider.csmsuserpwdcaption as ""UserPasswordCaption"","
            lcstr = lcstr & " tblsmsprovider.csmsuserpwd as ""UserPassword"","
            lcstr = lcstr & " tblsmsprovider.cphonenocaption as ""PhoneCaption"","
            lcstr = lcstr & " tblsmsprovider.ctextcaption as ""TextCaption"","
            lcstr = lcstr & " tblsmsprovider.cflashsmscaption as ""FlashSmsCaption"","
            lcstr = lcstr & " tblsmsprovider.cflashsms as ""FlashSms"","
            lcstr = lcstr & " tblsmsprovider.cmessagesender as ""MsgSender"""
            lcstr = lcstr & " from tblsmsprovider "
            lcstr = lcstr & " order by tblsmsprovider.nsmsprovider "
            ldData = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcauth)
            ' The grid is always rebound, so an empty result clears it.
            Me.gcSMSProvider.DataSource = ldData.DefaultView
            ' Column layout and read-only settings are applied only when rows came back.
            If ldData.Rows.Count > 0 Then
                Me.grvwSMSProvider.OptionsView.ColumnAutoWidth = False
                Me.grvwSMSProvider.OptionsBehavior.Editable = False
                SetGridFeatures(Me.grvwSMSProvider)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads moDatatable and rebinds the navigator, keeping the same nsmsprovider order as the
    ''' grid so that a navigator position and a grid row handle point to the same provider.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            moDatatable = Nothing
            Dim lcstr As String = "", lcauth As String = ""
            lcstr = ""
            lcstr = lcstr & " select tblsmsprovider.nsmsprovider,tblsmsprovider.csmsproviderlink"
            lcstr = lcstr & " from tblsmsprovider "
            lcstr = lcstr & " order by tblsmsprovider.nsmsprovider "
            moDatatable = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcauth)
            Me.dnFillDisplay.DataSource = moDatatable
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills every field from the row whose nsmsprovider matches the code and records that id in
    ''' mnsmsprovider; callers pass grid cells, table cells, browse results or the Int32 id, all
    ''' turned into text.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcprovidercode As String)
        Try
            Dim lcStr As String = ""
            Dim lcAuth As String = ""

            lcStr = ""
            ' Comparing a String with Nothing is also True for "", so an empty code returns
            ' without running a query.
            If lcprovidercode = Nothing Then
                Exit Sub
            End If
            lcStr = ""
            lcStr = lcStr & " select tblsmsprovider.nsmsprovider ,"
            lcStr = lcStr & " tblsmsprovider.csmsproviderlink ,"
            lcStr = lcStr & " tblsmsprovider.csmsuseridcaption ,"
            lcStr = lcStr & " tblsmsprovider.csmsuserid  ,"
            lcStr = lcStr & " tblsmsprovider.csmsuserpwdcaption ,"
            lcStr = lcStr & " tblsmsprovider.csmsuserpwd ,"
            lcStr = lcStr & " tblsmsprovider.cphonenocaption ,"
            lcStr = lcStr & " tblsmsprovider.ctextcaption ,"
            lcStr = lcStr & " tblsmsprovider.cflashsmscaption ,"
            lcStr = lcStr & " tblsmsprovider.cflashsms ,"
            lcStr = lcStr & " tblsmsprovider.cmessagesender"
            lcStr = lcStr & " from tblsmsprovider "
            ' Single quotes in the code are doubled before it is placed inside the quoted literal.
            lcStr = lcStr & " Where tblsmsprovider.nsmsprovider = '" & lcprovidercode.Replace("'", "''") & "'"
            Dim ldDetails As DataTable = LD_DataTable(lcStr, gcUserId, gcUserPass, gcDataString(0), lcAuth)
            ' When no row matches, the fields and mnsmsprovider keep their previous values.
            If ldDetails.Rows.Count = 0 Then
                Exit Sub
            End If
            mnsmsprovider = ldDetails(0).Item("nsmsprovider")
            ctxtProviderLink.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("csmsproviderlink").ToString)
            ctxtUserCaption.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("csmsuseridcaption").ToString)
            ctxtUserID.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("csmsuserid").ToString)
            ctxtPasswdCaption.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("csmsuserpwdcaption").ToString)
            ctxtPassword.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("csmsuserpwd").ToString)
            ctxtPhoneCaption.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("cphonenocaption").ToString)
            ctxtMsgCaption.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("ctextcaption").ToString)
            ctxtFlashCaption.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("cflashsmscaption").ToString)
            ctxtFlashMsg.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("cflashsms").ToString)
            ctxtMsgSender.Text = Microsoft.VisualBasic.Trim(ldDetails(0).Item("cmessagesender").ToString)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns to browse mode: clears and locks the fields, enables every menu item except Save,
    ''' and reloads the navigator and the grid.
    ''' </summary>
    Private Sub refreshForm()
        Try
            mCucat = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each MenuItem1 In BrMainMenu.Items
                If MenuItem1.name = "Save" Then
                    MenuItem1.enabled = False
                Else
                    MenuItem1.enabled = True
                End If
            Next
            FillDNFillDisplay()
            FillGridDetails()
            dnFillDisplay.Enabled = True
            ' Shows mnsmsprovider again, which is the edited record, the newly inserted one, or
            ' nothing when that id was just deleted.
            DisplayRecords(mnsmsprovider)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When maximized, the frmMenu logo and motto controls are sent to the back.
    ''' </summary>
    Private Sub frmSMSSetting_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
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
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' In browse mode, moving through the grid by keyboard loads the focused provider and moves the
    ''' navigator to the same position.
    ''' </summary>
    Private Sub grvwSMSProvider_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwSMSProvider.KeyDown
        Try
            Dim nfocusrow As Int32
            If mCucat <> "I" And mCucat <> "U" Then
                nfocusrow = grvwSMSProvider.FocusedRowHandle
                ' Negative handles, such as when no data row is focused, are ignored.
                If nfocusrow < 0 Then
                    Exit Sub
                End If
                If grvwSMSProvider.GetRowCellValue(nfocusrow, "Provider ID").ToString.Trim <> "" Then
                    DisplayRecords(grvwSMSProvider.GetRowCellValue(nfocusrow, "Provider ID"))
                    ' Works only because the grid and moDatatable are both sorted by nsmsprovider,
                    ' which makes the row handle equal to the navigator position.
                    dnFillDisplay.Position = nfocusrow
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the grid KeyDown handler but started by a mouse click; the negative-handle check is
    ''' not repeated here.
    ''' </summary>
    Private Sub grvwSMSProvider_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwSMSProvider.RowCellClick
        Try
            Dim nfocusrow As Int32
            If mCucat <> "I" And mCucat <> "U" Then
                nfocusrow = grvwSMSProvider.FocusedRowHandle
                If grvwSMSProvider.GetRowCellValue(nfocusrow, "Provider ID").ToString.Trim <> "" Then
                    DisplayRecords(grvwSMSProvider.GetRowCellValue(nfocusrow, "Provider ID"))
                    dnFillDisplay.Position = nfocusrow
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Works out the target position from the button type and loads that row; the handler does
    ''' nothing during insert or edit.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            Dim lnPosition As Int32
            If mCucat <> "I" And mCucat <> "U" Then
                lnPosition = dnFillDisplay.Position
                Select Case e.Button.ButtonType.ToString()
                    Case "First"
                        lnPosition = 0
                    Case "Last"
                        ' Example: with 5 rows, Last gives position 4, and Next from position 2
                        ' gives 3.
                        lnPosition = moDatatable.Rows.Count - 1
                    Case "Next"
                        lnPosition += 1
                    Case "Prev"
                        lnPosition -= 1
                End Select
                ' Positions outside 0..Count-1 load nothing; Prev at position 0 gives -1, so the
                ' record stays as it is.
                If lnPosition >= 0 And lnPosition <= moDatatable.Rows.Count - 1 Then
                    DisplayRecords(moDatatable.Rows(lnPosition).Item(0).ToString())
                    grvwSMSProvider.FocusedRowHandle = lnPosition
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' While editing, the flash field must be Y or N; under Option Compare Text, y and n pass as
    ''' well. In browse mode (mCucat "") no check is made.
    ''' </summary>
    Private Sub ctxtFlashMsg_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtFlashMsg.Validating
        Try
            If mCucat = "" Then
                Exit Sub
            End If
            If ctxtFlashMsg.Text = "Y" Or ctxtFlashMsg.Text = "N" Then
                Exit Sub
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Y or N", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' Cancelling validation keeps the focus in the field until a valid value is typed.
                e.Cancel = True
                ctxtFlashMsg.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' One handler for all ten entry fields: F1 opens the help topic for the field that has focus,
    ''' in the ZENSATRO.chm file in the application's startup folder.
    ''' </summary>
    Private Sub ctxtFlashMsg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtFlashCaption.KeyDown, ctxtPassword.KeyDown, _
     ctxtUserID.KeyDown, ctxtMsgSender.KeyDown, ctxtMsgCaption.KeyDown, _
    ctxtPhoneCaption.KeyDown, ctxtUserCaption.KeyDown, ctxtPasswdCaption.KeyDown, ctxtProviderLink.KeyDown, ctxtFlashMsg.KeyDown
        Try
            Dim lcControlName As Object
            If e.KeyCode = Keys.F1 Then
                ' Late binding reads the control's Name, and that name selects the topic id.
                lcControlName = CType(sender, Object).name
                If lcControlName = "ctxtProviderLink" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1089")
                ElseIf lcControlName = "ctxtUserCaption" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1090")
                ElseIf lcControlName = "ctxtUserID" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1091")
                ElseIf lcControlName = "ctxtPasswdCaption" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1092")
                ElseIf lcControlName = "ctxtPassword" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1093")
                ElseIf lcControlName = "ctxtPhoneCaption" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1094")
                ElseIf lcControlName = "ctxtMsgCaption" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1095")
                ElseIf lcControlName = "ctxtFlashCaption" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1096")
                ElseIf lcControlName = "ctxtMsgSender" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1097")
                ElseIf lcControlName = "ctxtFlashMsg" Then
                    System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "1098")
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Gives the shared menu code the frmMenu item that belongs to this form.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuSMSSetting
        End Get
    End Property
End Class
