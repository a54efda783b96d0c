' Keeps a master list of custodian records (firm number, exchange, participant code, terminal
' code, custodian code and name) in a linked remote table, and edits them through one
' toolbar-driven form. Toolbar clicks become private events whose handlers move the form between
' browse mode and the edit modes held in mcUact ("I" insert, "U" update, "D" delete, empty for
' browse). moDatatable holds the key rows that drive the navigator dnFillDisplay, a second query
' fills the summary grid, and DisplayRecords loads one record's details into the editors. Saving
' and deleting both go through OnSave, which passes the editor values to a stored procedure;
' refreshForm then reloads both lists and shows the saved record again. Option Compare Text makes
' every = and <> string comparison in this class case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Public Class frmLDCustodianMaster
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Columns 0, 1 and 2 are firm number, exchange and participant code, in the order
    ''' FillDNFillDisplay selects them. Every caller that reads Item(0..2) at a navigator position
    ''' relies on that order.
    ''' </summary>
    Dim moDatatable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' FormClosing cancels every close while this is False, and only frmExit sets it to True.
    ''' </summary>
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' These events are raised only by brMainMenu_ItemClick and handled in this class, so each
    ''' toolbar button ends up in one handler.
    ''' </summary>
    Private Event frmSave()
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmExit()
    Private Event frmBrowse()
    Private Event frmExcel()
    Private Event frmSearch()
    Private Event frmRefresh()

    ''' <summary>
    ''' Set by a click in the firm-detail grid so that the next DisplayRecords keeps that grid as it
    ''' is. DisplayRecords resets it, so it affects one call only.
    ''' </summary>
    Private mbcalledbyfirm As Boolean = False
    ''' <summary>
    ''' Starts as Nothing. VB compares Nothing as equal to "", so checks such as mcUact = "" treat a
    ''' fresh form as browse mode.
    ''' </summary>
    Private mcUact As String
    ''' <summary>
    ''' Non-empty only after a successful insert or update. It tells refreshForm to show the saved
    ''' record instead of the navigator's current row. Only OnSave clears it.
    ''' </summary>
    Private mcexchange As String = ""
    Private mccustodian As String = ""
    ''' <summary>
    ''' Holds the navigator position across the reload in refreshForm.
    ''' </summary>
    Private mnrecpos As Integer = 0
    Private mcfirmno As String = ""

    Public Sub New()
        ' The wait form is shown before the designer controls are built. Load closes it once the
        ' toolbar and lists are ready.
        WaitForm.Instance("Loading...", Me) = True

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Any close request is cancelled unless frmExit has set mbFormClose. SetWorkingSet runs
    ''' whether the close goes ahead or not.
    ''' </summary>
    Private Sub frmLDCustodianMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not mbFormClose Then
                e.Cancel = True
            End If
            Call SetWorkingSet()
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Needs the add role. It clears and unlocks the editors and sets insert mode, and the
    ''' firm-number combo is shown only here (refreshForm hides it again). The firm-detail grid is
    ''' emptied and the navigator is disabled, so navigating cannot overwrite the new entry's
    ''' fields.
    ''' </summary>
    Private Sub frmLDCustodianMaster_frmAdd() Handles Me.frmAdd

        Dim lcRole As String

        Try
            lcRole = "LDCustodianMasterAdd"
            If Not Checkrole(lcRole) Then
                Exit Sub
            End If
            Call moLdcommFunc.LD_ClearControls(Me)
            Call moLdcommFunc.LD_EnableChange(Me, True)
            mcUact = "I"
            Call moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
            ' The toolbar helper's "New" state is then tightened: Refresh and Exit are disabled,
            ' so the only ways out are Save or Escape.
            Dim oItem
            For Each oItem In brMainMenu.Items
                If oItem.name = "Refresh" Or oItem.name = "Exit" Then
                    oItem.enabled = False
                End If
            Next
            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ccboFirmnumber.Visible = True
            ccboFirmnumber.Focus()

        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Needs the edit role and at least one custodian row. Exchange and terminal institution stay
    ''' locked in update mode, so only the other fields can change on the record being shown.
    ''' </summary>
    Private Sub frmLDCustodianMaster_frmEdit() Handles Me.frmEdit

        Dim lcRole As String


        Try
            lcRole = "LDCustodianMasterEdit"
            If Not Checkrole(lcRole) Then
                Exit Sub
            End If

            If moDatatable.Rows.Count > 0 Then
                mcUact = "U"
                Call moLdcommFunc.LD_EnableChange(Me, True)
                Call moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
                Dim oItem
                For Each oItem In brMainMenu.Items
                    If oItem.name = "Refresh" Or oItem.name = "Exit" Then
                        oItem.enabled = False
                    End If
                Next
                dnFillDisplay.Enabled = False
                leexchange.Enabled = False
                ctxtterminstitution.Enabled = False
            Else
                ' No update mode is entered when the table is empty, so mcUact keeps its previous
                ' value.
                XtraMessageBox.Show("No Custodian Details Exist", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try


    End Sub
    ''' <summary>
    ''' Setup order matters. The toolbar is built first, then FillDNFillDisplay replaces
    ''' moDatatable, and only then is the first row read at the navigator position. KeyPreview lets
    ''' the form's KeyDown see keys before the focused control does.
    ''' </summary>
    Private Sub frmLDCustodianMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Top = 0
        Me.Left = 0
        Me.KeyPreview = True

        Dim arrTool As New ArrayList
        Try
            With arrTool
                ' The entries are "caption$number" strings read by LD_ToolBar. The & marks the
                ' mnemonic letter in each caption.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Refresh$8")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            ' Closes the wait form that the constructor opened.
            WaitForm.Instance("Loading...", Nothing) = False


            Call moLDToolBar.LD_ToolBar(Me, Me.brMainMenu, BarMainMenu, arrTool)
            Call FillDNFillDisplay()
            Call Fillfirmnumber(ccboFirmnumber)
            Call fillgriddetails()

            If moDatatable.Rows.Count > 0 Then
                Call DisplayRecords(moDatatable.Rows(dnFillDisplay.Position).Item(0).ToString, moDatatable.Rows(dnFillDisplay.Position).Item(1).ToString, moDatatable.Rows(dnFillDisplay.Position).Item(2).ToString)
            End If
            ' The form opens in browse mode: editors are locked and every toolbar item except Save
            ' is enabled.
            Call moLdcommFunc.LD_EnableChange(Me, False)
            Dim oItem
            For Each oItem In brMainMenu.Items
                If oItem.name = "Save" Then
                    oItem.enabled = False
                Else
                    oItem.enabled = True
                End If
            Next
            ' Together with the cancel in FormClosing, this leaves the Exit prompt as the path
            ' that sets mbFormClose.
            Call moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Replaces moDatatable with a new table of key columns and binds the navigator to its
    ''' DefaultView. There is no ORDER BY, so row order is whatever the database returns.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Dim lcQry As String
        Try

            lcQry = ""
            lcQry = lcQry & " Select tblcustodian.cfirmnumber,tblcustodian.cexchcode,tblcustodian.ccustodian  "
            lcQry = lcQry & " From tblcustodian@cmldlink "


            moDatatable = GetDataTable(lcQry)
            dnFillDisplay.DataSource = moDatatable.DefaultView
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The column aliases are the names that the grid handlers read back ("Firm Number",
    ''' "Exchange", "Participant code"). The grid is unbound first and stays empty when the query
    ''' returns no rows.
    ''' </summary>
    Private Sub fillgriddetails()

        Dim lcQry As String
        Dim dt As DataTable


        Try
            lcQry = ""
            lcQry = ""

            lcQry = lcQry & " select tblcustodian.cfirmnumber as ""Firm Number"",tblcustodian.cexchcode as ""Exchange"","
            lcQry = lcQry & " tblcustodian.ccustodian as ""Participant code"",tblcustodian.cterminalcode as ""Terminal Code"","
            lcQry = lcQry & " tblcustodian.ccustodiancode as ""Custodian Code"",tblcustodian.ccustodianname as ""Institution"" from tblcustodian@cmldlink "


            dt = GetDataTable(lcQry)

            grConCustodian.DataSource = Nothing

            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    grConCustodian.DataSource = dt

                    grvwCustodian.OptionsBehavior.Editable = False

                    Call SetGridFeatures(grvwCustodian)
                    Call ShowGridSummary(grvwCustodian)
                End If
            End If

        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Loads one custodian into the editors. tblcustodian is joined to ldfibs on terminal code and
    ''' firm number to get fibsacct, which is shown as the terminal institution. If no joined row
    ''' matches, the editors keep the values they already had.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcfirm As String, ByVal lcexchange As String, ByVal lccustodian As String)

        Dim lcQry As String
        Dim dt As DataTable

        Try
            lcQry = ""
            lcQry = ""
            lcQry = lcQry & " select tblcustodian.cfirmnumber,tblcustodian.CEXCHCODE,"
            lcQry = lcQry & " tblcustodian.ccustodian,tblcustodian.cterminalcode,ldfibs.fibsacct,"
            lcQry = lcQry & " tblcustodian.ccustodiancode,tblcustodian.ccustodianname from tblcustodian@cmldlink,ldfibs@cmldlink "
            ' Single quotes are doubled so that a value such as O'Neil stays inside its SQL
            ' literal.
            lcQry = lcQry & " where tblcustodian.cexchcode='" & Replace(lcexchange, "'", "''") & "'"
            lcQry = lcQry & " and  tblcustodian.ccustodian='" & Replace(lccustodian, "'", "''") & "'"
            lcQry = lcQry & " and tblcustodian.cterminalcode =ldfibs.ctermcode"
            lcQry = lcQry & " and tblcustodian.cfirmnumber =ldfibs.firmnumber"

            ' An empty firm matches every firm. Because of the ORDER BY, row 0 is then the lowest
            ' firm number; for example, firms 002 and 001 under the same exchange and participant
            ' would show 001.
            If lcfirm <> "" Then
                lcQry = lcQry & " and tblcustodian.cfirmnumber = '" & Replace(lcfirm, "'", "''") & "' "
            End If
            lcQry = lcQry & " order by tblcustodian.cfirmnumber "

            dt = GetDataTable(lcQry)

            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    ccboFirmnumber.Text = dt.Rows(0)("CFIRMNUMBER").ToString.Trim
                    leexchange.EditValue = dt.Rows(0)("CEXCHCODE").ToString.Trim
                    leexchange.Text = dt.Rows(0)("CEXCHCODE").ToString.Trim
                    ctxtparticipantcode.Text = dt.Rows(0)("CCUSTODIAN").ToString.Trim
                    ctxtterminalcode.Text = dt.Rows(0)("CTERMINALCODE").ToString.Trim
                    ctxtterminstitution.Text = dt.Rows(0)("FIBSACCT").ToString.Trim
                    ctxtcustodiancode.Text = dt.Rows(0)("CCUSTODIANCODE").ToString.Trim
                    ctxtcustinstitution.Text = dt.Rows(0)("CCUSTODIANNAME").ToString.Trim

                End If
            End If

            dt = Nothing

            ' Unless the call came from a click in the firm-detail grid, that grid is rebuilt. It
            ' lists every firm that holds the same exchange and participant code, and stays empty
            ' if none are found.
            If Not mbcalledbyfirm Then
                grConFirmDetail.DataSource = dt
                lcQry = ""
                lcQry = lcQry & " SELECT CFIRMNUMBER  as ""FirmName"""
                lcQry = lcQry & " from tblcustodian@cmldlink where tblcustodian.cexchcode='" & Replace(lcexchange, "'", "''") & "'"
                lcQry = lcQry & " and  tblcustodian.ccustodian='" & Replace(lccustodian, "'", "''") & "'"
                dt = GetDataTable(lcQry)
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = dt
                        grvwFirmDetail.OptionsBehavior.Editable = False

                    End If
                End If
            End If

            ' Cleared after every call, so the next navigation rebuilds the firm list again.
            mbcalledbyfirm = False
            dt = Nothing


        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Only a Yes answer acts. It sets the close flag, drops the helper objects, re-enables the
    ''' main menu items on frmMenu, and then calls Close, which FormClosing now lets through.
    ''' </summary>
    Private Sub frmLDCustodianMaster_frmExit() Handles Me.frmExit
        Try

            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbFormClose = True
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLDcustodianmast.Enabled = True
                End With

                Call Me.Close()
            End If
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Toolbar item names are matched case-insensitively (Option Compare Text). Names not listed
    ''' here are ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try


            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmSearch()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            End If

        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' DataSource is set to Nothing first, so the check below always passes and the exchange list
    ''' is queried again each time the control's handle is created. The lookup column is added only
    ''' when none exists, which avoids duplicates.
    ''' </summary>
    Private Sub leexchange_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leexchange.HandleCreated
        Dim lcquery As String = ""

        leexchange.Properties.DataSource = Nothing

        Try
            With leexchange
                If .Properties.DataSource Is Nothing Then
                    lcquery = ""
                    lcquery = lcquery & " SELECT DISTINCT TRIM(CODE) AS CEXCHCODE FROM EXCHANGE@CMLDLINK ORDER BY CEXCHCODE "
                    .Properties.DataSource = GetDataTable(lcquery).DefaultView

                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CEXCHCODE", 30, "Exchange"))
                    End If
                    .Properties.DisplayMember = "CEXCHCODE"
                    .Properties.ValueMember = "CEXCHCODE"
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The blank-field checks run only in insert mode; an update goes straight to the confirmation.
    ''' At the prompt, Yes saves, No keeps the form in its edit mode, and Cancel discards the edits
    ''' through refreshForm.
    ''' </summary>
    Private Sub frmLDCustodianMaster_frmSave() Handles Me.frmSave
        Dim lcResult As String
        Try

            If mcUact = "I" Then
                If ccboFirmnumber.Text = String.Empty Then
                    XtraMessageBox.Show("Firm number Cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
                If leexchange.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Exchange Cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    leexchange.Focus()
                    Exit Sub
                End If
                If ctxtparticipantcode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Participant Code Cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtparticipantcode.Focus()
                    Exit Sub
                End If
                If ctxtterminalcode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Terminal Code Cannot be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtterminalcode.Focus()
                    Exit Sub
                End If

            End If
            lcResult = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcResult = vbYes Then
                Call OnSave()
            ElseIf lcResult = vbNo Then
                Exit Sub
            ElseIf lcResult = vbCancel Then
                Call refreshForm()
            End If
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Each ArrayList entry packs a procedure parameter name and its fields, separated by ¥, with
    ''' the value last. LD_ExecProcedure interprets this format. icuact passes the current mode, so
    ''' one procedure call serves insert, update and delete.
    ''' </summary>
    Private Sub OnSave()
        Dim arrformpara As ArrayList
        Dim lcResult As String
        Try

            arrformpara = New ArrayList
            With arrformpara
                .Add("Oresult¥O¥C¥")
                .Add("icfirmnumber¥I¥C¥" & ccboFirmnumber.Text.ToString.Trim)
                .Add("icexchcode¥I¥C¥" & leexchange.Text.ToString.Trim)
                .Add("iccustodian¥I¥C¥" & ctxtparticipantcode.Text.ToString.Trim)
                .Add("icterminalcode¥I¥C¥" & ctxtterminalcode.Text.ToString.Trim)
                .Add("iccustodiancode¥I¥C¥" & ctxtcustodiancode.Text.ToString.Trim)
                .Add("iccustodianname¥I¥C¥" & ctxtcustinstitution.Text.ToString.Trim)
                .Add("icuact¥I¥C¥" & mcUact)
            End With
            lcResult = LD_ExecProcedure("ZENSATRO.sp_ldcustodian", arrformpara, gcUserId, gcUserPass, gcDataString(0), 1)
            ' A result starting with "99" means success, and its message is taken from character 2
            ' (for example "99Saved" shows "Saved"). Any other result shows its text from
            ' character 7 and returns without refreshing, so the form stays in its current mode.
            If lcResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcResult.Substring(7), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' After a delete, mcexchange stays empty, so refreshForm falls back to the row at
                ' the saved navigator position.
                mcexchange = ""
                If mcUact <> "D" Then
                    ' The firm combo can hold a comma-separated list. Only the first firm is kept
                    ' for redisplay; for example, "001,002" gives "001".
                    mcfirmno = ccboFirmnumber.Text.Split(","c)(0).Trim
                    mcexchange = leexchange.Text.ToString.Trim
                    mccustodian = ctxtparticipantcode.Text.ToString.Trim
                End If
                Call refreshForm()
            End If

        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to browse mode. It clears the mode, clears and locks the editors, restores
    ''' the browse toolbar, reloads both lists and redisplays a record. Refresh, Cancel, Escape and
    ''' a successful save all end up here.
    ''' </summary>
    Private Sub refreshForm()

        Try


            mcUact = ""
            Call moLdcommFunc.LD_ClearControls(Me)
            Call moLdcommFunc.LD_EnableChange(Me, False)

            Dim oItem
            For Each oItem In brMainMenu.Items
                If oItem.name = "Save" Then
                    oItem.enabled = False
                Else
                    oItem.enabled = True
                End If
            Next

            ' The position is captured before the lists are reloaded, so the same index can be
            ' restored after rebinding.
            mnrecpos = dnFillDisplay.Position
            Call FillDNFillDisplay()
            Call fillgriddetails()

            dnFillDisplay.Position = mnrecpos
            dnFillDisplay.Enabled = True
            ' mcexchange is cleared only by OnSave, so any later refresh also redisplays the last
            ' saved record rather than the navigator row.
            If mcexchange = "" Then
                If moDatatable.Rows.Count > 0 Then
                    Call DisplayRecords(moDatatable.Rows(dnFillDisplay.Position).Item(0).ToString, moDatatable.Rows(dnFillDisplay.Position).Item(1).ToString, moDatatable.Rows(dnFillDisplay.Position).Item(2).ToString)
                End If
            Else
                Call DisplayRecords(mcfirmno, mcexchange, mccustodian)
            End If
            ' The firm-number combo is visible only during insert.
            ccboFirmnumber.Visible = False
            grvwFirmDetail.OptionsBehavior.Editable = False

        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The target row is computed from the current Position plus the button's step. Any button type
    ''' other than First, Last, Next or Prev leaves the index unchanged and redisplays the current
    ''' row. An index out of range is ignored; for example, Prev at position 0 gives -1 and nothing
    ''' is displayed.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim lnposition As Integer
        Dim mode As String
        Try

            lnposition = dnFillDisplay.Position
            mode = e.Button.ButtonType.ToString
            If mode = "First" Then
                lnposition = 0
            ElseIf mode = "Last" Then
                lnposition = moDatatable.Rows.Count - 1
            ElseIf mode = "Next" Then
                lnposition = lnposition + 1
            ElseIf mode = "Prev" Then
                lnposition = lnposition - 1
            End If
            mbcalledbyfirm = False

            If lnposition >= 0 And lnposition <= moDatatable.Rows.Count - 1 Then
                Call DisplayRecords(moDatatable.Rows(lnposition).Item(0).ToString, moDatatable.Rows(lnposition).Item(1).ToString, moDatatable.Rows(lnposition).Item(2).ToString)
            End If
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' In insert or update mode, Escape offers to discard the edits. In any other mode, P and N act
    ''' as the navigator's Prev and Next buttons.
    ''' </summary>
    Private Sub frmLDCustodianMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If mcUact = "I" Or mcUact = "U" Then
                    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        Call refreshForm()

                    End If
                End If
            End If
            If mcUact <> "I" And mcUact <> "U" Then
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' F2 opens the client lookup only when a mode is set (Nothing counts as ""). The global
    ''' pHelpon selects the lookup kind and the current firm is passed in. From the ¥-separated
    ''' result, field 2 fills the terminal code and field 0 the terminal institution.
    ''' </summary>
    Private Sub ctxtterminalcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtterminalcode.KeyDown
        Dim frmscripcli As frmCommonSearch
        Dim lcarray() As String
        Try
            If mcUact = "" Then
                Exit Try
            End If
            If e.KeyCode = Keys.F2 Then
                pHelpon = "LDSCRIPCLIENT"
                frmscripcli = New frmCommonSearch
                frmscripcli.Text = Me.Text
                frmscripcli.pcScripFirm = ccboFirmnumber.Text
                frmscripcli.ShowDialog(Me)
                If frmscripcli.pcSearchRetString <> "" Then
                    lcarray = Split(frmscripcli.pcSearchRetString, "¥")
                    ctxtterminalcode.Text = lcarray(2).ToString
                    ctxtterminstitution.Text = lcarray(0).ToString
                End If
                frmscripcli.Dispose()
            End If

        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The browse dialog returns the chosen row's firm, exchange and participant as a
    ''' comma-separated string, following pcBrowseInputString. An empty result means nothing was
    ''' chosen. pnNetPosition then moves the navigator to the chosen row.
    ''' </summary>
    Private Sub frmLDCustodianMaster_frmBrowse() Handles Me.frmBrowse
        Dim lcQuery As String
        Dim frmBrow As New FrmCommonBrowse
        Dim lcArray() As String
        Try
            lcQuery = ""
            lcQuery = lcQuery & " select tblcustodian.cfirmnumber as ""Firm Number"",tblcustodian.cexchcode as ""Exchange"","
            lcQuery = lcQuery & " tblcustodian.ccustodian as ""Participant code"",tblcustodian.cterminalcode as ""Terminal Code"","
            lcQuery = lcQuery & " tblcustodian.ccustodiancode as ""Custodian Code"",tblcustodian.ccustodianname as ""Institution"" from tblcustodian@cmldlink "


            frmBrow.pcBrowseInputString = "cfirmnumber,cexchcode,ccustodian"

            With frmBrow
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = lcQuery
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)
                .mbmultivalue = True
                .ShowDialog(Me)
                If .pcBrowRetString = String.Empty Then Exit Sub
                lcArray = Split(frmBrow.pcBrowRetString, ",")
                If lcArray.Count > 0 Then
                    Call DisplayRecords(lcArray(0), lcArray(1), lcArray(2))
                End If
                dnFillDisplay.Position = .pnNetPosition
            End With
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' pHelpon is cleared here, while the terminal-code F2 lookup sets it. SearchFiledsList holds
    ''' ¥-separated entries, each a caption and a column joined by §. The ¥-separated result is
    ''' trimmed and read as firm, exchange and participant.
    ''' </summary>
    Private Sub frmLDCustodianMaster_frmSearch() Handles Me.frmSearch
        Dim lcQuery As String
        Dim frmSrch As frmCommonSearch
        Dim lcArray() As String
        Try
            frmSrch = New frmCommonSearch
            lcQuery = ""
            lcQuery = ""
            lcQuery = lcQuery & " select tblcustodian.cfirmnumber as ""Firm Number"",tblcustodian.cexchcode as ""Exchange"",tblcustodian.ccustodian as ""Participant code"""
            lcQuery = lcQuery & " from tblcustodian@cmldlink"

            pHelpon = ""
            With frmSrch
                .pcSearchFormCap = "Find : " & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = lcQuery
                .OrderBy = " order by tblcustodian.cfirmnumber,tblcustodian.cexchcode "
                .SearchFiledsList = "Firm No§tblcustodian.cfirmnumber¥Exchange§tblcustodian.cexchcode"
            End With
            frmSrch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            frmSrch.ShowDialog(Me)
            If frmSrch.pcSearchRetString <> "" Then
                lcArray = Split(frmSrch.pcSearchRetString, "¥")
                Call DisplayRecords(lcArray(0).Trim, lcArray(1).Trim, lcArray(2).Trim)
                dnFillDisplay.Position = frmSrch.pnNetPosition
            End If

        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works only in browse mode. It displays the clicked firm with the exchange and participant
    ''' now on screen, and sets mbcalledbyfirm so the firm list and its selection stay in place.
    ''' </summary>
    Private Sub grvwFirmDetail_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            If mcUact = "I" Or mcUact = "U" Then
                Exit Sub
            End If
            mbcalledbyfirm = True
            Call DisplayRecords(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName"), leexchange.Text, ctxtparticipantcode.Text)
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Needs the delete role. A non-empty exchange is taken as the sign that a record is displayed.
    ''' If the procedure fails, mcUact stays "D" until the next refresh, add or edit.
    ''' </summary>
    Private Sub frmLDCustodianMaster_frmDelete() Handles Me.frmDelete
        Dim lcRole As String


        Try
            lcRole = "LDCustodianMasterDel"
            If Not Checkrole(lcRole) Then
                Exit Sub
            End If
            If leexchange.Text.Trim <> "" Then
                If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    mcUact = "D"
                    Call OnSave()
                End If
            Else
                XtraMessageBox.Show("Data does not Exist for Deletion", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same logic as the click handler below. Negative row handles are skipped, as are rows whose
    ''' exchange is empty (DBNull gives ""). The grid row handle is used directly as the navigator
    ''' position.
    ''' </summary>
    Private Sub grvwCustodian_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwCustodian.KeyDown
        Dim lnRowhandle As Integer

        Try

            If mcUact <> "I" And mcUact <> "U" Then
                lnRowhandle = grvwCustodian.FocusedRowHandle
                If lnRowhandle < 0 Then Exit Try
                If grvwCustodian.GetRowCellValue(lnRowhandle, "Exchange").ToString.Trim <> "" Then
                    Call DisplayRecords(grvwCustodian.GetRowCellValue(lnRowhandle, "Firm Number"), grvwCustodian.GetRowCellValue(lnRowhandle, "Exchange"), grvwCustodian.GetRowCellValue(lnRowhandle, "Participant code"))
                    dnFillDisplay.Position = lnRowhandle
                Else
                    Exit Try
                End If

            End If
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' A grid row handle and a navigator position are treated as the same index here. They line up
    ''' only while the grid and moDatatable list rows in the same order.
    ''' </summary>
    Private Sub grvwCustodian_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwCustodian.RowCellClick
        Dim lnRowhandle As Integer

        Try

            If mcUact <> "I" And mcUact <> "U" Then
                lnRowhandle = grvwCustodian.FocusedRowHandle
                If lnRowhandle < 0 Then Exit Try
                If grvwCustodian.GetRowCellValue(lnRowhandle, "Exchange").ToString.Trim <> "" Then
                    Call DisplayRecords(grvwCustodian.GetRowCellValue(lnRowhandle, "Firm Number"), grvwCustodian.GetRowCellValue(lnRowhandle, "Exchange"), grvwCustodian.GetRowCellValue(lnRowhandle, "Participant code"))
                    dnFillDisplay.Position = lnRowhandle
                Else
                    Exit Try
                End If

            End If
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the custodian summary grid to FrmSpreadSheet.
    ''' </summary>
    Private Sub frmLDCustodianMaster_frmExcel() Handles Me.frmExcel
        Try
            Call FrmSpreadSheet.ShowDocument(grvwCustodian, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' This check runs whenever the box loses focus while a record is being added.
    ''' </summary>
    Private Sub ctxtparticipantcode_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtparticipantcode.Validating
        ' The firm text may be a comma-separated list. Quotes are doubled first, then each comma
        ' becomes "','". For example, 001,002 becomes IN ('001','002'). A non-empty GetRecord
        ' result means the participant code already exists, and e.Cancel keeps focus in the box.
        Dim lcQry As String
        Dim lcRtnValue As String

        Try

            If mcUact <> "I" Then Exit Try
            lcQry = ""
            lcRtnValue = ""
            Dim loValidate As New clsValidate

            lcQry = ""
            lcQry = lcQry & " Select tblcustodian.ccustodian "
            lcQry = lcQry & " From tblcustodian@cmldlink"
            lcQry = lcQry & " where tblcustodian.cfirmnumber In ('" & ccboFirmnumber.Text.Replace("'", "''").Replace(",", "','") & "')"
            lcQry = lcQry & " and tblcustodian.cexchcode ='" & leexchange.Text.ToString.Trim.Replace("'", "''") & "'"
            lcQry = lcQry & " and tblcustodian.ccustodian ='" & ctxtparticipantcode.Text.ToString.Trim().Replace("'", "''") & "'"

            lcRtnValue = loValidate.GetRecord(lcQry)
            If lcRtnValue <> "" Then
                XtraMessageBox.Show("Participant Code already Exist for this Firm and Exchange ", Me.Text)
                e.Cancel = True
                ctxtparticipantcode.Focus()
                Exit Sub
            End If
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try


    End Sub
    ''' <summary>
    ''' Same reset as after a save or Cancel.
    ''' </summary>
    Private Sub frmLDCustodianMaster_frmRefresh() Handles Me.frmRefresh
        Try
            Call refreshForm()
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When this form is maximized, the logo controls on frmMenu are pushed behind other controls.
    ''' The normal and minimized states change nothing.
    ''' </summary>
    Private Sub frmLDCustodianMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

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
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Shared by the five text editors. In insert or update mode, the proposed value is checked
    ''' against the rule held in the editor's Properties.Tag (sender is late-bound), and a rejected
    ''' value is replaced by the old one.
    ''' </summary>
    Private Sub ctxtcustinstitution_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles ctxtcustinstitution.EditValueChanging, ctxtcustodiancode.EditValueChanging, ctxtparticipantcode.EditValueChanging, ctxtterminstitution.EditValueChanging, ctxtterminalcode.EditValueChanging
        Try

            If mcUact = "I" Or mcUact = "U" Then
                Dim clsvalid As New clsValidate.CustomValidationRule
                Dim llResult As Boolean = clsvalid.Validate(sender, e.NewValue, sender.Properties.Tag, " Validation", False)
                If Not llResult Then
                    e.NewValue = e.OldValue
                    Exit Sub
                End If
            End If
        Catch ex As System.Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the grid's focused row in step with the navigator. A negative position, as when the
    ''' list is empty, is ignored.
    ''' </summary>
    Private Sub dnFillDisplay_PositionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dnFillDisplay.PositionChanged
        Try
            If dnFillDisplay.Position >= 0 Then
                grvwCustodian.FocusedRowHandle = dnFillDisplay.Position
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
End Class
