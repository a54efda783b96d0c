' Maintains pledgee preference rows (pledgee BO ID, BO name, preference number and the firm's DP
' ID) in either the CDSL or the NSDL tables, reached over database links and chosen by
' nPledgeindex (2 or 3). Toolbar clicks raise private events that handlers on the same form pick
' up. The mode string mcUact decides whether BO ID validation runs, whether grid clicks load
' records, and what OnSave sends to the stored procedure. Navigator, grid, browse and search paths
' all end in DisplayRecords, which fills the editors and the firm grid. Save and delete both go
' through OnSave, whose success path calls refreshForm to reload the lists and keep the navigator
' position. Option Compare Text makes the string comparisons below, such as the toolbar item
' names, case-insensitive.
Option Compare Text
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraBars

Partial Public Class frmPledgePreference
    Implements IMenuDetails

    ''' <summary>
    ''' These events are raised only by brMainMenu_ItemClick, and each is handled by one method
    ''' below, so each toolbar button maps to exactly one handler.
    ''' </summary>
    Private Event frmSave()
    Private Event frmAdd()
    Private Event frmEdit()
    Private Event frmDelete()
    Private Event frmExit()
    Private Event frmBrowse()
    Private Event frmExcel()
    Private Event frmSearch()
    ''' <summary>
    ''' Builds and toggles the toolbar buttons; frmExit sets it to Nothing just before closing.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds one row per preference with the BO ID in column 0 and the DP ID in column 1. The
    ''' navigator is bound to its default view, and positions index its rows directly.
    ''' </summary>
    Dim moDatatable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' FormClosing cancels every close until frmExit sets this after the user confirms.
    ''' </summary>
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' Set only by a click in the firm grid. The next DisplayRecords call then filters by that firm
    ''' and leaves the firm grid's list in place, and DisplayRecords clears it again.
    ''' </summary>
    Dim mbcalledbyfirm As Boolean = False
    ''' <summary>
    ''' Mode passed to the procedure as icuact: "I" for add, "U" for edit, "D" for delete, empty
    ''' while browsing.
    ''' </summary>
    Dim mcUact As String
    ''' <summary>
    ''' BO ID to show again after a successful save. OnSave leaves it empty after a delete, so
    ''' refreshForm falls back to the navigator position.
    ''' </summary>
    Dim mcboid As String = ""
    ''' <summary>
    ''' Navigator position kept across the reload in refreshForm.
    ''' </summary>
    Dim mnrecpos As Int32 = 0
    Dim mcfirmno As String = ""
    Public Sub New()
        ' Load turns this wait form off once the data is on screen.
        WaitForm.Instance("Loading...", Me) = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Add needs the role for the active depository. The form is then cleared and made editable in
    ''' insert mode, with the navigator locked so no record can be loaded over the new entry.
    ''' </summary>
    Private Sub frmPledgePreference_frmAdd() Handles Me.frmAdd
        Try
            If nPledgeindex = 2 Then
                If Not Checkrole("CdslPledgeeprefAdd", "") Then Exit Sub
            ElseIf nPledgeindex = 3 Then
                If Not Checkrole("NSDLPledgeeprefAdd", "") Then Exit Sub
            End If
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, True)
            mcUact = "I"
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
            ' Refresh and Exit are turned off while entering data, so the form can only leave this
            ' mode through Save.
            For Each lpToolBarButton In brMainMenu.Items
                If lpToolBarButton.name = "Refresh" Or lpToolBarButton.name = "Exit" Then
                    lpToolBarButton.enabled = False
                End If
            Next
            ' A new entry has no firms yet, so the firm list of the last shown record is dropped.
            grConFirmDetail.DataSource = Nothing
            dnFillDisplay.Enabled = False
            ' The BO name is filled from the client master by the F2 search or by BO ID
            ' validation, not typed.
            ctxtBOName.Enabled = False
            ' The firm box takes the new account's firms.
            ccboFirmnumber.Visible = True
            ccboFirmnumber.Focus()
        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub
    Private Sub frmPledgePreference_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Dim lcASCIStr As String = ""
        Try
            Me.Top = 0 : Me.Left = 0
            Dim loToolItems, loMoreItems As New ArrayList

            With loToolItems 'ToolBar Item Defination
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With

            moLDToolBar.LD_ToolBar(Me, brMainMenu, BarMainMenu, loToolItems)
            FillDNFillDisplay()
            Fillfirmnumber(ccboFirmnumber)
            fillgriddetails()
            ' Rows(Position) would throw on an empty table, so a record is shown only when at
            ' least one preference exists.
            If moDatatable.Rows.Count > 0 Then DisplayRecords(moDatatable.Rows(dnFillDisplay.Position)(0).ToString(), moDatatable.Rows(dnFillDisplay.Position)(1).ToString())
            ' The form opens read-only, with every toolbar button enabled except Save until Add or
            ' Edit is chosen.
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lpToolBarButton In brMainMenu.Items
                If lpToolBarButton.name = "Save" Then
                    lpToolBarButton.enabled = False
                Else
                    lpToolBarButton.enabled = True
                End If
            Next
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            WaitForm.Instance("Loading...") = False
        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads one preference by BO ID into the editors and, unless the call came from the firm grid,
    ''' lists in the firm grid every DP ID that holds this BO ID.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcboid As String, ByVal lcfirm As String)
        Try
            Dim lcsql As String = ""
            Dim lcFirmsql As String = ""
            ' The DP ID column is ndpid for CDSL and cdpid for NSDL. This is why the firm filter
            ' below compares CDSL unquoted and NSDL as a quoted string.
            If nPledgeindex = 2 Then
                lcsql = ""
                lcsql += " select trim(tblcompany.ndpid) as cdpid,cpledgeeboid ,cpledgeeboname ,npreference   "
                lcsql += " from tblpledgeepreference@cmcdsllink, tblcompany@cmcdsllink "
            ElseIf nPledgeindex = 3 Then
                lcsql = ""
                lcsql += " select trim(tblcompany.cdpid) as cdpid,cpledgeeboid ,cpledgeeboname ,npreference   "
                lcsql += " from tblpledgeepreference@cmnsdllink, tblcompany@cmnsdllink "
            End If
            lcsql += " where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber "
            ' Doubling single quotes keeps the literal intact: a BO ID such as AB'C becomes
            ' 'AB''C'.
            lcsql += " and tblpledgeepreference.cpledgeeboid='" & Replace(lcboid, "'", "''") & "'"
            ' Without this filter, the editors would show whichever firm's row the database
            ' returns first for a BO ID held by several firms.
            If mbcalledbyfirm Then
                If nPledgeindex = 2 Then
                    lcsql += " and tblcompany.ndpid = " & grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName")
                ElseIf nPledgeindex = 3 Then
                    lcsql += " and tblcompany.cdpid = '" & grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName") & "'"
                End If
            End If

            ' Only the first row fills the editors. When a BO ID has several firms, the others
            ' appear only in the firm grid.
            Dim loPreferenceDatatable As DataTable = GetDataTable(lcsql)
            If Not loPreferenceDatatable Is Nothing Then
                If loPreferenceDatatable.Rows.Count > 0 Then
                    ccboFirmnumber.Text = loPreferenceDatatable.Rows(0)("CDPID").ToString().Trim()
                    ctxtBOID.Text = loPreferenceDatatable.Rows(0)("CPLEDGEEBOID").ToString().Trim()
                    ctxtBOName.Text = loPreferenceDatatable.Rows(0)("CPLEDGEEBONAME").ToString().Trim()
                    ntxtPreference.Text = loPreferenceDatatable.Rows(0)("NPREFERENCE").ToString().Trim()
                End If
            End If
            ' Binding this Nothing clears the firm grid first. A BO ID whose firm query returns no
            ' rows then shows an empty grid rather than the previous record's firms.
            loPreferenceDatatable = Nothing

            If Not mbcalledbyfirm Then
                grConFirmDetail.DataSource = loPreferenceDatatable
                If nPledgeindex = 2 Then
                    lcsql = ""
                    lcsql += " SELECT trim(tblcompany.ndpid)  as ""FirmName"" FROM tblpledgeepreference@cmcdsllink, tblcompany@cmcdsllink"
                    lcsql += " where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber and cpledgeeboid='" & Replace(lcboid, "'", "''") & "'"
                ElseIf nPledgeindex = 3 Then
                    lcsql = ""
                    lcsql += " SELECT trim(tblcompany.cdpid)  as ""FirmName"" FROM tblpledgeepreference@cmnsdllink, tblcompany@cmnsdllink"
                    lcsql += " where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber and cpledgeeboid='" & Replace(lcboid, "'", "''") & "'"
                End If
                loPreferenceDatatable = GetDataTable(lcsql)

                If Not loPreferenceDatatable Is Nothing Then
                    If loPreferenceDatatable.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = loPreferenceDatatable
                        grvwFirmDetail.OptionsBehavior.Editable = False
                        ' Only index 2 or 3 reaches this point with a query, so the FirmName
                        ' column is always retitled.
                        If nPledgeindex <> 1 Then
                            grvwFirmDetail.Columns(0).Caption = "DP ID"
                        End If
                    End If
                End If
            End If
            ' Reset here so only the single call that follows a firm-grid click is filtered.
            mbcalledbyfirm = False
            loPreferenceDatatable = Nothing
        Catch lopexp As Exception
            CatchOperations(lopexp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the main grid with every preference. The aliases "BO ID" and "DP ID" are the column
    ''' names the grid handlers read cell values by. With zero rows, the grid keeps whatever it was
    ''' bound to before.
    ''' </summary>
    Private Sub fillgriddetails()
        Dim lcSql As String = "" : Dim lcdpidsq As String = ""
        If nPledgeindex = 2 Then
            lcSql = ""
            lcSql += " select trim(tblcompany.ndpid) as ""DP ID"",cpledgeeboid ""BO ID"",cpledgeeboname as ""BO Name"",npreference as ""Preference""  "
            lcSql += " from tblpledgeepreference@cmcdsllink, tblcompany@cmcdsllink "
            lcSql += " where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber "
        ElseIf nPledgeindex = 3 Then
            lcSql = ""
            lcSql += " select trim(tblcompany.cdpid) as ""DP ID"",cpledgeeboid ""BO ID"",cpledgeeboname as ""BO Name"",npreference as ""Preference""  "
            lcSql += " from tblpledgeepreference@cmnsdllink, tblcompany@cmnsdllink "
            lcSql += " where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber "
        End If
        Dim loPledgeDatatable As DataTable = GetDataTable(lcSql)
        If Not loPledgeDatatable Is Nothing Then
            If loPledgeDatatable.Rows.Count > 0 Then
                grconPledgeDetails.DataSource = loPledgeDatatable
                grvwPledgeDetails.OptionsBehavior.Editable = False
                SetGridFeatures(grvwPledgeDetails)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replaces moDatatable and rebinds the navigator. The query has no ORDER BY, and grid handlers
    ''' copy a grid row index into the navigator position, so both lists are expected to come back
    ''' in the same row order.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim lcSql As String = ""
            Dim lcdpidsq As String = ""
            If nPledgeindex = 2 Then
                lcdpidsq = " select tblpledgeepreference.cpledgeeboid,tblcompany.ndpid from tblpledgeepreference@cmcdsllink,tblcompany@cmcdsllink where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber"
            ElseIf nPledgeindex = 3 Then
                lcdpidsq = " select tblpledgeepreference.cpledgeeboid,tblcompany.cdpid from tblpledgeepreference@cmnsdllink,tblcompany@cmnsdllink where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber"
            End If
            moDatatable = GetDataTable(lcdpidsq)
            Me.dnFillDisplay.DataSource = moDatatable.DefaultView
        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on the item name. A name that matches none of these branches does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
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
            End If
        Catch lopexp As Exception
            CatchOperations(lopexp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Blocks every close, including the title-bar button and Alt+F4, unless frmExit has set
    ''' mbFormClose.
    ''' </summary>
    Private Sub frmPledgePreference_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If Not mbFormClose Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' On confirmation, releases the helpers, re-enables the menu entries on frmMenu and closes.
    ''' Any index other than 2 re-enables the NSDL pledgee master item.
    ''' </summary>
    Private Sub frmPledgePreference_frmExit() Handles Me.frmExit
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                mbFormClose = True
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    If nPledgeindex = 2 Then
                        .mnucdslpledgeemaster.Enabled = True
                    Else
                        .mnunsdlpledgeemaster.Enabled = True
                    End If
                End With
                ' mbFormClose is already set, so FormClosing lets this close through.
                Me.Close()
            End If
        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Edit needs the role and at least one stored preference. The DP ID combo is locked so the
    ''' record's firm cannot change, while the BO ID and preference stay editable.
    ''' </summary>
    Private Sub frmPledgePreference_frmEdit() Handles Me.frmEdit
        Try
            If nPledgeindex = 2 Then
                If Not Checkrole("CdslPledgeeprefEdit", "") Then Exit Sub
            ElseIf nPledgeindex = 3 Then
                If Not Checkrole("NSDLPledgeeprefEdit", "") Then Exit Sub
            End If
            If moDatatable.Rows.Count > 0 Then
                mcUact = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
                For Each lpToolBarButton In brMainMenu.Items
                    If lpToolBarButton.name = "Refresh" Or lpToolBarButton.name = "Exit" Then
                        lpToolBarButton.enabled = False
                    End If
                Next
                Me.dnFillDisplay.Enabled = False
                Me.ccboFirmnumber.Enabled = False
                Me.ctxtBOName.Enabled = False
                Me.ctxtBOID.Focus()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("No Holiday Details Exist", "ZENSATRO -" + Me.Text, MessageBoxButtons.OK)
            End If
        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Required fields are checked only in insert mode; edits go straight to the confirmation. On
    ''' the three-way answer, Yes saves, No returns to editing with the mode kept, and Cancel
    ''' discards the changes through refreshForm.
    ''' </summary>
    Private Sub frmPledgePreference_frmSave() Handles Me.frmSave
        Try
            Dim lcTag As String
            If mcUact = "I" Then
                ccboFirmnumber.Focus()
                If ccboFirmnumber.Text = String.Empty Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Firm number not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub

                ElseIf Me.ctxtBOID.Text.ToString.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("BO ID Can Not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub

                ElseIf Me.ntxtPreference.Text.ToString.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Preference Can Not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If

            End If

            ' The DialogResult is stored as text and compared with MsgBoxResult values. The
            ' branches still match because both enums share the same values for Yes (6), No (7)
            ' and Cancel (2).
            lcTag = DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNoCancel)
            If lcTag = vbYes Then
                OnSave()
            ElseIf lcTag = vbNo Then
                Exit Sub
            ElseIf lcTag = vbCancel Then
                refreshForm()
            End If
        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub
    Private Sub OnSave()
        Try
            WaitForm.Instance("Saving...", Me) = True
            Dim llArgList As New ArrayList, lcResult As String

            With llArgList
                .Add("Oresult¥O¥C¥")
                .Add("icuact¥I¥C¥" + mcUact)
                .Add("inmenuindex¥I¥N¥" + (CStr(nPledgeindex)))
                .Add("icfirmnumber¥I¥C¥" + ccboFirmnumber.Text.ToString.Trim + ",")
                .Add("icboid¥I¥C¥" + ctxtBOID.Text.ToString.Trim())
                .Add("icboname¥I¥C¥" + ctxtBOName.Text.ToString.Trim())
                .Add("inpreference¥I¥N¥" + ntxtPreference.Text.ToString.Trim())
            End With
            lcResult = LD_ExecProcedure("ZENSATRO.sp_pledgeepreference", llArgList, gcUserId, gcUserPass, gcDataString(0), 1)

            WaitForm.Instance("Loading...") = False

            ' The first two characters are a status code, and "99" marks success. Success shows
            ' the text after the code, for example "99Saved" shows "Saved". Failure shows the text
            ' from the eighth character on and leaves the mode and editors untouched, so the user
            ' can correct them and save again.
            If lcResult.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(7), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                mcboid = ""
                ' After a delete the record is gone, so no BO ID is kept and refreshForm shows the
                ' row at the navigator position instead.
                If mcUact <> "D" Then mcboid = ctxtBOID.Text.ToString.ToString.Trim()
                refreshForm()
            End If

        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns to browse mode by clearing and locking the editors and turning Save off. It then
    ''' reloads both lists while keeping the navigator on the same position.
    ''' </summary>
    Private Sub refreshForm()

        Try
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lpToolBarButton In brMainMenu.Items
                If lpToolBarButton.name = "Save" Then
                    lpToolBarButton.enabled = False
                Else
                    lpToolBarButton.enabled = True
                End If
            Next
            ' The position is read before FillDNFillDisplay rebinds the navigator and is put back
            ' afterwards.
            mnrecpos = dnFillDisplay.Position
            FillDNFillDisplay()
            fillgriddetails()
            dnFillDisplay.Position = mnrecpos
            dnFillDisplay.Enabled = True
            If mcboid = "" Then
                ' Reads the row at the restored position. If the list is empty, for example after
                ' deleting the only entry, nothing is shown.
                If moDatatable.Rows.Count > 0 Then DisplayRecords(moDatatable.Rows(dnFillDisplay.Position)(0).ToString(), moDatatable.Rows(dnFillDisplay.Position)(1).ToString())
            Else
                DisplayRecords(mcboid, "")
            End If
            ' After a refresh the DP ID combo shows the record's DP ID.
            Me.ccboFirmnumber.Visible = True
            grvwFirmDetail.OptionsBehavior.Editable = False
        Catch lopexp As Exception
            CatchOperations(lopexp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens a search over the client master. The returned string is split on ¥, with the BO ID
    ''' first and the client name second.
    ''' </summary>
    Private Sub ctxtBOID_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtBOID.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.F2 Then
                Dim loSearch As New frmCommonSearch, lcsql As String = ""
                Dim lctemp() As String
                lcsql = ""
                If nPledgeindex = 2 Then
                    lcsql += "select tblclmast.cclientboid as cclientboid,tblclmast.cclientname as cclientname from tblclmast@cmcdsllink "
                ElseIf nPledgeindex = 3 Then
                    lcsql += "select tblclmast.cclientboid as cclientboid,tblclmast.cclientname as cclientname from tblclmast@cmnsdllink "
                End If

                pHelpon = ""
                With loSearch
                    If nPledgeindex = 2 Then
                        .pcSearchFormCap = "Find : CDSL BOID"
                    ElseIf nPledgeindex = 3 Then
                        .pcSearchFormCap = "Find : NSDL BOID"
                    End If
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = lcsql
                    ' Each entry pairs a column caption with its database column, joined by §, and
                    ' the entries are separated by ¥.
                    .SearchFiledsList = "BO ID§tblclmast.cclientboid¥Client Name§tblclmast.cclientname "
                    .OrderBy = " order by cclientboid"
                End With
                loSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
                loSearch.ShowDialog(Me)
                If loSearch.pcSearchRetString <> "" Then
                    lctemp = Split(loSearch.pcSearchRetString, "¥")
                    ctxtBOID.Text = lctemp(0).Trim
                    ctxtBOName.Text = lctemp(1).Trim
                    ' The name came from the client master, so it is locked against typing.
                    ctxtBOName.Enabled = False
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while adding, editing or deleting. An empty mode means the user is just browsing,
    ''' and leaving the field then must not trigger a lookup.
    ''' </summary>
    Private Sub ctxtBOID_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtBOID.Validating
        Try
            If mcUact = "" Then
                Exit Sub
            End If
            If Me.ctxtBOID.Text.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter BO ID", "ZENSATRO - " + Me.Text)
                Me.ctxtBOID.Focus() : Exit Sub
            End If
            Dim lcsql As String = ""

            If nPledgeindex = 2 Then
                ' The BO ID must exist in the client master of the active depository; its client
                ' name becomes the BO name.
                lcsql = "select tblclmast.cclientname from tblclmast@cmcdsllink where cclientboid='" & Me.ctxtBOID.Text.Trim.Replace("'", "''") & "'"
            ElseIf nPledgeindex = 3 Then
                lcsql = "select tblclmast.cclientname from tblclmast@cmnsdllink where cclientboid='" & Me.ctxtBOID.Text.Trim.Replace("'", "''") & "'"
            End If

            Dim lc_Validate As New clsValidate
            Dim lcReturn As String
            lcReturn = lc_Validate.GetRecord(lcsql)

            ' An empty return is treated as not found. The BO ID is then cleared and refocused.
            If lcReturn = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid BO ID", Me.Text)
                Me.ctxtBOID.Text = ""
                Me.ctxtBOID.Focus()
                Exit Sub
            Else
                Me.ctxtBOName.Text = lcReturn
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the target row from the button type and loads it. A target outside the table loads
    ''' nothing, for example Next at position 4 of 5 rows gives 5, which fails 5 &lt;= 4.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Dim prevposition As Integer
        Try
            Dim lcButtonTag As String
            prevposition = Me.dnFillDisplay.Position
            lcButtonTag = e.Button.ButtonType.ToString

            If lcButtonTag = "First" Then
                prevposition = 0
            ElseIf lcButtonTag = "Last" Then
                ' With zero rows this gives -1, which the range check below rejects.
                prevposition = moDatatable.Rows.Count - 1
            ElseIf lcButtonTag = "Next" Then
                prevposition = prevposition + 1
            ElseIf lcButtonTag = "Prev" Then
                prevposition = prevposition - 1
            End If
            If prevposition >= 0 And prevposition <= moDatatable.Rows.Count - 1 Then
                DisplayRecords(moDatatable.Rows(prevposition)(0).ToString(), moDatatable.Rows(prevposition)(1).ToString())
            End If
        Catch lopexp As Exception
            CatchOperations(lopexp, Me)
        End Try
    End Sub

    Private Sub grvwPledgeDetails_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grvwPledgeDetails.KeyDown
        Try
            ' Ignored while adding or editing, so moving around the grid cannot overwrite entries
            ' that have not been saved.
            If mcUact <> "I" And mcUact <> "U" Then

                Dim lnPosition As Integer
                lnPosition = grvwPledgeDetails.FocusedRowHandle
                If lnPosition < 0 Then
                    Exit Sub
                End If
                Dim lcstr As String = grvwPledgeDetails.GetRowCellValue(lnPosition, "BO ID").ToString.Trim
                If lcstr <> "" Then
                    ' The grid row index is copied into the navigator position so later Next and
                    ' Prev clicks continue from the chosen row.
                    DisplayRecords(grvwPledgeDetails.GetRowCellValue(lnPosition, "BO ID"), grvwPledgeDetails.GetRowCellValue(lnPosition, "DP ID"))
                    dnFillDisplay.Position = lnPosition
                Else
                    Exit Sub
                End If
            End If
        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the KeyDown handler for mouse clicks: the focused row is loaded, and the navigator
    ''' follows it.
    ''' </summary>
    Private Sub grvwPledgeDetails_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwPledgeDetails.RowCellClick
        Try
            If mcUact <> "I" And mcUact <> "U" Then
                Dim lnPosition As Integer
                lnPosition = grvwPledgeDetails.FocusedRowHandle
                If lnPosition < 0 Then
                    Exit Sub
                End If
                Dim lcstr As String = grvwPledgeDetails.GetRowCellValue(lnPosition, "BO ID").ToString.Trim
                If lcstr <> "" Then
                    DisplayRecords(grvwPledgeDetails.GetRowCellValue(lnPosition, "BO ID"), grvwPledgeDetails.GetRowCellValue(lnPosition, "DP ID"))
                    dnFillDisplay.Position = lnPosition
                Else
                    Exit Sub
                End If
            End If
        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the current BO ID's preference for the clicked firm. mbcalledbyfirm keeps the firm
    ''' list as it is instead of reloading it.
    ''' </summary>
    Private Sub grvwFirmDetail_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            If mcUact = "I" Or mcUact = "U" Then
                Exit Sub
            End If
            mbcalledbyfirm = True
            Dim lcboid As String = ctxtBOID.Text.ToString.Trim

            DisplayRecords(lcboid, grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, "FirmName"))
        Catch lopexp As Exception
            CatchOperations(lopexp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a multi-value browse over all preferences. The returned string is comma-joined in
    ''' pcBrowseInputString order, DP ID then BO ID, so element 1 is the BO ID.
    ''' </summary>
    Private Sub frmPledgePreference_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcBrowserString As String
            Dim lcSql As String
            Dim loBrowse As New FrmCommonBrowse
            If nPledgeindex = 2 Then
                lcSql = ""
                lcSql += " select trim(tblcompany.ndpid) as ""DP ID"",cpledgeeboid ""BO ID"",cpledgeeboname as ""BO Name"",npreference as ""Preference""  "
                lcSql += " from tblpledgeepreference@cmcdsllink, tblcompany@cmcdsllink "
                lcSql += " where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber "
                loBrowse.pcBrowseInputString = "ndpid,cpledgeeboid"
            ElseIf nPledgeindex = 3 Then
                lcSql = ""
                lcSql += " select trim(tblcompany.cdpid) as ""DP ID"",cpledgeeboid ""BO ID"",cpledgeeboname as ""BO Name"",npreference as ""Preference""  "
                lcSql += " from tblpledgeepreference@cmnsdllink, tblcompany@cmnsdllink "
                lcSql += " where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber "
                loBrowse.pcBrowseInputString = "cdpid,cpledgeeboid"
            End If
            With loBrowse
                .pcBrowFormCap = Me.Text
                .Width = 400
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = lcSql
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(200, 200)
                .mbmultivalue = True
                .ShowDialog(Me)
                If .pcBrowRetString = String.Empty Then
                    Exit Sub
                End If
                Dim lcstr() As String
                lcstr = Split(loBrowse.pcBrowRetString, ",")
                If lcstr.Count > 0 Then
                    DisplayRecords(lcstr(1), lcstr(0))
                End If
                ' The browse form supplies the row position, which becomes the navigator position.
                Me.dnFillDisplay.Position = .pnNetPosition
            End With
        Catch lopexp As Exception
            CatchOperations(lopexp, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a search over all preferences. The returned string is ¥-separated with the DP ID
    ''' first, so element 1 is the BO ID passed to DisplayRecords.
    ''' </summary>
    Private Sub frmPledgePreference_frmSearch() Handles Me.frmSearch
        Try
            Dim loSearch As New frmCommonSearch, lcsql As String = ""
            Dim lctemp() As String
            If nPledgeindex = 2 Then
                lcsql = ""
                lcsql += " select tblcompany.ndpid as ""DP ID"",cpledgeeboid ""BO ID"",cpledgeeboname as ""BO Name"",npreference as ""Preference""  "
                lcsql += " from tblpledgeepreference@cmcdsllink, tblcompany@cmcdsllink "
                lcsql += " where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber "
            ElseIf nPledgeindex = 3 Then
                lcsql = ""
                lcsql += " select tblcompany.cdpid as ""DP ID"",cpledgeeboid ""BO ID"",cpledgeeboname as ""BO Name"",npreference as ""Preference""  "
                lcsql += " from tblpledgeepreference@cmnsdllink, tblcompany@cmnsdllink "
                lcsql += " where tblpledgeepreference.nfirmnumber = tblcompany.nfirmnumber "
            End If
            pHelpon = ""
            With loSearch
                .pcSearchFormCap = "Find : Holiday Master"
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = lcsql
                If nPledgeindex = 2 Then
                    .OrderBy = " order by cpledgeeboid"
                    .SearchFiledsList = "DP ID§ndpid¥Pledgee BOID§cpledgeeboid¥Pledgee BO Name§cpledgeeboname"
                ElseIf nPledgeindex = 3 Then
                    .OrderBy = " order by cpledgeeboid"
                    .SearchFiledsList = "DP ID§cdpid¥Pledgee BOID§cpledgeeboid¥Pledgee BO Name§cpledgeeboname"
                End If
            End With
            loSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            loSearch.ShowDialog(Me)
            If loSearch.pcSearchRetString <> "" Then
                lctemp = Split(loSearch.pcSearchRetString, "¥")
                DisplayRecords(lctemp(1).Trim(), lctemp(0).Trim)
                dnFillDisplay.Position = loSearch.pnNetPosition
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the main preference grid to a spreadsheet view.
    ''' </summary>
    Private Sub frmPledgePreference_frmExcel() Handles Me.frmExcel
        Try
            FrmSpreadSheet.ShowDocument(grvwPledgeDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Delete needs the role and a loaded BO ID. After confirmation it reuses OnSave with mode "D",
    ''' sending the current editor values.
    ''' </summary>
    Private Sub frmPledgePreference_frmDelete() Handles Me.frmDelete
        Try
            If nPledgeindex = 2 Then
                If Not Checkrole("CdslPledgeeprefDel", "") Then Exit Sub
            ElseIf nPledgeindex = 3 Then
                If Not Checkrole("NSDLPledgeeprefDel", "") Then Exit Sub
            End If
            If ctxtBOID.Text.Trim() <> "" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    mcUact = "D"
                    OnSave()
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Data does not Exists for Deletion", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch lopExp As Exception
            CatchOperations(lopExp, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the NSDL pledgee master menu item for both indexes.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnunsdlpledgeemaster
        End Get
    End Property

    ' Joined from frmPledgePreference.vb, the other version: the pledgee index that the CDSL (2) and NSDL (3) menu items set.
    Public nPledgeindex As Integer
End Class
