' Maintains the IDBIPROFILEMST table of profile IDs, names and remarks: toolbar clicks raise
' private events whose handlers add, edit, delete, save, search, browse, refresh, print or close.
' The full table is loaded into odatas, which backs both the navigator and the read-only grid. A
' row index from either one therefore indexes odatas.Rows, and FillAgentMasterEntry then re-reads
' that row by ID into the text boxes. The string cAction holds the mode and decides which checks
' run and which ACTION goes to CreateMasterEntry. All queries share one optional encryption step,
' and server replies begin with the status "01" on success.
Option Compare Text

Imports CCMService
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraNavBar
Imports System.Data.SqlClient
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports TORVEDOR
Imports DevExpress.XtraPrinting

Public Class frmidbiprofilemast
    Inherits DevExpress.XtraEditors.XtraForm

    Private oToolBar As New LDToolBar
    ''' <summary>
    ''' Profile rows last loaded by LoadGridList. The navigator and grid are bound to its
    ''' DefaultView, and row indexes from either are used directly against odatas.Rows, so an index
    ''' only matches while both show the same loaded table.
    ''' </summary>
    Private odatas As New DataTable
    Private lcCF As New LDcommonFunctions
    ''' <summary>
    ''' Current mode. "Add" and "Edit" enable the Leave checks and block P/N navigation. "View" is
    ''' restored after refresh, Escape, No or Cancel, and "Delete" is set when a deletion is
    ''' confirmed. The value is passed as the ACTION parameter on save and delete.
    ''' </summary>
    Dim cAction As String
    ''' <summary>
    ''' These private events form an internal dispatch: brMainMenu_ItemClick and the Escape key
    ''' raise them, and each is handled by one method below through a Handles clause.
    ''' </summary>
    Private Event evAddRec()
    Private Event evEdit()
    Private Event evDeleteRec()
    Private Event evRefresh()
    Private Event evSave()
    Private Event evViewRec()
    Private Event evSearch()
    Private Event evClose()
    Private Event evPrintRec()
    ''' <summary>
    ''' Stays False until the user confirms in CloseForm. While False, FormClosing cancels every
    ''' close attempt and the Leave validations stay active.
    ''' </summary>
    Dim cCloseFlag As Boolean

    Private Property GridControl As Object

    Public Sub New()
        ' Shows the wait form before the designer controls are built; Load hides it again once the
        ' first record is shown.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmidbiprofilemast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Together with LD_DisableCloseButton in Load, this makes the Close menu item the only way
        ' out, since cCloseFlag is set only there.
        If cCloseFlag = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub frmidbiprofilemast_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape switches to view mode and goes through RefreshRecord, which still asks for
        ' confirmation before clearing anything.
        If e.KeyChar = Chr(Keys.Escape) Then
            cAction = "View"
            RaiseEvent evRefresh()
        End If
    End Sub

    Private Sub frmidbiprofilemast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Positions the form at the top-left, builds the toolbar, loads the table and shows the
        ' first profile. It then locks the fields so the form opens in view mode with only Save
        ' disabled.
        lcCF.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0
        Me.Left = 0

        Try

            Dim lnSrNo As Integer
            Dim arrColTextRes As ArrayList = New ArrayList

            With arrColTextRes
                ' The captions go to LD_ToolBar in this order; lnSrNo only receives the index
                ' returned by Add and is not read afterwards.
                lnSrNo = .Add("Add")
                lnSrNo = .Add("Edit")
                lnSrNo = .Add("Refresh")
                lnSrNo = .Add("Save")
                lnSrNo = .Add("Search")
                lnSrNo = .Add("View")
                lnSrNo = .Add("Delete")
                lnSrNo = .Add("Print")

            End With
            oToolBar.LD_ToolBar(Me, brMainMenu, Bar1, arrColTextRes)
            LoadGridList()
            ' With an empty table no record is filled and the grid stays unbound.
            If odatas.Rows.Count > 0 Then
                FillAgentMasterEntry(odatas.Rows(0).Item(0).ToString())
                LoadAgentGridList()
            End If
            lcCF.LD_EnableChange(Me, False)

            For Each oItem In brMainMenu.Items
                ' Menu items are matched by Name, and Option Compare Text makes these string
                ' comparisons ignore case.
                If oItem.Name = "mnuSave" Then
                    oItem.Enabled = False
                Else
                    oItem.Enabled = True
                End If
            Next

            WaitForm.Instance("", Nothing) = False

        Catch ex As Exception
            DisplayException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces odatas with the full table ordered by CPROFILEID and binds the navigator to it; the
    ''' grid is bound separately by LoadAgentGridList.
    ''' </summary>
    Private Sub LoadGridList()

        Try


            Dim cSql As String = ""
            Dim cXml As String = ""
            cSql += "SELECT CPROFILEID,CPROFILENAME,CREMARKS"
            cSql += " FROM IDBIPROFILEMST"
            cSql += " ORDER BY CPROFILEID"

            ' When gnEncrFlag is "1", the SQL gets the delimiter and a fresh random number from
            ' Rnd appended. The plain text is logged, and the whole string is encrypted before it
            ' is sent. The same block appears before every query in this form.
            If gnEncrFlag = "1" Then
                gnKeyNo = Rnd()
                cSql = cSql + gcDelimiter + gnKeyNo
                Logger.WriteLog(LogCategory.Remark, "Master Open: " & cSql)
                cSql = CommonCryptoEngine.EncryptSql(cSql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Remark, "Master Open Encrypt: " & cSql)
            End If
            ' GetDataTable returns the rows and writes a status string into cXml. Its first two
            ' characters are "01" on success, and otherwise the rest is the message shown.
            odatas = goDBUtils.GetDataTable(cSql, gcServer, gcUser, gnPort(0), cXml, gnEncrFlag)


            If cXml.Trim().Substring(0, 2) <> "01" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(cXml.Substring(2).Trim, gcMinimallyCap & Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' On an empty result the navigator keeps its previous source, while odatas already
                ' holds the new empty table.
                If odatas.Rows.Count > 0 Then
                    DNFillDisplay.DataSource = odatas.DefaultView
                End If


            End If
        Catch ex As Exception
            DisplayException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Reads one profile by ID and copies its three columns into the text boxes. The grid,
    ''' navigator, browse, search, save and delete paths all use it to show the current row.
    ''' </summary>
    Private Sub FillAgentMasterEntry(ByVal cAGENTID As String)
        Try

            Dim cSql As String
            Dim lods As DataTable
            cSql = ""

            ' In Visual Basic, comparing a String with Nothing by = treats Nothing as "", so an
            ' empty ID, such as one from a cancelled search, also exits here.
            If cAGENTID = Nothing Then Exit Sub

            Dim cXml As String = ""
            cSql = ""
            ' NVL turns a null remark into a single space, which the Trim below reduces to an
            ' empty text box; a null CREMARKS therefore shows as "".
            cSql += "SELECT CPROFILEID,CPROFILENAME,NVL(CREMARKS,' ') AS CREMARKS"
            cSql += " FROM   IDBIPROFILEMST"
            cSql += ""
            ' Single quotes are doubled, so an ID typed as AB'C is sent as 'AB''C' and stays
            ' inside the literal.
            cSql += " WHERE  CPROFILEID = '" & cAGENTID.Trim.Replace("'", "''") & "'"

            If gnEncrFlag = "1" Then
                gnKeyNo = Rnd()
                cSql = cSql + gcDelimiter + gnKeyNo
                Logger.WriteLog(LogCategory.Remark, "Master Open: " & cSql)
                cSql = CommonCryptoEngine.EncryptSql(cSql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Remark, "Master Open Encrypt: " & cSql)
            End If
            lods = goDBUtils.GetDataTable(cSql, gcServer, gcUser, gnPort(0), cXml, gnEncrFlag)

            ' A status other than "01" only shows the message; execution still continues to the
            ' row check, which exits when nothing came back.
            If cXml.Trim().Substring(0, 2) <> "01" Then
                Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(cXml.Substring(2).Trim, gcMinimallyCap & Text, MessageBoxButtons.OK)
            End If
            If lods.Rows.Count = 0 Then
                Exit Sub
            End If
            'Master Open
            ctxtProfileID.Text = Trim(lods(0).Item("CPROFILEID").ToString())
            ctxtProfileName.Text = Trim(lods(0).Item("CPROFILENAME").ToString())
            ctxtRemarks.Text = Trim(lods(0).Item("CREMARKS").ToString())

        Catch ex As Exception
            DisplayException(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Translates a toolbar click into the matching private event by the item's Name; names not
    ''' listed here do nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "mnuAdd" Then
                RaiseEvent evAddRec()
            ElseIf e.Item.Name = "mnuEdit" Then
                RaiseEvent evEdit()
            ElseIf e.Item.Name = "mnuSave" Then
                RaiseEvent evSave()
            ElseIf e.Item.Name = "mnuRefresh" Then
                RaiseEvent evRefresh()
            ElseIf e.Item.Name = "mnuDelete" Then
                RaiseEvent evDeleteRec()
            ElseIf e.Item.Name = "mnuView" Then
                RaiseEvent evViewRec()
            ElseIf e.Item.Name = "mnuSearch" Then
                RaiseEvent evSearch()
            ElseIf e.Item.Name = "mnuClose" Then
                RaiseEvent evClose()
            ElseIf e.Item.Name = "mnuPrint" Then
                RaiseEvent evPrintRec()

            End If
        Catch ex As Exception
            DisplayException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new entry: clears and unlocks the fields and switches the toolbar to add mode. It
    ''' disables Refresh, Close and the navigator, so the user must save or cancel before leaving
    ''' and navigation cannot load another record over the entry.
    ''' </summary>
    Private Sub ctevAddRec() Handles Me.evAddRec

        lcCF.LD_ClearControls(Me)
        cAction = "Add"
        lcCF.LD_EnableChange(Me, True)
        oToolBar.LD_EnableDisableToolBar(brMainMenu, "add")

        For Each m In brMainMenu.Items
            If m.Name = "mnuRefresh" Or m.Name = "mnuClose" Then
                m.Enabled = False

            End If
        Next
        DNFillDisplay.Enabled = False

        ctxtProfileName.Text = ""

        ctxtProfileID.Focus()
    End Sub

    ''' <summary>
    ''' Opens the common browse dialog on the whole table. After a pick it loads the chosen ID and
    ''' moves the navigator and grid to the position the dialog reports; an empty return string
    ''' means nothing was picked.
    ''' </summary>
    Private Sub ViewRecords() Handles Me.evViewRec

        Dim cSql As String
        Dim frm As New FrmCommonBrowse

        cSql = ""
        cSql += "SELECT CPROFILEID,CPROFILENAME,CREMARKS"
        cSql += " FROM IDBIPROFILEMST ORDER BY CPROFILEID"
        If gnEncrFlag = "1" Then
            gnKeyNo = Rnd()
            cSql = cSql + gcDelimiter + gnKeyNo
            Logger.WriteLog(LogCategory.Remark, "Master Open: " & cSql)
            cSql = CommonCryptoEngine.EncryptSql(cSql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Remark, "Master Open Encrypt: " & cSql)
        End If

        With frm
            .pcBrowFormCap = "NORBENOProfile Master Report"
            .pcColWidth = "220|150|0|0"
            .pcBrowQuery = cSql
            .pcBrowseInputString = "CPROFILEID CPROFILENAME"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            FillAgentMasterEntry(frm.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
            grVwNORBENOProfileMaster.FocusedRowHandle = .pnNetPosition


        End With
    End Sub

    ''' <summary>
    ''' Deletes the record currently shown. After a Yes, the fields are packed as NAME|value strings
    ''' behind CommonFrom with ACTION|Delete and sent to CreateMasterEntry. On success the table is
    ''' reloaded and the fields are cleared and locked. The first remaining row is then shown, or
    ''' the grid is unbound if none remain.
    ''' </summary>
    Private Sub DeleteRecord() Handles Me.evDeleteRec

        If odatas.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No data Found to Delete", gcMinimallyCap & Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to delete the record permanently?", gcMinimallyCap & Text, MessageBoxButtons.YesNo)

        If loResult = System.Windows.Forms.DialogResult.Yes Then
            cAction = "Delete"
            WaitForm.Instance("", Me) = True
            Dim arrPara As ArrayList = New ArrayList
            With arrPara
                .Add(CommonFrom)
                .Add("ACTION|" & cAction)
                .Add("CPROFILEID|" & ctxtProfileID.Text.Trim)
                .Add("CPROFILENAME|" & ctxtProfileName.Text.Trim)
                .Add("CREMARKS|" & ctxtRemarks.Text.Trim)

            End With
            WaitForm.Instance("", Nothing) = False

            Dim cXml As String = goDBUtils.CreateMasterEntry("IDBIPROFILEMST", arrPara, gcServer, gcUser, gnPort(0), 1)

            ' The reply may hold several sections split by gcSecFromDelimiter; on failure only the
            ' first section, minus its two-character status, is shown.
            Dim lcer As String() = Split(cXml, gcSecFromDelimiter)


            If cXml.Substring(0, 2) <> "01" Then
                Dim loResult2 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(lcer(0).Substring(2), gcMinimallyCap & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            arrPara.Clear()
            LoadGridList()
            If cAction = "Delete" Then
                Dim loResultok As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Deleted Successfully", gcMinimallyCap & Text, MessageBoxButtons.OK)
            End If

            oToolBar.LD_EnableDisableToolBar(brMainMenu, "mnuSave")
            lcCF.LD_ClearControls(Me)
            lcCF.LD_EnableChange(Me, False)
            ' odatas here is the table just reloaded, so the row shown is the lowest remaining
            ' CPROFILEID.
            If odatas.Rows.Count <> 0 Then
                FillAgentMasterEntry(odatas.Rows(0).Item(0).ToString())
                LoadAgentGridList()
                DNFillDisplay.Enabled = True
            Else
                grConNORBENOProfileMaster.DataSource = Nothing
            End If
        End If


    End Sub
    ''' <summary>
    ''' Unlocks the fields for the shown record but keeps the ID locked, so the save sends the same
    ''' CPROFILEID that was loaded. Refresh, Close and the navigator stay disabled until save or
    ''' cancel.
    ''' </summary>
    Private Sub EditRecord() Handles Me.evEdit
        If odatas.Rows.Count > 0 Then
            cAction = "Edit"

            lcCF.LD_EnableChange(Me, True)
            oToolBar.LD_EnableDisableToolBar(brMainMenu, "mnuEdit")

            For Each m In brMainMenu.Items
                If m.Name = "mnuRefresh" Or m.Name = "mnuClose" Then
                    m.Enabled = False
                End If
            Next
            ctxtProfileID.Enabled = False
            DNFillDisplay.Enabled = False

            ctxtProfileName.Focus()

        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No data Found to Delete", gcMinimallyCap & Text, MessageBoxButtons.OK)
        End If


    End Sub
    Private Sub CloseForm() Handles Me.evClose
        ' After a Yes, cCloseFlag is set first so FormClosing lets the close through and the Leave
        ' checks stop. The listed items on frmMenu are re-enabled, the references and grid source
        ' are released, and the form is disposed and closed.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to Close this Form ?", gcMinimallyCap & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            cCloseFlag = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoProfile.Enabled = True
            End With
            lcCF = Nothing
            oToolBar = Nothing
            odatas = Nothing
            grConNORBENOProfileMaster.DataSource = Nothing
            GC.Collect()
            GC.SuppressFinalize(Me)
            Dispose(True)
            Me.Close()

        End If

    End Sub

    Private Sub RefreshRecord() Handles Me.evRefresh
        ' After confirmation, returns to view mode: clears and locks the fields and enables every
        ' toolbar item except Save. It then reloads odatas and shows its first row with the
        ' navigator enabled.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to delete the record ?", gcMinimallyCap & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            cAction = "View"
            lcCF.LD_ClearControls(Me)
            lcCF.LD_EnableChange(Me, False)
            For Each oItem In brMainMenu.Items
                If oItem.Name = "mnuSave" Then
                    oItem.Enabled = False
                Else
                    oItem.Enabled = True
                End If
            Next
            LoadGridList()
            If odatas.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                FillAgentMasterEntry(odatas.Rows(0).Item(0).ToString())
            End If
        End If

    End Sub

    Private Sub SaveRecord() Handles Me.evSave

        Dim cAddedit As String
        ' Asks Yes/No/Cancel, keeps the answer in a string and compares it with the vbYes, vbNo
        ' and vbCancel constants. Yes validates and sends the record with the current cAction, No
        ' keeps editing, and Cancel drops the changes and returns to view mode.
        cAddedit = XtraMessageBox.Show("Do You Want to Save The Changes?", gcMinimallyCap & Text, MessageBoxButtons.YesNoCancel)

        If cAddedit = vbYes Then
            ' CheckSpecialCharacters returning True stops the save, both for the ID here and for
            ' the name below.
            If CheckSpecialCharacters(ctxtProfileID.Text) = True Then
                Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Profile ID.", gcMinimallyCap & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtProfileID.Focus()
                Exit Sub
            Else
                ' The empty check guards Substring(0, 1). A name "9Gold" is rejected because "9"
                ' is numeric, while "Gold9" passes.
                If Not ctxtProfileName.Text.Trim() = Nothing Then
                    If IsNumeric(ctxtProfileName.Text.Trim.Substring(0, 1)) = True Then
                        Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Profile Name Cannot Start With Numeric Value.", gcMinimallyCap & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtProfileName.Focus()
                        Exit Sub
                    End If
                End If

                If CheckSpecialCharacters(ctxtProfileName.Text) = True Then
                    Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Profile Name Already Exist.", gcMinimallyCap & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileName.Focus()
                    Exit Sub
                Else


                    WaitForm.Instance("", Me) = True

                    ' Parameters are passed as NAME|value strings after CommonFrom. ACTION carries
                    ' cAction, so the same call adds or updates depending on the mode set by
                    ' ctevAddRec or EditRecord.
                    Dim arrPara As ArrayList = New ArrayList
                    With arrPara
                        .Add(CommonFrom)
                        .Add("ACTION|" & cAction)
                        .Add("CPROFILEID|" & ctxtProfileID.Text.Trim)
                        .Add("CPROFILENAME|" & ctxtProfileName.Text.Trim)
                        .Add("CREMARKS|" & ctxtRemarks.Text.Trim)
                    End With
                    WaitForm.Instance("", Nothing) = False

                    Dim cXml As String = goDBUtils.CreateMasterEntry("IDBIPROFILEMST", arrPara, gcServer, gcUser, gnPort(0), 1)

                    Dim lcer As String() = Split(cXml, gcSecFromDelimiter)


                    If cXml.Substring(0, 2) <> "01" Then
                        Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(lcer(0).Substring(2), gcMinimallyCap & Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        ' On success the message after the "01" status is shown. The table is then
                        ' reloaded, the saved ID re-read into the fields, the grid rebound and the
                        ' form returned to view mode.
                        DevExpress.XtraEditors.XtraMessageBox.Show(cXml.Substring(2), gcMinimallyCap & Text, MessageBoxButtons.OK)
                        arrPara.Clear()
                        LoadGridList()
                        FillAgentMasterEntry(ctxtProfileID.Text)
                        LoadAgentGridList()
                        oToolBar.LD_EnableDisableToolBar(brMainMenu, "mnuSave")
                        lcCF.LD_EnableChange(Me, False)
                        DNFillDisplay.Enabled = True
                    End If
                End If
            End If

        ElseIf cAddedit = vbNo Then

            lcCF.LD_EnableChange(Me, True)
            ' The ID field is unlocked again only for a new record, and cAction then becomes
            ' "View".
            ctxtProfileID.Enabled = IIf(cAction = "Add", True, False)
            cAction = "View"

        ElseIf cAddedit = vbCancel Then ''cancel

            cAction = "View"
            lcCF.LD_ClearControls(Me)
            lcCF.LD_EnableChange(Me, False)
            For Each m In brMainMenu.Items
                If m.Name = "mnuSave" Then
                    m.Enabled = False
                Else
                    m.Enabled = True
                End If
            Next
            LoadGridList()
            If odatas.Rows.Count > 0 Then
                ' The grid's focused source row picks the record to show again; a negative index,
                ' meaning no data row is focused, falls back to row 0.
                Dim lnfocus = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex()
                If lnfocus >= 0 Then
                    DNFillDisplay.Position = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex()
                    FillAgentMasterEntry(odatas.Rows(lnfocus).Item(0).ToString())
                Else
                    DNFillDisplay.Position = 0
                    FillAgentMasterEntry(odatas.Rows(0).Item(0).ToString())
                End If
                LoadAgentGridList()
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the common search dialog, splits its return string on "!" and loads the first part as
    ''' the profile ID. If the dialog reports position 0, the grid row is looked up by CPROFILEID
    ''' instead of using the position directly.
    ''' </summary>
    Private Sub SearchRecord() Handles Me.evSearch
        Dim frm As New frmCommonSearch

        frm.pcSearchFormCap = "Find NORBENOProfile"
        Dim cSql As String = ""
        cSql += "SELECT CPROFILEID,CPROFILENAME,CREMARKS"
        cSql += " FROM IDBIPROFILEMST WHERE CPROFILEID IS NOT NULL"


        If gnEncrFlag = "1" Then
            gnKeyNo = Rnd()
            cSql = cSql + gcDelimiter + gnKeyNo
            Logger.WriteLog(LogCategory.Remark, "Master Open: " & cSql)
            cSql = CommonCryptoEngine.EncryptSql(cSql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Remark, "Master Open Encrypt: " & cSql)
        End If
        gcRetVal = ""

        With frm
            .pcColWidth = "220|150|0|0"

            .Height = 348
            .SearchSQL = cSql
            .OrderBy = "1"
            .SearchFiledsList = "CPROFILEID[ CPROFILEID |10],CREMARKS[ CREMARKS |20],CPROFILENAME[ CPROFILENAME | 40]"

            .ShowDialog(Me)
        End With
        Dim data() As String
        data = Split(frm.pcSearchRetString, "!")

        FillAgentMasterEntry(data(0))

        If frm.pnNetPosition = 0 Then

            Dim lnFocus = LD_GridFocusRowByRetString_FromKeyField(grVwNORBENOProfileMaster, "CPROFILEID", data(0))
            If lnFocus = Int32.MinValue Then
                ' This means data not found in the grid
                Exit Sub
            Else
                grVwNORBENOProfileMaster.FocusedRowHandle = lnFocus
            End If
        Else
            DNFillDisplay.Position = CInt(frm.pnNetPosition)
            grVwNORBENOProfileMaster.FocusedRowHandle = CInt(frm.pnNetPosition)
        End If

    End Sub

    ''' <summary>
    ''' Computes the target index from the button type name: First gives 0, Last gives the final
    ''' row, and Next or Prev step by one from the current position. Out-of-range results are
    ''' ignored; with 5 rows at position 4, Next gives 5 and nothing changes.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try

            Dim I As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    I = 0
                Case "Last"
                    I = odatas.Rows.Count - 1
                Case "Next"
                    I = I + 1
                Case "Prev"
                    I = I - 1
            End Select

            If I >= 0 And I <= odatas.Rows.Count - 1 Then

                FillAgentMasterEntry(odatas.Rows(I).Item(0).ToString())
                grVwNORBENOProfileMaster.FocusedRowHandle = I
            End If


        Catch ex As Exception
            DisplayException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F1 in any of the three text boxes opens the help file beside the executable, at a topic
    ''' chosen by the box's Name.
    ''' </summary>
    Private Sub ctxtExchCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtRemarks.KeyDown, ctxtProfileName.KeyDown, ctxtProfileID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then

                Select Case sender.Name

                    Case "ctxtProfileID"
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\Ld.chm", HelpNavigator.TopicId, "29502")
                    Case "ctxtProfileName"
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\Ld.chm", HelpNavigator.TopicId, "163101")
                    Case "ctxtRemarks"
                        System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\Ld.chm", HelpNavigator.TopicId, "29527")
                End Select
            End If
        Catch ex As Exception
            DisplayException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtProfileName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtProfileName.Leave
        ' Runs only while adding or editing and before closing starts. An empty name, a leading
        ' digit or a CheckSpecialCharacters hit shows a message and returns focus to the box, so
        ' the user cannot leave it until the name passes.
        If cCloseFlag = False Then

            If cAction = "Add" Or cAction = "Edit" Then
                ' Empty is tested first, which keeps the Substring(0, 1) below from running on an
                ' empty string.
                If ctxtProfileName.Text.Trim = "" Then
                    Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Profile Name.", gcMinimallyCap & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileName.Focus()
                    Exit Sub
                ElseIf IsNumeric(ctxtProfileName.Text.Trim.Substring(0, 1)) = True Then
                    Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Profile Name Cannot Start With Numeric Value.", gcMinimallyCap & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileName.Focus()
                    Exit Sub
                ElseIf CheckSpecialCharacters(ctxtProfileName.Text) = True Then
                    Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Profile Name Already Exist.", gcMinimallyCap & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileName.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub ctxtProfileID_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtProfileID.Leave
        ' Only in Add mode: an empty ID or a CheckSpecialCharacters hit keeps focus here.
        ' Otherwise ProfileIdExist looks the ID up in the table and refocuses the box when it is
        ' already present.
        If cCloseFlag = False Then
            If cAction = "Add" Then
                If ctxtProfileID.Text.ToString().Trim() = "" Then
                    Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Profile ID.", gcMinimallyCap & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileID.Focus()
                    Exit Sub
                ElseIf CheckSpecialCharacters(ctxtProfileID.Text) = True Then
                    Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter Profile ID.", gcMinimallyCap & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtProfileID.Focus()
                    Exit Sub
                Else
                    If ProfileIdExist(ctxtProfileID.Text) = False Then
                        ctxtProfileID.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queries for the given ID. When a row comes back, it shows a message, refocuses the ID box
    ''' and returns False; when none does, it returns True, so True means the ID is free to add.
    ''' </summary>
    Public Function ProfileIdExist(ByVal cProfileID As String) As Boolean
        Dim cXml As String = ""
        Dim cSql As Object
        cSql = ""
        cSql = cSql & "SELECT CPROFILEID FROM IDBIPROFILEMST"
        ' Quotes are doubled as in FillAgentMasterEntry, so the ID stays one literal.
        cSql = cSql & " WHERE CPROFILEID = '" + cProfileID.Trim.Replace("'", "''") + "'"


        If gnEncrFlag = "1" Then
            gnKeyNo = Rnd()
            cSql = cSql & gcDelimiter + gnKeyNo
            Logger.WriteLog(LogCategory.Remark, "Master Open: " & cSql)
            cSql = CommonCryptoEngine.EncryptSql(cSql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Remark, "Master Open Encrypt: " & cSql)
        End If
        Dim lods = goDBUtils.GetDataTable(cSql, gcServer, gcUser, gnPort(0), cXml, gnEncrFlag)

        If lods.Rows.Count > 0 Then
            Dim loResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Profile ID Already Exist.", gcMinimallyCap & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtProfileID.Focus()
            Return False

        Else
            Return True
        End If

    End Function


    Private Sub LoadAgentGridList()
        ' Binds the grid to the same DefaultView as the navigator and makes it read-only, so edits
        ' happen only through the text boxes.
        grConNORBENOProfileMaster.DataSource = odatas.DefaultView

        grVwNORBENOProfileMaster.OptionsBehavior.Editable = False

    End Sub

    Private Sub grConNORBENOProfileMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConNORBENOProfileMaster.Click

        ' GetFocusedDataSourceRowIndex gives the index in the bound view rather than the visual
        ' row handle, so it can be used directly on odatas.Rows; a negative value means no data
        ' row is focused.
        Dim lnfocus = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex()
        If lnfocus >= 0 Then
            DNFillDisplay.Position = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex()
            FillAgentMasterEntry(odatas.Rows(lnfocus).Item(0).ToString())
        End If

    End Sub

    Private Sub grVwNORBENOProfileMaster_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwNORBENOProfileMaster.FocusedRowChanged
        ' Keeps the navigator and the text boxes in step with the grid whenever its focused row
        ' moves, including moves made by the browse, search and navigator code.
        Dim lnfocus = grVwNORBENOProfileMaster.GetFocusedDataSourceRowIndex()
        If lnfocus >= 0 Then
            DNFillDisplay.Position = lnfocus
            FillAgentMasterEntry(odatas.Rows(lnfocus).Item(0).ToString())
        End If
    End Sub

    ''' <summary>
    ''' Handles Print: reads the full table through GetResultSet and passes it to
    ''' FillXtraGridWithoutFormating only when at least one row came back.
    ''' </summary>
    Private Sub fillgriddata() Handles Me.evPrintRec
        Try

            Dim cSql As String = ""
            Dim cXml As String = ""
            cSql = ""
            cSql += "SELECT CPROFILEID,CPROFILENAME,CREMARKS"
            cSql += " FROM IDBIPROFILEMST ORDER BY CPROFILEID"
            If gnEncrFlag = "1" Then
                gnKeyNo = Rnd()
                cSql = cSql + gcDelimiter + gnKeyNo
                Logger.WriteLog(LogCategory.Remark, "Master Open: " & cSql)
                cSql = CommonCryptoEngine.EncryptSql(cSql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Remark, "Master Open Encrypt: " & cSql)
            End If
            Dim lotbPRFund As DataTable = GetResultSet(cSql, gnEncrFlag)
            If lotbPRFund IsNot Nothing Then
                If lotbPRFund.Rows.Count > 0 Then
                    FillXtraGridWithoutFormating(lotbPRFund, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            DisplayException(ex, Me)
        End Try
    End Sub

    Private Sub Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the logo, its panel and the motto label on frmMenu are sent
        ' behind other controls; other window states do nothing.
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
    Private Sub frmAgentMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' P and N step through records with the navigator's Prev and Next buttons, and F1 opens
        ' the form's help topic. This happens only outside Add and Edit, so these keys do not move
        ' records while an entry is being typed.
        If cAction <> "Add" And cAction <> "Edit" Then

            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\Ld.chm", HelpNavigator.TopicId, "163167")
            End If
        End If
    End Sub

    Private Sub pnlHeader_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles GrpAgentMaster.Paint

    End Sub

End Class
