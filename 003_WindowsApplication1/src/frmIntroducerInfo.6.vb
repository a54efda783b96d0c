' Maintains the introducer records of an Oracle table through one form. A navigator and a grid
' list the rows, the edit boxes show one record, and a toolbar drives add, edit, save, delete,
' find, browse and exit. Toolbar clicks become private events handled in this same class, and each
' handler moves the form between modes held in mCucat. That mode also decides what the Validating
' handlers check and whether grid clicks may load a record. Save and Delete both call one stored
' procedure with every field plus the mode letter, and the first two characters of the returned
' string decide success. Option Compare Text makes every string comparison in the file
' case-insensitive, including the mode and toolbar item-name checks.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Public Class frmIntroducerInfo
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the toolbar in Load and switches it between its New, Edit and Save states.
    ''' </summary>
    Private moLDToolBar As LDToolBar = New LDToolBar
    ''' <summary>
    ''' Connection wrapper whose LD_DataReader runs the single-record lookups and duplicate checks.
    ''' </summary>
    Private moLdconn As LDconnection = New LDconnection
    ''' <summary>
    ''' Holds the introducer rows in name order, and column 0 is always the code. FillDNFillDisplay
    ''' and FillGridDetails each replace it, and since they are always called in that order, the
    ''' grid's table is what remains. Navigator positions and grid data-source indexes are used
    ''' directly as row indexes into it.
    ''' </summary>
    Private moGridSet As New DataTable
    ''' <summary>
    ''' Common helpers used here to clear all boxes, enable or disable editing, and disable the
    ''' window's close button.
    ''' </summary>
    Private moLdcommFunc As New LDcommonFunctions
    Private mCucat As String
    ''' <summary>
    ''' Stays False until Exit is confirmed, and FormClosing cancels every close while it is False.
    ''' </summary>
    Private mbFormClose As Boolean
    ''' <summary>
    ''' Each toolbar action has a parameterless private event with a matching Handles Me method
    ''' below. brMainmenu_ItemClick raises all of them except frmRefresh, which only Escape in
    ''' KeyDown raises.
    ''' </summary>
    Private Delegate Sub frmSaveEventHandler()
    Private Event frmSave As frmSaveEventHandler
    Private Delegate Sub frmAddEventHandler()
    Private Event frmAdd As frmAddEventHandler
    Private Delegate Sub frmEditEventHandler()
    Private Event frmEdit As frmEditEventHandler
    Private Delegate Sub frmRefreshEventHandler()
    Private Event frmRefresh As frmRefreshEventHandler
    Private Delegate Sub frmDeleteEventHandler()
    Private Event frmDelete As frmDeleteEventHandler
    Private Delegate Sub frmExitEventHandler()
    Private Event frmExit As frmExitEventHandler
    Private Delegate Sub frmBrowseEventHandler()
    Private Event frmBrowse As frmBrowseEventHandler
    Private Delegate Sub frmSearchEventHandler()
    Private Event frmSearch As frmSearchEventHandler

    Public Sub New()
        ' The wait form is shown before the controls are built, and frmIntroducerInfo_Load hides
        ' it once the data is loaded.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmIntroducerInfo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only frmExit sets mbFormClose, so any other close request, including the system
            ' close, is cancelled.
            If Me.mbFormClose = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#Region "Procedure For Browse Button Click"
    Private Sub frmIntroducerInfo_frmBrowse() Handles Me.frmBrowse
        Try
            ' A blank code box is taken to mean no record is shown, so the browse is refused.
            If Not ctxtIntroducerCode.Text.Trim = "" Then
                Dim frm As New FrmCommonBrowse
                Dim lcSQl As String = ""
                lcSQl &= " Select tblIntroducer.cIntroducercode as ""Introducer Code"","
                lcSQl &= " tblIntroducer.cIntroducername as ""Introducer Name"","
                lcSQl &= " tblIntroducer.cAddress1 as ""Address1"","
                lcSQl &= " tblIntroducer.cAddress2 as ""Address2"","
                lcSQl &= " tblIntroducer.cAddress3 as ""Address3"","
                lcSQl &= " tblIntroducer.cCity as ""City"","
                lcSQl &= " tblIntroducer.cPin as ""Pin Code"","
                lcSQl &= " tblIntroducer.cState as ""State"","
                lcSQl &= " tblIntroducer.cCountry as ""Country"","
                lcSQl &= " tblIntroducer.cOfficenumber as ""Telephone No"","
                lcSQl &= " tblIntroducer.cMobilenumber as ""Mobile No"","
                lcSQl &= " tblIntroducer.cFaxnumber as ""Fax No"","
                lcSQl &= " tblIntroducer.cPannumber as ""PAN No"","
                lcSQl &= " tblIntroducer.cEmailaddress as ""Email ID"","
                lcSQl &= " tblIntroducer.nCommission as ""Commission"""
                lcSQl &= " From tblIntroducer tblIntroducer "
                lcSQl &= " Order by tblIntroducer.cIntroducername "
                With frm
                    .pcBrowFormCap = "Browse :Introducer Master Details"
                    ' Fifteen widths, one for each selected column in the same order, from 100 for
                    ' the code to 50 for the commission.
                    .pcColWidth = "100,150,100,100,100,100,100,100,80,80,80,80,80,120,50"
                    .pcBrowQuery = lcSQl
                    .pcBrowseInputString = "CINTRODUCERNAME"
                    .ShowDialog(Me)
                    ' An empty return string means the dialog closed without a choice. Otherwise
                    ' it is the code passed to DisplayRecords, and pnNetPosition moves both the
                    ' navigator and the grid focus to the chosen row.
                    If .pcBrowRetString = String.Empty Then
                        Exit Sub
                    End If
                    DisplayRecords(frm.pcBrowRetString)
                    dnFillDisplay.Position = CInt(frm.pnNetPosition)
                    grvwIntroducerMaster.FocusedRowHandle = CInt(frm.pnNetPosition)
                End With
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Procedure For Delete Button Click"
    Private Sub frmIntroducerInfo_frmDelete() Handles Me.frmDelete
        Dim lcSaveValue As String
        Dim larrInputParam As ArrayList
        Try
            If Not (ctxtIntroducerCode.Text.Trim = "") Then
                If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    WaitForm.Instance("Loading...", Me) = False
                    ' D is sent as the action letter, together with every field, in the same list
                    ' layout that Save builds.
                    Me.mCucat = "D"
                    larrInputParam = New ArrayList
                    With larrInputParam
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" + mCucat)
                        .Add("icintroducercode¥I¥C¥" + ctxtIntroducerCode.Text)
                        .Add("icintroducername¥I¥C¥" + ctxtIntroducerName.Text)
                        .Add("icaddress1¥I¥C¥" + ctxtIntroducerAddress1.Text)
                        .Add("icaddress2¥I¥C¥" + ctxtIntroducerAddress2.Text)
                        .Add("icaddress3¥I¥C¥" + ctxtIntroducerAddress3.Text)
                        .Add("iccountry¥I¥C¥" + ctxtIntroducerCountry.Text)
                        .Add("icstate¥I¥C¥" + ctxtIntroducerState.Text)
                        .Add("iccity¥I¥C¥" + ctxtIntroducerCity.Text)
                        .Add("icpin¥I¥C¥" + ctxtIntroducerPinCode.Text)
                        .Add("icmobilenumber¥I¥C¥" + ctxtIntroducerMobile.Text)
                        .Add("icofficenumber¥I¥C¥" + ctxtIntroducerTelephoneNo.Text)
                        .Add("icfaxnumber¥I¥C¥" + ctxtIntroducerFaxno.Text)
                        .Add("icpannumber¥I¥C¥" + ctxtIntroducerPan.Text)
                        .Add("icemailaddress¥I¥C¥" + ctxtIntroducerEmailId.Text)
                        .Add("incommission¥I¥N¥" + ntxtIntroducerCommission.Text)
                    End With
                    WaitForm.Instance("Loading...", Nothing) = False
                    ' The returned string starts with a two-character status: 99 means success,
                    ' anything else means failure, and the rest of the string is shown as the
                    ' message. A result shorter than two characters makes Substring throw, which
                    ' ends in CatchOperations.
                    lcSaveValue = LD_ExecProcedure("ZENSATRO.SP_Introducer", larrInputParam, gcUserId, gcUserPass, gcDataString(0), 1)
                    If Not lcSaveValue.Substring(0, 2) = "99" Then
                        XtraMessageBox.Show(Trim(lcSaveValue.Substring(2)), "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                        ' On failure the record stays shown and the mode stays D.
                        Exit Sub
                    Else
                        XtraMessageBox.Show(Trim(lcSaveValue.Substring(2)), "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                        ' Both lists are reloaded so the deleted code drops out. Then the first
                        ' remaining row is shown, or the form stays cleared and disabled when none
                        ' remain.
                        FillDNFillDisplay()
                        FillGridDetails()
                        moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                        moLdcommFunc.LD_ClearControls(Me)
                        moLdcommFunc.LD_EnableChange(Me, False)
                        If Not moGridSet.Rows.Count = 0 Then
                            DisplayRecords(moGridSet.Rows(0).Item(0).ToString)
                        End If
                        dnFillDisplay.Enabled = True
                    End If
                End If
            Else
                XtraMessageBox.Show("Data does not Exists for Deletion", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Procedure For Edit Button Click"
    Private Sub frmIntroducerInfo_frmEdit() Handles Me.frmEdit
        Dim itm As Object
        Try
            If Not (ctxtIntroducerCode.Text.Trim = "") Then
                ' U makes Save send an update action, and makes the PAN duplicate check ignore
                ' this record's own code.
                Me.mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
                ' The code is the key of the record being edited, so it is locked. The navigator
                ' is disabled so that moving cannot replace the entries being typed.
                ctxtIntroducerCode.Enabled = False
                dnFillDisplay.Enabled = False
                ctxtIntroducerName.Focus()
                ' Late-bound loop over the toolbar items that leaves only Save enabled. Saving, or
                ' Escape (which raises Refresh), is then the way out of edit mode.
                For Each itm In Me.brMainMenu.Items
                    If itm.name = "Save" Then
                        itm.enabled = True
                    Else
                        itm.enabled = False
                    End If
                Next
            Else
                XtraMessageBox.Show("Data does not Exists for Edit", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Procedure For Exit Button Click"
    Private Sub frmIntroducerInfo_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Must be set before Close, or FormClosing cancels the close.
                Me.mbFormClose = True
                ' The frmMenu entries listed here are re-enabled on the way out.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mIntroducer.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Procedure For New Button Click"
    Private Sub frmIntroducerInfo_frmAdd() Handles Me.frmAdd
        Dim itm As Object
        Try
            moLdcommFunc.LD_ClearControls(Me)
            Me.mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
            ' After the toolbar's New state is applied, Exit is also switched off while adding.
            For Each itm In Me.brMainMenu.Items
                If itm.name = "Exit" Then
                    itm.enabled = False
                End If
            Next
            dnFillDisplay.Enabled = False
            ctxtIntroducerCode.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "Procedure For Refresh Button Click"
    Private Sub frmIntroducerInfo_frmRefresh() Handles Me.frmRefresh
        Dim itm As Object
        Try
            If XtraMessageBox.Show("Do You Want To Refresh", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' R is set before the boxes are cleared. While R holds, all three Validating
                ' handlers skip their checks, so emptied boxes do not trap focus. The mode stays R
                ' until another action changes it.
                Me.mCucat = "R"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                ' View-mode toolbar: every item except Save is enabled.
                For Each itm In Me.brMainMenu.Items
                    If itm.name = "Save" Then
                        itm.enabled = False
                    Else
                        itm.enabled = True
                    End If
                Next
                FillDNFillDisplay()
                FillGridDetails()
                dnFillDisplay.Enabled = True
                If Not moGridSet.Rows.Count = 0 Then
                    DisplayRecords(moGridSet.Rows(0).Item(0).ToString)
                End If
            Else
                ' On No, the edit state of Add or Edit is restored; in any other mode nothing
                ' changes.
                If mCucat = "I" Then
                    Me.mCucat = "I"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    ctxtIntroducerCode.Focus()
                ElseIf mCucat = "U" Then
                    Me.mCucat = "U"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    ctxtIntroducerCode.Enabled = False
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Procedure For Save Button Click"
    Private Sub frmIntroducerInfo_frmSave() Handles Me.frmSave
        Dim itm As Object
        Dim lcSaveValue As String
        Dim larrInputParam As ArrayList
        Dim lcAllowSave As String
        With Me
            Try
                ' The dialog result is stored in a String and compared with vbYes, vbNo and
                ' vbCancel. The matches hold because those constants have the same numbers as
                ' DialogResult Yes, No and Cancel (6, 7 and 2).
                lcAllowSave = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.YesNoCancel)
                If lcAllowSave = vbYes Then
                    WaitForm.Instance("Loading...", Me) = True
                    larrInputParam = New ArrayList
                    With larrInputParam
                        .Add("Oresult¥O¥C¥")
                        .Add("icUact¥I¥C¥" + mCucat)
                        .Add("icintroducercode¥I¥C¥" + ctxtIntroducerCode.Text)
                        .Add("icintroducername¥I¥C¥" + ctxtIntroducerName.Text)
                        .Add("icaddress1¥I¥C¥" + ctxtIntroducerAddress1.Text)
                        .Add("icaddress2¥I¥C¥" + ctxtIntroducerAddress2.Text)
                        .Add("icaddress3¥I¥C¥" + ctxtIntroducerAddress3.Text)
                        .Add("iccountry¥I¥C¥" + ctxtIntroducerCountry.Text)
                        .Add("icstate¥I¥C¥" + ctxtIntroducerState.Text)
                        .Add("iccity¥I¥C¥" + ctxtIntroducerCity.Text)
                        .Add("icpin¥I¥C¥" + ctxtIntroducerPinCode.Text)
                        .Add("icmobilenumber¥I¥C¥" + ctxtIntroducerMobile.Text)
                        .Add("icofficenumber¥I¥C¥" + ctxtIntroducerTelephoneNo.Text)
                        .Add("icfaxnumber¥I¥C¥" + ctxtIntroducerFaxno.Text)
                        .Add("icpannumber¥I¥C¥" + ctxtIntroducerPan.Text)
                        .Add("icemailaddress¥I¥C¥" + ctxtIntroducerEmailId.Text)
                        .Add("incommission¥I¥N¥" + ntxtIntroducerCommission.Text)
                    End With
                    WaitForm.Instance("Loading...", Nothing) = False
                    ' Same status rule as Delete: 99 in the first two characters means success,
                    ' and the remainder is the message.
                    lcSaveValue = LD_ExecProcedure("ZENSATRO.SP_Introducer", larrInputParam, gcUserId, gcUserPass, gcDataString(0), 1)
                    If Not (lcSaveValue.Substring(0, 2) = "99") Then
                        XtraMessageBox.Show(lcSaveValue.Substring(2), "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                        ' On failure the form keeps its mode and its entries, so they can be
                        ' corrected and saved again.
                        Exit Sub
                    Else
                        XtraMessageBox.Show(lcSaveValue.Substring(2), "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                        FillDNFillDisplay()
                        FillGridDetails()
                        ' Reloads the saved record by its code, so the boxes show the stored
                        ' values as DisplayRecords trims them.
                        DisplayRecords(ctxtIntroducerCode.Text.ToString)
                        moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
                        moLdcommFunc.LD_EnableChange(Me, False)
                        dnFillDisplay.Enabled = True
                        ' An empty mode ends editing, so grid clicks and grid arrow keys load
                        ' records again.
                        Me.mCucat = ""
                    End If
                ElseIf lcAllowSave = vbNo Then
                    ' No keeps the form editable in its current mode. Outside Add the code box is
                    ' locked and the mode set to "U".
                    moLdcommFunc.LD_EnableChange(Me, True)
                    If Me.mCucat <> "I" Then
                        Me.mCucat = "U"
                        ctxtIntroducerCode.Enabled = False
                    End If
                ElseIf lcAllowSave = vbCancel Then
                    ' Cancel drops the edits: the mode is cleared, both lists are reloaded, and
                    ' the first row is shown, or the form is cleared when the table is empty.
                    Me.mCucat = ""
                    moLdcommFunc.LD_EnableChange(Me, False)
                    For Each itm In Me.brMainMenu.Items
                        If itm.name = "Save" Then
                            itm.enabled = False
                        Else
                            itm.enabled = True
                        End If
                    Next
                    FillDNFillDisplay()
                    FillGridDetails()
                    If Not moGridSet.Rows.Count = 0 Then
                        DisplayRecords(moGridSet.Rows(0).Item(0).ToString)
                    Else
                        moLdcommFunc.LD_ClearControls(Me)
                    End If
                    dnFillDisplay.Enabled = True
                End If
            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
        End With
    End Sub
#End Region

#Region "Procedure For Find Button Click"
    Private Sub frmIntroducerInfo_frmSearch() Handles Me.frmSearch
        Try
            If Not ctxtIntroducerCode.Text.Trim = "" Then
                Using frm As New frmCommonSearch
                Dim lcSQl As String = ""
                Dim lcArr() As String
                lcSQl &= " Select tblIntroducer.cIntroducercode as ""Introducer Code"","
                lcSQl &= " tblIntroducer.cIntroducername as ""Introducer Name"" From tblIntroducer tblIntroducer "
                With frm
                    pHelpon = ""
                    .Text = "Find : Introducer Master Details"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Caption and column pairs joined by §, with the pairs separated by ¥; the
                    ' dialog offers these two as search fields.
                    .SearchFiledsList = "Introducer Code§tblIntroducer.cIntroducercode¥Introducer Name§tblIntroducer.cIntroducername"
                    .SearchSQL = lcSQl
                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " Order by tblIntroducer.cIntroducername "
                    .ShowDialog()
                    ' A blank ResultList means nothing was chosen. Otherwise pcSearchRetString is
                    ' split on ¥ and its first part is taken as the code.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    lcArr = Split(frm.pcSearchRetString, "¥")
                    DisplayRecords(lcArr(0).ToString)
                    ' The dialog's position is applied to the navigator and the grid alike, the
                    ' same way Browse does it.
                    dnFillDisplay.Position = frm.pnNetPosition
                    grvwIntroducerMaster.FocusedRowHandle = frm.pnNetPosition
                End With
                End Using
            Else
                XtraMessageBox.Show("Data does not Exists", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Procedure KeyDown"

    Private Sub frmIntroducerInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim ActRecord As Integer
        Try
            ActRecord = dnFillDisplay.Position
            If mCucat = "I" Or mCucat = "U" Then
                If e.KeyCode = Keys.Escape Then
                    RaiseEvent frmRefresh()
                End If
            Else
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Procedure For Load Event"
    Private Sub frmIntroducerInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim itm As Object
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Try
            Me.Top = 0
            Me.Left = 0
            Dim larrMenuItems As ArrayList = New ArrayList
            With larrMenuItems
                ' Seven toolbar entries. brMainmenu_ItemClick dispatches on the item names Add,
                ' Edit, Delete, Save, Find, Browse and Exit, and no entry here raises Refresh.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Find$4")
                .Add("&Browse$5")
                .Add("E&xit$6")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, larrMenuItems)
            ' Navigator list first, grid second, so moGridSet is the grid's table before the first
            ' row is shown.
            FillDNFillDisplay()
            FillGridDetails()
            ' With an empty table, the boxes are cleared and disabled because there is nothing to
            ' show.
            If Not moGridSet.Rows.Count = 0 Then
                DisplayRecords(moGridSet.Rows(0).Item(0).ToString)
            Else
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
            End If
            ' View-mode toolbar: everything except Save is enabled.
            For Each itm In Me.brMainMenu.Items
                If itm.name = "Save" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            ' Hides the wait form that the constructor showed.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Fill Dn Fill Display Grid"
    Private Sub FillDNFillDisplay()
        Try
            Dim lcWhere As String = ""
            Dim lcSQl As String = ""
            ' Only the code is selected, in the same name order as FillGridDetails. Row N here and
            ' row N of the grid's table therefore refer to the same introducer, as long as the
            ' table does not change between the two queries.
            lcSQl &= " Select tblIntroducer.cIntroducercode as cIntroducercode "
            lcSQl &= " From tblIntroducer tblIntroducer Order by tblIntroducer.cIntroducername "
            moGridSet = GetDataTable(lcSQl)
            ' Binding the view lets the navigator track its Position over these rows, even though
            ' moGridSet itself is replaced by the grid's table right after.
            dnFillDisplay.DataSource = moGridSet.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub DisplayRecords(ByVal lcIntroducercode As String)
        Dim lotmpIntroducer As OracleDataReader
        Dim lcSQl As String = ""
        Dim lcErrMsg As String = ""
        Try
            lcSQl = ""
            lcErrMsg = ""
            ' In VB a String compared with Nothing is treated as empty, so both Nothing and an
            ' empty code return here without a query.
            If lcIntroducercode = Nothing Then
                Exit Sub
            End If
            lcSQl = ""
            lcSQl &= " Select tblIntroducer.cIntroducercode as cIntroducercode,tblIntroducer.cIntroducername as cIntroducername, "
            lcSQl &= " tblIntroducer.cAddress1 as cAddress1,tblIntroducer.cAddress2 as cAddress2, "
            lcSQl &= " tblIntroducer.cAddress3 as cAddress3,tblIntroducer.cCountry as cCountry,"
            lcSQl &= " tblIntroducer.cState as cState,tblIntroducer.cCity as cCity,tblIntroducer.cPin as cPin,"
            lcSQl &= " tblIntroducer.cMobilenumber as cMobilenumber,tblIntroducer.cOfficenumber as cOfficenumber, "
            lcSQl &= " tblIntroducer.cFaxnumber as cFaxnumber,tblIntroducer.cPannumber as cPannumber, "
            lcSQl &= " tblIntroducer.cEmailaddress as cEmailaddress,tblIntroducer.nCommission as nCommission "
            lcSQl &= " From tblIntroducer tblIntroducer "
            ' The code is trimmed and each single quote is doubled before it goes into the
            ' literal, so AB'C becomes 'AB''C'.
            lcSQl &= " Where tblIntroducer.cIntroducercode = '" & Replace(lcIntroducercode.Trim, "'", "''") & "' "
            lotmpIntroducer = moLdconn.LD_DataReader(lcSQl, gcUserId, gcUserPass, gcDataString(0), lcErrMsg, Nothing)
            ' When no row matches, the boxes keep whatever they held before.
            If lotmpIntroducer.HasRows = False Then
                lotmpIntroducer.Close()
                Exit Sub
            End If
            lotmpIntroducer.Read()
            ' Every text value is trimmed, so padded stored values come back without their
            ' padding.
            ctxtIntroducerCode.Text = Trim(lotmpIntroducer("cIntroducercode").ToString)
            ctxtIntroducerName.Text = Trim(lotmpIntroducer("cIntroducername").ToString)
            ctxtIntroducerAddress1.Text = Trim(lotmpIntroducer("cAddress1").ToString)
            ctxtIntroducerAddress2.Text = Trim(lotmpIntroducer("cAddress2").ToString)
            ctxtIntroducerAddress3.Text = Trim(lotmpIntroducer("cAddress3").ToString)
            ctxtIntroducerCountry.Text = Trim(lotmpIntroducer("cCountry").ToString)
            ctxtIntroducerState.Text = Trim(lotmpIntroducer("cState").ToString)
            ctxtIntroducerCity.Text = Trim(lotmpIntroducer("cCity").ToString)
            ctxtIntroducerPinCode.Text = Trim(lotmpIntroducer("cPin").ToString)
            ctxtIntroducerMobile.Text = Trim(lotmpIntroducer("cMobilenumber").ToString)
            ctxtIntroducerTelephoneNo.Text = Trim(lotmpIntroducer("cOfficenumber").ToString)
            ctxtIntroducerFaxno.Text = Trim(lotmpIntroducer("cFaxnumber").ToString)
            ctxtIntroducerPan.Text = Trim(lotmpIntroducer("cPannumber").ToString)
            ctxtIntroducerEmailId.Text = Trim(lotmpIntroducer("cEmailaddress").ToString)
            ' A null commission shows as 0; otherwise the stored number is shown.
            ntxtIntroducerCommission.Text = IIf(IsDBNull(lotmpIntroducer("nCommission")), 0, lotmpIntroducer("nCommission"))
            lotmpIntroducer.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim ActRecord As Integer
        Dim lcnavtype As String
        Try
            ActRecord = dnFillDisplay.Position
            ' The button type's name picks the target from the current Position: First gives 0,
            ' Last gives Count-1, Next adds 1 and Prev subtracts 1. Any other type keeps Position
            ' and reloads that row.
            lcnavtype = e.Button.ButtonType.ToString
            If lcnavtype = "First" Then
                ActRecord = 0
            ElseIf lcnavtype = "Last" Then
                ActRecord = moGridSet.Rows.Count - 1
            ElseIf lcnavtype = "Next" Then
                ActRecord = ActRecord + 1
            ElseIf lcnavtype = "Prev" Then
                ActRecord = ActRecord - 1
            End If
            ' Targets outside the table are dropped: at Position 0, Prev gives -1 and nothing
            ' loads, while with 5 rows Last gives 4. Only in-range loads are recorded as a
            ' Navigate action against the introducer menu item.
            If ActRecord >= 0 And ActRecord <= moGridSet.Rows.Count - 1 Then
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.mIntroducer)
                DisplayRecords(moGridSet.Rows(ActRecord).Item(0).ToString)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub brMainmenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Maps toolbar item names to the private events; names are matched regardless of case,
            ' and any other name does nothing.
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#Region "Validations For All Fields"
    Private Sub ctxtIntroducercode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtIntroducerCode.Validating
        Dim lotmpIntroducer As OracleDataReader
        Dim lcSQl As String = ""
        Dim lcErrMsg As String = ""
        Try
            lcErrMsg = ""
            e.Cancel = False
            ' In any mode but R, an empty code and any code that already exists are both rejected.
            ' The lookup uses the text as typed, without trimming, with single quotes doubled.
            If mCucat <> "R" Then
                If ctxtIntroducerCode.Text = "" Then
                    XtraMessageBox.Show("Introducer Code can not be Left Empty", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                    Exit Sub
                End If
                lcSQl = ""
                lcSQl &= " Select tblIntroducer.cIntroducercode as cIntroducercode From tblIntroducer tblIntroducer "
                lcSQl &= " Where tblIntroducer.cIntroducercode =  '" & Replace(ctxtIntroducerCode.Text, "'", "''") & "' "
                lotmpIntroducer = moLdconn.LD_DataReader(lcSQl, gcUserId, gcUserPass, gcDataString(0), lcErrMsg, Nothing)
                ' Any matching row cancels the focus change, and the reader is closed either way.
                If lotmpIntroducer.HasRows = True Then
                    XtraMessageBox.Show("Introducer already Exists in Introducer Master", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                End If
                lotmpIntroducer.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtIntroducername_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtIntroducerName.Validating
        Try
            e.Cancel = False
            ' Outside R, an empty name keeps focus in the box. Spaces alone count as filled, since
            ' the text is not trimmed.
            If mCucat <> "R" Then
                If ctxtIntroducerName.Text = "" Then
                    XtraMessageBox.Show("Introducer Name can not be Left Empty", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtIntroducerPan_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtIntroducerPan.Validating
        Dim lcvar As Integer
        Dim lcchar As String
        Dim lotmpIntroducer As OracleDataReader
        Dim lcSQl As String = ""
        Dim lcErrMsg As String = ""
        Try
            e.Cancel = False
            If mCucat <> "R" Then
                ' Outside R, the trimmed PAN is checked position by position over 10 characters: 1
                ' to 5 must be A to Z, 6 to 9 must be 0 to 9, and 10 must be A to Z.
                If Trim(ctxtIntroducerPan.Text) <> "" Then
                    lcvar = 0
                    ' lcvar is raised before it is used, so it runs 1 to 11. Position 11 matches
                    ' no branch, so characters past the tenth are never checked.
                    Do While lcvar <= 10
                        lcvar = lcvar + 1
                        lcchar = Mid(Trim(ctxtIntroducerPan.Text), lcvar, 1)
                        ' Mid returns an empty string past the end, and inner spaces also trim to
                        ' empty. A short value therefore fails at its first missing position: ABCD
                        ' stops at 5 with the alpha message, ABCDE123 at 9 with the numeric
                        ' message, and ABCDE1234 at 10.
                        If lcchar.Trim = "" Then
                            If lcvar <= 5 Then
                                XtraMessageBox.Show("First 5 Characters should be Alpha in PAN Number", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            ElseIf lcvar > 5 And lcvar < 10 Then
                                XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric in PAN Number", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            ElseIf lcvar = 10 Then
                                XtraMessageBox.Show("Last Characters should be Alpha in PAN Number", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Do
                            End If
                        Else
                            If lcvar <= 5 Then
                                ' Asc compares character codes, so lowercase letters fail the
                                ' alpha test (a is 97) even though string comparisons here ignore
                                ' case. ABCDE1234F passes, while abcde1234f fails at position 1.
                                If Asc(lcchar) < 65 Or Asc(lcchar) > 90 Then
                                    XtraMessageBox.Show("First 5 Characters should be Alpha in PAN Number", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If
                            ElseIf lcvar > 5 And lcvar < 10 Then
                                If Asc(lcchar) < 48 Or Asc(lcchar) > 57 Then
                                    XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric in PAN Number", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If
                            ElseIf lcvar = 10 Then
                                If Asc(lcchar) < 65 Or Asc(lcchar) > 90 Then
                                    XtraMessageBox.Show("Last Characters should be Alpha in PAN Number", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                                    e.Cancel = True
                                    Exit Do
                                End If
                            End If
                        End If
                    Loop
                Else
                    XtraMessageBox.Show("PAN Number can not be Left Empty", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                    e.Cancel = True
                End If
                lcErrMsg = ""
                ' In I, any existing row with this PAN counts as a duplicate.
                If Me.mCucat = "I" Then
                    lcSQl = ""
                    lcSQl &= " Select tblIntroducer.cPannumber as cPanNumber From tblIntroducer tblIntroducer Where tblIntroducer.cPannumber =  '" & Replace(ctxtIntroducerPan.Text, "'", "''") & "' "
                    lotmpIntroducer = moLdconn.LD_DataReader(lcSQl, gcUserId, gcUserPass, gcDataString(0), lcErrMsg, Nothing)
                    If lotmpIntroducer.HasRows = True Then
                        XtraMessageBox.Show("PAN Number already Exists in Introducer Master", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                    lotmpIntroducer.Close()
                ElseIf Me.mCucat = "U" Then
                    lcSQl = ""
                    lcSQl &= " Select tblIntroducer.cPanNumber as cPanNumber From tblIntroducer tblIntroducer Where tblIntroducer.cPannumber = '" & Replace(ctxtIntroducerPan.Text, "'", "''") & "' "
                    ' In U, rows with this record's own code are excluded, so keeping the PAN
                    ' unchanged is allowed.
                    lcSQl &= " and tblIntroducer.cIntroducercode != '" & Replace(ctxtIntroducerCode.Text, "'", "''") & "' "
                    lotmpIntroducer = moLdconn.LD_DataReader(lcSQl, gcUserId, gcUserPass, gcDataString(0), lcErrMsg, Nothing)
                    If lotmpIntroducer.HasRows = True Then
                        XtraMessageBox.Show("PAN Number already Exists in Introducer Master", "ZENSATRO" & " - " & Me.Text, MessageBoxButtons.OK)
                        e.Cancel = True
                    End If
                    lotmpIntroducer.Close()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Gives IMenuDetails the frmMenu item for this form; Shadows hides the inherited Form.Menu.
    ''' Navigation audits use the same frmMenu item.
    ''' </summary>
    Public Shadows ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mIntroducer
        End Get
    End Property

#Region "Fill Grid With Details"
    Private Sub FillGridDetails()
        Try
            Dim lcWhere As String = ""
            Dim lcSQl As String = ""
            ' Same fifteen columns and name order as the Browse query; the quoted aliases become
            ' the table's column names.
            lcSQl &= " Select tblIntroducer.cIntroducercode as ""Introducer Code"","
            lcSQl &= " tblIntroducer.cIntroducername as ""Introducer Name"","
            lcSQl &= " tblIntroducer.cAddress1 as ""Address1"","
            lcSQl &= " tblIntroducer.cAddress2 as ""Address2"","
            lcSQl &= " tblIntroducer.cAddress3 as ""Address3"","
            lcSQl &= " tblIntroducer.cCity as ""City"","
            lcSQl &= " tblIntroducer.cPin as ""Pin Code"","
            lcSQl &= " tblIntroducer.cState as ""State"","
            lcSQl &= " tblIntroducer.cCountry as ""Country"","
            lcSQl &= " tblIntroducer.cOfficenumber as ""Telephone No"","
            lcSQl &= " tblIntroducer.cMobilenumber as ""Mobile No"","
            lcSQl &= " tblIntroducer.cFaxnumber as ""Fax No"","
            lcSQl &= " tblIntroducer.cPannumber as ""PAN No"","
            lcSQl &= " tblIntroducer.cEmailaddress as ""Email ID"","
            lcSQl &= " tblIntroducer.nCommission as ""Commission"""
            lcSQl &= " From tblIntroducer tblIntroducer "
            lcSQl &= " Order by tblIntroducer.cIntroducername "
            ' Replaces moGridSet, so from here on every method indexes into this table's rows.
            moGridSet = GetDataTable(lcSQl)
            grIntroducerMasterDetails.DataSource = moGridSet.DefaultView
            ' With auto width off, BestFitColumns sizes each column to its content, and the grid
            ' can scroll sideways.
            grvwIntroducerMaster.OptionsView.ColumnAutoWidth = False
            grvwIntroducerMaster.BestFitColumns()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grIntroducerMasterDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grIntroducerMasterDetails.Click
        Dim lnActRecord As Integer
        Try
            ' Clicks are ignored during Add or Edit so the entries being typed are not
            ' overwritten.
            If Me.mCucat = "I" Or Me.mCucat = "U" Then
                Exit Sub
            End If
            ' The data-source index, not the row handle, indexes moGridSet, so a sorted grid still
            ' loads the clicked record. A negative value means no data row is focused.
            lnActRecord = grvwIntroducerMaster.GetFocusedDataSourceRowIndex()
            If lnActRecord < 0 Then
                Exit Sub
            End If
            DisplayRecords(moGridSet.Rows(lnActRecord).Item(0).ToString)
            ' The navigator moves to the same index so that both controls agree.
            dnFillDisplay.Position = lnActRecord
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grIntroducerMasterDetails_ProcessGridKey(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grIntroducerMasterDetails.ProcessGridKey
        Dim lnActRecord As Integer
        Try
            ' Arrow keys in the grid during Add or Edit must not overwrite the entry in progress.
            If Me.mCucat = "I" Or Me.mCucat = "U" Then
                Exit Sub
            End If
            ' This is the focused row handle before the grid acts on the key; handles follow the
            ' shown (sorted) order. Down loads the next shown row and Up the previous one, mapped
            ' back to the data-source index, with the first and last rows guarded by IsFirstRow
            ' and IsLastRow.
            lnActRecord = grvwIntroducerMaster.FocusedRowHandle
            If e.KeyCode = Keys.Down Then
                If Not grvwIntroducerMaster.IsLastRow Then
                    lnActRecord = grvwIntroducerMaster.GetDataSourceRowIndex(lnActRecord + 1)
                    DisplayRecords(moGridSet.Rows(lnActRecord).Item(0).ToString)
                    ' The navigator follows the data-source index, as in the click handler.
                    dnFillDisplay.Position = lnActRecord
                End If
            ElseIf e.KeyCode = Keys.Up Then
                If Not grvwIntroducerMaster.IsFirstRow Then
                    lnActRecord = grvwIntroducerMaster.GetDataSourceRowIndex(lnActRecord - 1)
                    DisplayRecords(moGridSet.Rows(lnActRecord).Item(0).ToString)
                    dnFillDisplay.Position = lnActRecord
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

    ' Joined from frmIntroducerInfo.vb, the other version: the designer's component container.
    Private components As System.ComponentModel.IContainer
End Class
