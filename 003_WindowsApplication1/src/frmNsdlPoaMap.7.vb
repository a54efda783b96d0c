' Maintains the POA assignments of one client at a time: a data navigator steps through the client
' list in moDataTable, DisplayRecords fills the client text boxes and FillGrid loads that client's
' assignments into grVwAuthSign from moViewGrid. The mode code mCucat links the handlers: "U"
' makes the grid editable through the repository editors, "R" and "D" leave it read-only, and an
' unset code blocks the edit-only key and column handlers. Save writes the grid rows to a CSV file
' with GenerateFile, transfers it with Ftptransfer, then runs ZENSATRO.SP_NSDLPOAMAP with the
' mode, client number, DP id and file name. Delete does the same without the transfer. Option
' Compare Text makes every string comparison in this file ignore case, including the toolbar-name
' and mode checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.IO
Imports CCMUpdate.ClsDataCall
Imports System.Text
Imports DevExpress.XtraGrid
Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

''' <summary>
''' Toolbar clicks arrive in BarManager_ItemClick and are turned into the private events below, and
''' each action runs in its own handler. The fields in the Initialization region carry the current
''' client and mode from one handler to the next.
''' </summary>
Public Class frmNsdlPoaMap
#Region "Initialization"
    ''' <summary>
    ''' Builds the toolbar items on brMainMenu in Load and switches their enabled state when the
    ''' form enters or leaves edit mode.
    ''' </summary>
    Dim moLDToolBar As New LDToolBar
    ''' <summary>
    ''' Holds the navigable client list from FillDNFillDisplay. Column 0 of each row is
    ''' nCommonclientnumber, which navigation, Refresh, Save and Delete pass to DisplayRecords and
    ''' FillGrid.
    ''' </summary>
    Dim moDataTable As New DataTable
    ''' <summary>
    ''' Holds the grid rows of the current client. It is replaced by FillGrid or setBlankGrid, and
    ''' frmEdit checks its row count.
    ''' </summary>
    Dim moViewGrid As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Mode code: "U" while editing, "R" after refresh or save, "D" after a delete. It starts as
    ''' Nothing, which VB treats as equal to "", so the F2 search and the column-change logic do
    ''' nothing until a mode has been set.
    ''' </summary>
    Dim mCucat As String
    ''' <summary>
    ''' Only frmExit sets this flag. Until then FormClosing cancels every close request.
    ''' </summary>
    Dim mbFormClose As Boolean
    ''' <summary>
    ''' Receives the POA name (at most 25 characters) looked up by ValidateEntry. The column-change
    ''' handler then copies it into CPOANAME.
    ''' </summary>
    Dim mcNSDLPOAName As String
    ''' <summary>
    ''' DP id of the displayed client, set by DisplayRecords and sent to the stored procedure on
    ''' Save and Delete.
    ''' </summary>
    Dim mcDPID As String
    Dim mcclientcode As String = ""
    ''' <summary>
    ''' Bare CSV file name (nsdlpoaHHmmss.csv) produced by GenerateFile. Save and Delete pass it to
    ''' the stored procedure, and Save also passes it to Ftptransfer.
    ''' </summary>
    Dim lfileNSDLPOA1 As String
    ''' <summary>
    ''' Full local path of the same file, built from gcLocalOutPutFolder. Only the StreamWriter uses
    ''' it.
    ''' </summary>
    Dim lfileNSDLPOA As String
    ''' <summary>
    ''' Grid column editors. FillGrid and setBlankGrid attach the same instances by column index 0
    ''' to 6, and SetRepoGridLookupEdit fills their item lists and data sources.
    ''' </summary>
    Dim repoDateEdit As New RepositoryItemDateEdit
    Dim repolensdlholder As New RepositoryItemComboBox
    Dim repolensdladddel As New RepositoryItemComboBox
    ''' <summary>
    ''' Its data source is the POA id list for one POA type. SetRepoGridLookupEdit reloads it
    ''' whenever the user leaves the CPOATYPE column.
    ''' </summary>
    Dim repolensdlpoaid As New RepositoryItemGridLookUpEdit
    Dim repolensdlpoaname As New RepositoryItemTextEdit
    Dim repolensdlpoatype As New RepositoryItemComboBox

#End Region
#Region "Events"

    ''' <summary>
    ''' These private events are raised only inside this class: the toolbar handler raises them by
    ''' item name, and the Escape key raises frmRefresh. Each one is handled by a frmNsdlPoaMap_*
    ''' method through Handles Me.
    ''' </summary>
    Private Event frmAdd()

    Private Event frmEdit()

    Private Event frmDelete()

    Private Event frmRefresh()

    Private Event frmSave()

    Private Event frmBrowse()

    Private Event frmFind()

    Private Event frmPrint()

    Private Event frmExcel()

    Private Event frmExit()

#End Region
#Region "Form Events"
    ''' <summary>
    ''' The wait form is shown before the controls are built. Load hides it again at the end of a
    ''' successful load.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...") = True
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The window close button is disabled in Load, and this handler also cancels any other close
    ''' request. The form can therefore only be closed through the Exit toolbar action.
    ''' </summary>
    Private Sub frmNsdlPoaMap_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbFormClose = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Escape sets the mode to "R" before the refresh prompt appears. If the user answers No in
    ''' that prompt, the mode stays "R".
    ''' </summary>
    Private Sub frmNsdlPoaMap_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) Then
            mCucat = "R"
            RaiseEvent frmRefresh()
        End If

    End Sub
    ''' <summary>
    ''' Load order matters: the client list is loaded first, the grid editors are configured next,
    ''' and the first client and its grid are shown after that. The form then ends read-only, with
    ''' Save disabled.
    ''' </summary>
    Private Sub frmNsdlPoaMap_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)

        Me.Top = 0
        Me.Left = 0
        Try

            'for Toolbars
            Dim larrToolStr As ArrayList
            larrToolStr = New ArrayList()
            With larrToolStr
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("Ex&cel$4")
                .Add("&Find$5")
                .Add("&Browse$6")
                .Add("E&xit$7")
            End With
            ' LD_ToolBar turns these caption strings into items on brMainMenu.
            ' BarManager_ItemClick and the enable loops then find the items by the names Edit,
            ' Delete, Save, Excel, Find, Browse and Exit.
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, larrToolStr)

            ' Fills moDataTable, which the row-count test below and the navigator depend on.
            FillDNFillDisplay()
            ' An empty NullText makes empty cells show as blank instead of a placeholder text.
            repolensdladddel.NullText = ""
            repolensdlholder.NullText = ""
            repolensdlpoaid.NullText = ""
            repolensdlpoatype.NullText = ""
            SetRepoGridLookupEdit("repolensdladddel")
            ' DisplayRecords has not run yet at this point, so the holder list is built from
            ' whatever the holder name boxes contain now. frmEdit rebuilds it once a client has
            ' been shown.
            SetRepoGridLookupEdit("repolensdlholder")
            SetRepoGridLookupEdit("repolensdlpoatype")
            ' When no grid row is focused, the POA id lookup falls back to POA type "C".
            SetRepoGridLookupEdit("repolensdlpoaid")
            ' Shows the first client in the list. With an empty list the client boxes and the grid
            ' stay as they are.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0))
                FillGrid(moDataTable.Rows(0)(0))
            End If
            ' Read-only start: the controls are disabled, the grid is locked, and every toolbar
            ' item except Save is enabled and gets its name as its hint.
            moLdcommFunc.LD_EnableChange(Me, False)
            grVwAuthSign.OptionsBehavior.Editable = False
            Dim tlbitem As Object
            For Each tlbitem In brMainMenu.Items
                If tlbitem.name = "Save" Then
                    tlbitem.enabled = False
                Else
                    tlbitem.enabled = True
                End If
                tlbitem.hint = tlbitem.name
            Next
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads into moDataTable the client numbers and codes that the navigator moves through. On a
    ''' query error the message is shown and both moDataTable and the navigator source are left
    ''' unchanged.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            Dim Lcerror As String
            Lcerror = ""
            Dim lcstr As String
            lcstr = ""
            ' The "(+)" marks are Oracle outer joins. A client with no tblclmast row has a null
            ' cclientstatus, and the status filter excludes it, so only clients present in
            ' tblclmast with a status other than T are listed.
            lcstr = lcstr & " Select tblnsdlcldetails.nCommonclientnumber as nCommonclientnumber ,tblclmast.cclientcode"
            lcstr = lcstr & " from tblnsdlcldetails tblnsdlcldetails, tblnsdlclstholder tblnsdlclstholder, tblclmast  tblclmast "
            lcstr = lcstr & " where tblnsdlcldetails.nCommonclientnumber = tblnsdlclstholder.nCommonclientnumber(+) "
            lcstr = lcstr & " and tblnsdlcldetails.nCommonclientnumber = tblclmast.nCommonclientnumber(+) "
            lcstr = lcstr & " and tblclmast.cclientstatus <> 'T' "

            moDataTable = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), Lcerror)

            ' LD_DataTable reports success with an error text that starts with "99". Any other
            ' prefix is a failure, and its message starts at the third character. An error text
            ' shorter than two characters throws and is handled in the Catch.
            If Not Lcerror.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(Lcerror.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' With zero rows the navigator keeps its previous data source.
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.DataSource = moDataTable.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same joined query as FillDNFillDisplay, narrowed to one client number, and copies
    ''' the first row into the client text boxes. It also sets mnCommonClientnumber and mcDPID,
    ''' which Save, Delete and the holder combo rely on.
    ''' </summary>
    Private Sub DisplayRecords(ByVal LnCommonClientNumber As String)
        Try
            Dim lcstr As String
            lcstr = ""
            Dim Lcerror As String
            Lcerror = ""

            ' For a String parameter, comparing with Nothing is also true for "", so an empty
            ' client number leaves the form unchanged.
            If LnCommonClientNumber = Nothing Then
                Exit Sub
            End If

            lcstr = ""
            lcstr = lcstr & " Select tblnsdlcldetails.ncommonclientnumber,tblclmast.cclientcode, tblnsdlcldetails.cClientname, "
            lcstr = lcstr & " tblnsdlclstholder.cShfirstname as cShfirstname,tblnsdlclstholder.cThfirstname  as cThfirstname, "
            lcstr = lcstr & " tblnsdlcldetails.cDpid as cdpid from tblnsdlcldetails tblnsdlcldetails,  "
            lcstr = lcstr & " tblnsdlclstholder tblnsdlclstholder, tblclmast tblclmast where tblnsdlcldetails.nCommonclientnumber = tblnsdlclstholder.nCommonclientnumber(+) "
            lcstr = lcstr & " and tblnsdlcldetails.nCommonclientnumber = tblclmast.nCommonclientnumber(+) "
            lcstr = lcstr & " and tblclmast.cclientstatus <> 'T' "
            ' CLng throws on non-numeric text, and that exception is handled by the Catch below.
            lcstr = lcstr & " and tblclmast.ncommonclientnumber=" & CLng(LnCommonClientNumber)
            Dim loDs As DataTable
            loDs = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), Lcerror)
            Dim lnrowIndex As Integer = loDs.Rows.Count
            ' No matching row means the previously shown client, DP id and client number all stay
            ' in place.
            If lnrowIndex.ToString = 0 Then
                Exit Sub
            End If
            If Not Lcerror.Trim.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(Lcerror.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            mnCommonClientnumber = loDs.Rows(0)("ncommonclientnumber").ToString
            ctxtClientCode.Text = loDs.Rows(0)("cclientcode").ToString
            ctxtClientName.Text = loDs.Rows(0)("cClientname").ToString
            ctxtSecondHolderName.Text = loDs.Rows(0)("cShfirstname").ToString
            ctxtThirdHolderName.Text = loDs.Rows(0)("cThfirstname").ToString
            mcDPID = loDs.Rows(0)("cdpid").ToString
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the clicked toolbar item to its private event by name. Under Option Compare Text the
    ''' names match regardless of case, and items with any other name do nothing here.
    ''' </summary>
    Private Sub BarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Edit" Then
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
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Handles navigator buttons only when the form is not in edit mode ("I" or "U"). The
    ''' navigation action is recorded in the audit log in every mode.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            If mCucat <> "I" And mCucat <> "U" Then
                ' The target index is worked out from the current Position and the button type.
                ' For example, Prev at position 0 gives -1, which fails the range check, so
                ' nothing is reloaded.
                Dim Lnpos As Integer = DNFillDisplay.Position
                Select Case e.Button.ButtonType.ToString
                    Case "First"
                        Lnpos = 0
                    Case "Last"
                        Lnpos = moDataTable.Rows.Count - 1
                    Case "Next"
                        Lnpos = Lnpos + 1
                    Case "Prev"
                        Lnpos = Lnpos - 1
                End Select
                If Lnpos >= 0 And Lnpos <= moDataTable.Rows.Count - 1 Then
                    DisplayRecords(moDataTable.Rows(Lnpos)(0).ToString)
                    FillGrid(moDataTable.Rows(Lnpos)(0).ToString)
                End If
            End If
            ' Registered even when the mode check skipped the navigation.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, frmMenu.nsdlpoa)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the POA assignments of one client into moViewGrid and binds them to grVwAuthSign. The
    ''' callers pass strings or DataRow values, which VB converts to Integer.
    ''' </summary>
    Private Sub FillGrid(ByVal LnCommonclientNumber As Integer)
        Try
            grConAuthSign.DataSource = Nothing
            Dim lcstr As String
            Dim lcerror As String
            lcerror = ""
            lcstr = ""
            ' The stored one-letter codes are decoded into display texts. For example, S becomes
            ' "02-Second Holder" and C becomes "Corporate". Dates are turned into dd/mm/yyyy
            ' strings, and CMODFLG is M whenever a holder flag exists.
            lcstr = lcstr & " Select Decode(tblNsdlclpoa.cHolderflag,'F','01-First Holder','S','02-Second Holder','T','03-Third Holder') as CHOLDERFLAG, "
            lcstr = lcstr & " Decode(tblNsdlclpoa.cAdddelflag,'A','Addition', 'D', 'Deletion') as CADDDELFLAG, decode(tblNsdlclpoa.cPoatype, 'I', 'Individual', 'C', 'Corporate') as CPOATYPE, "
            lcstr = lcstr & " tblNsdlclpoa.cPoaid as CPOAID,tblNsdlpoa.cPoaname as CPOANAME,to_char(nvl(tblNsdlclpoa.dCreationdate, ''), 'dd/mm/yyyy') as DCREATIONDATE, "
            lcstr = lcstr & " to_char(nvl(tblNsdlclpoa.dDeactivationdate, ''),'dd/mm/yyyy hh24:mi:ss') as DDEACTIVATIONDATE, "
            lcstr = lcstr & " decode(nvl(tblNsdlclpoa.cHolderflag, ' '), ' ', ' ', 'M') as CMODFLG From tblNsdlclpoa tblNsdlclpoa, tblNsdlpoa tblNsdlpoa "
            lcstr = lcstr & " Where tblNsdlclpoa.nCommonclientnumber =  " & LnCommonclientNumber & " and tblNsdlclpoa.cPoatype =  tblNsdlpoa.cPoaidtype(+) "
            ' The signatory filter is part of the outer join, so a client's row with no matching
            ' POA master is still listed, without a POA name.
            lcstr = lcstr & " and tblNsdlclpoa.cPoaid =  tblNsdlpoa.cPoaid(+)  and tblNsdlpoa.cSignatoryid(+) = '00000000' "
            ' The error text of this query is not examined. The row count alone decides which
            ' branch runs.
            moViewGrid = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcerror)
            If moViewGrid.Rows.Count > 0 Then
                grConAuthSign.DataSource = moViewGrid.DefaultView
                grVwAuthSign.OptionsBehavior.Editable = False
                Call SetGridFeatures(grVwAuthSign)

                With grVwAuthSign
                    ' Editors are attached by column position, so the order of the SELECT list
                    ' must stay CHOLDERFLAG, CADDDELFLAG, CPOATYPE, CPOAID, CPOANAME and then the
                    ' two dates.
                    .Columns(0).ColumnEdit = repolensdlholder
                    .Columns(1).ColumnEdit = repolensdladddel
                    .Columns(2).ColumnEdit = repolensdlpoatype
                    .Columns(3).ColumnEdit = repolensdlpoaid
                    .Columns(4).ColumnEdit = repolensdlpoaname
                    .Columns(5).ColumnEdit = repoDateEdit
                    .Columns(6).ColumnEdit = repoDateEdit
                End With
            Else
                ' A client with no assignments gets one all-empty row from DUAL. The grid keeps
                ' its columns and has a row that can be filled in edit mode.
                lcstr = ""
                lcstr = lcstr & " Select '' as CHOLDERFLAG, '' as CADDDELFLAG, '' as CPOATYPE,  '' as CPOAID, "
                lcstr = lcstr & " '' as CPOANAME,'' as DCREATIONDATE,'' as DDEACTIVATIONDATE,'' as CMODFLG  From DUAL "
                moViewGrid = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcerror)
                grConAuthSign.DataSource = moViewGrid.DefaultView
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the POA assignments of all clients in tblclmast, ordered by POA id, to the
    ''' spreadsheet form. Unlike FillGrid, the join to tblclmast here has no outer-join mark.
    ''' </summary>
    Private Sub frmNsdlPoaMap_frmExcel() Handles Me.frmExcel
        Dim lcSQL As String
        ' Each date text is prefixed with chr(160), a non-breaking space, so the exported cell
        ' starts with a non-digit character.
        lcSQL =
               "select tblclmast.cclientcode,        decode(tblnsdlclpoa.cholderflag,               'F',               '01-First Holder',               'S',               '02-Second Holder',               'T',               '03-Third Holder') as cholderflag,        decode(tblnsdlclpoa.cadddelflag, 'A', 'Addition', 'D', 'Deletion') as cadddelflag,        decode(tblnsdlclpoa.cpoatype, 'I', 'Individual', 'C', 'Corporate') as cpoatype,        tblnsdlclpoa.cpoaid as cpoaid,        tblnsdlpoa.cpoaname as cpoaname,        chr(160) ||        to_char(nvl(tblnsdlclpoa.dcreationdate, ''), 'dd/mm/yyyy') as dcreationdate,        chr(160) || to_char(nvl(ddeactivationdate, ''), 'dd/mm/yyyy') as ddeactivationdate   from tblnsdlclpoa, tblnsdlpoa, tblclmast  where tblnsdlclpoa.ncommonclientnumber = tblclmast.ncommonclientnumber    and tblnsdlclpoa.cpoatype = tblnsdlpoa.cpoaidtype(+)    and tblnsdlclpoa.cpoaid = tblnsdlpoa.cpoaid(+)  order by tblnsdlclpoa.cpoaid "

        Dim loDs As DataTable = Nothing
        Try
            WaitForm.Instance("Loading Data...") = True
            ' The wait form is switched off before the spreadsheet opens, and the Finally disposes
            ' the table after ShowDocument returns.
            loDs = GetDataTable(lcSQL)
            WaitForm.Instance("Loading...") = False
            FrmSpreadSheet.ShowDocument(loDs, Me, True, "NSDL POA")
        Finally
            loDs.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds one grid editor, chosen by the editor's field name as a string, and attaches it to
    ''' its grid column. Load configures all four editors, frmEdit rebuilds the holder list, and
    ''' leaving the CPOATYPE column reloads the POA id list.
    ''' </summary>
    Private Sub SetRepoGridLookupEdit(ByRef Repositoryname As String)
        Dim lcerror As String
        Dim lcstr As String
        lcstr = ""
        lcerror = ""
        Dim lccpoatype As String = ""
        Dim Ind As Integer = 0
        Dim loData As System.Data.DataTable

        Try
            ' An unknown name matches no Case and changes nothing.
            Select Case Repositoryname
                Case "repolensdladddel"
                    repolensdladddel.Items.Clear()
                    repolensdladddel.Items.AddRange(New Object() {New ImageComboBoxItem("Add", "Add", 0), New ImageComboBoxItem("Delete", "Delete", 1)})
                    repolensdladddel.CloseUpKey = New KeyShortcut(Keys.Space)
                    repolensdladddel.TextEditStyle = TextEditStyles.DisableTextEditor
                    Me.grVwAuthSign.Columns(1).ColumnEdit = repolensdladddel
                ' Holder choices follow the holder names shown on the form. Only 01 is offered by
                ' default, 01 and 02 when a second holder name exists, and all three when a third
                ' holder name exists, even if the second holder name is empty.
                Case "repolensdlholder"
                    repolensdlholder.Items.Clear()
                    ' The values are two-digit codes, while FillGrid shows texts such as "01-First
                    ' Holder". The duplicate check compares only the first two characters, so both
                    ' forms match.
                    repolensdlholder.Items.AddRange(New Object() {New ImageComboBoxItem("01", "01", 0)})
                    If ctxtSecondHolderName.Text <> "" Then
                        repolensdlholder.Items.Clear()
                        repolensdlholder.Items.AddRange(New Object() {New ImageComboBoxItem("01", "01", 0), New ImageComboBoxItem("02", "02", 1)})
                    End If
                    If ctxtThirdHolderName.Text <> "" Then
                        repolensdlholder.Items.Clear()
                        repolensdlholder.Items.AddRange(New Object() {New ImageComboBoxItem("01", "01", 0), New ImageComboBoxItem("02", "02", 1), New ImageComboBoxItem("03", "03", 3)})
                    End If
                    repolensdlholder.CloseUpKey = New KeyShortcut(Keys.Space)
                    repolensdlholder.TextEditStyle = TextEditStyles.DisableTextEditor
                    Me.grVwAuthSign.Columns(0).ColumnEdit = repolensdlholder
                Case "repolensdlpoaid"
                    Ind = grVwAuthSign.FocusedRowHandle
                    If Ind >= 0 Then
                        If Not grVwAuthSign.GetRowCellValue(Ind, "CPOATYPE").ToString = "" Then
                            lccpoatype = grVwAuthSign.GetRowCellValue(Ind, "CPOATYPE").ToString.Substring(0, 1)
                        End If
                    End If
                    If lccpoatype = "" Then
                        lccpoatype = "C"
                    End If
                    loData = Nothing
                    lcstr = ""
                    ' Trimmed, distinct ids are shown. ValueMember and DisplayMember are both
                    ' CPOAID, so the cell value is the id itself.
                    lcstr = lcstr & "SELECT DISTINCT trim(tblnsdlpoa.CPOAID) as ""CPOAID"",trim(tblnsdlpoa.CPOANAME) as ""CPOANAME"" "
                    lcstr = lcstr & "FROM tblnsdlpoa "
                    lcstr = lcstr & "WHERE tblnsdlpoa.CPOAIDTYPE ='" & lccpoatype.Replace("'", "''") & "' "
                    loData = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcerror)
                    ' An empty result clears the lookup's data source. A Nothing result leaves the
                    ' previous list in place.
                    If Not loData Is Nothing Then
                        If loData.Rows.Count > 0 Then
                            With repolensdlpoaid
                                .ValueMember = "CPOAID"
                                .DisplayMember = "CPOAID"
                                .DataSource = loData.DefaultView
                                .CloseUpKey = New KeyShortcut(Keys.Space)
                                .TextEditStyle = TextEditStyles.DisableTextEditor
                            End With
                            Me.grVwAuthSign.Columns(3).ColumnEdit = repolensdlpoaid
                        Else
                            repolensdlpoaid.DataSource = Nothing
                        End If
                    End If
                    loData = Nothing
                Case "repolensdlpoatype"
                    Dim lcrepolensdlpoatype As RepositoryItemComboBox = repolensdlpoatype
                    lcrepolensdlpoatype.Items.Clear()
                    lcrepolensdlpoatype.Items.AddRange(New Object() {New ImageComboBoxItem("Individual", "Individual", 0), New ImageComboBoxItem("Corporate", "Corporate", 1)})
                    lcrepolensdlpoatype.CloseUpKey = New KeyShortcut(Keys.Space)
                    lcrepolensdlpoatype.TextEditStyle = TextEditStyles.DisableTextEditor
                    lcrepolensdlpoatype = Nothing
                    Me.grVwAuthSign.Columns(2).ColumnEdit = repolensdlpoatype
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' In edit mode, acts on the column the user has just left in the focused row. Leaving CPOATYPE
    ''' reloads the POA id list for the new type. Leaving CPOAID checks for duplicates, fills the
    ''' POA name and stamps the creation date. Rows without a holder flag are ignored.
    ''' </summary>
    Private Sub grVwAuthSign_FocusedColumnChanged(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwAuthSign.FocusedColumnChanged
        Try

            Dim lcErrorMsg As String

            Dim lccpoacode As String

            Dim lccholder As String

            Dim lccpoatype As String

            Dim ind As Integer

            ' Nothing or "" means no mode has been set yet, so nothing happens.
            If mCucat = "" Then

                Exit Sub

            End If

            If grVwAuthSign.FocusedRowHandle < 0 Then

                Exit Sub

            End If

            ' Leaving the holder column needs no follow-up.
            If e.PrevFocusedColumn.FieldName = "CHOLDERFLAG" Then

                Exit Sub

            End If

            ' Rows whose holder flag is still empty are ignored, so the type and id follow-ups
            ' only run after a holder has been chosen.
            If Not grVwAuthSign.GetRowCellValue((grVwAuthSign.FocusedRowHandle), "CHOLDERFLAG").ToString.Trim = "" Then

                If e.PrevFocusedColumn.FieldName = "CPOATYPE" Then

                    SetRepoGridLookupEdit("repolensdlpoaid")

                ElseIf e.PrevFocusedColumn.FieldName = "CPOAID" Then

                    ' The current holder, type and id are read once so they can be compared
                    ' against every other row.
                    lccholder = grVwAuthSign.GetRowCellValue((grVwAuthSign.FocusedRowHandle), "CHOLDERFLAG").ToString.Trim

                    lccpoatype = grVwAuthSign.GetRowCellValue((grVwAuthSign.FocusedRowHandle), "CPOATYPE").ToString.Trim

                    lccpoacode = grVwAuthSign.GetRowCellValue((grVwAuthSign.FocusedRowHandle), "CPOAID").ToString.Trim

                    ' A duplicate is a row with the same POA id, the same type and the same first
                    ' two holder characters. For example, "01" typed here matches "01-First
                    ' Holder" loaded from the database. On a match the id is cleared and the
                    ' handler stops.
                    For ind = 0 To grVwAuthSign.RowCount - 1

                        If Not ind = grVwAuthSign.FocusedRowHandle Then

                            If grVwAuthSign.GetRowCellValue(ind, "CPOAID").ToString = lccpoacode And Microsoft.VisualBasic.Left(grVwAuthSign.GetRowCellValue(ind, "CHOLDERFLAG").ToString, 2) = Microsoft.VisualBasic.Left(lccholder, 2) And grVwAuthSign.GetRowCellValue(ind, "CPOATYPE").ToString = lccpoatype Then

                                XtraMessageBox.Show("Selected POA ID is already assigned to same holder", "ZENSATRO - " & Me.Text)

                                grVwAuthSign.SetRowCellValue((grVwAuthSign.FocusedRowHandle), "CPOAID", "")

                                Exit Sub

                            End If

                        End If

                    Next

                    lcErrorMsg = ""

                    ' Looks up the POA name for the id. An unknown id produces a message, and the
                    ' name cell is left unchanged.
                    If ValidateEntry("NSDLPOA", grVwAuthSign.GetRowCellValue((grVwAuthSign.FocusedRowHandle), "CPOAID").ToString, lcErrorMsg) = True Then

                        grVwAuthSign.SetRowCellValue((grVwAuthSign.FocusedRowHandle), "CPOANAME", mcNSDLPOAName)

                    End If

                    ' The creation date is set to today whether or not the id was found.
                    grVwAuthSign.SetRowCellValue((grVwAuthSign.FocusedRowHandle), "DCREATIONDATE", Format(Now, "dd/MM/yyyy"))

                Else

                    ' Reached after leaving any column other than CHOLDERFLAG, CPOATYPE or CPOAID.
                    ' It copies the first letter of the add/delete text, or failing that of the
                    ' POA type text, into the field named ADDEL or POATYPE.
                    If grVwAuthSign.GetRowCellValue((grVwAuthSign.FocusedRowHandle), "CADDDELFLAG") <> "" Then

                        grVwAuthSign.SetRowCellValue((grVwAuthSign.FocusedRowHandle), "ADDEL", grVwAuthSign.GetRowCellValue((grVwAuthSign.FocusedRowHandle), "CADDDELFLAG").ToString.Substring(0, 1))

                    ElseIf grVwAuthSign.GetRowCellValue((grVwAuthSign.FocusedRowHandle), "CPOATYPE") <> "" Then

                        grVwAuthSign.SetRowCellValue((grVwAuthSign.FocusedRowHandle), "POATYPE", grVwAuthSign.GetRowCellValue((grVwAuthSign.FocusedRowHandle), "CPOATYPE").ToString.Substring(0, 1))

                    End If

                End If

            End If

        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try

    End Sub
    ''' <summary>
    ''' Only the "NSDLPOA" check is implemented. It reads the focused row's CPOAID, not the mcText
    ''' argument, and returns True when clsValidate.GetRecord finds a POA name. Any other check
    ''' name, or an exception, leaves the Boolean result at its default of False.
    ''' </summary>
    Private Function ValidateEntry(ByVal mcCheckValue As String, Optional ByVal mcText As String = "", Optional ByRef mcTooltip As String = "") As Boolean
        Dim mclsValidate As clsValidate
        Dim lcString As String = ""
        Dim lcSQL As String = ""
        Dim lcValue As String
        mclsValidate = New clsValidate

        Try
            Select Case mcCheckValue
                Case "NSDLPOA"
                    lcString = ""
                    lcString = lcString & "SELECT tblnsdlpoa.CPOANAME as ""CPOANAME"" "
                    lcString = lcString & "FROM tblnsdlpoa "
                    lcString = lcString & "WHERE tblnsdlpoa.CPOAID ='" & grVwAuthSign.GetFocusedRowCellValue("CPOAID").ToString.Replace("'", "''") & "' "
                    lcValue = mclsValidate.GetRecord(lcString)
                    ' An empty lookup result is treated as an unknown POA id.
                    If lcValue = "" Then
                        XtraMessageBox.Show("Enter Correct POA ID", "ZENSATRO - " & Me.Text)
                        ValidateEntry = False
                    Else
                        ' Names longer than 25 characters are cut. For example, a 30-character
                        ' name keeps its first 25 characters, and a 10-character name is kept
                        ' whole.
                        mcNSDLPOAName = lcValue.ToString.Substring(0, Math.Min(25, lcValue.Length))
                        ValidateEntry = True
                    End If
            End Select
            mclsValidate = Nothing
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Writes the grid rows of the current client to a CSV file in gcLocalOutPutFolder. Save and
    ''' Delete call it before the stored procedure, which is given the file name.
    ''' </summary>
    Private Sub GenerateFile()
        Dim lcline As String
        Try
            lcline = ""
            ' The name comes from the current time only. At 14:05:09 the file is
            ' nsdlpoa140509.csv, so two runs in the same second write to the same name.
            Dim lccurdate As String = Format(Now, "HHmmss") & ".csv"
            lfileNSDLPOA1 = "nsdlpoa" & lccurdate
            lfileNSDLPOA = gcLocalOutPutFolder & "\" & lfileNSDLPOA1

            ' Append is False, so an existing file with that name is overwritten, using the
            ' system's default ANSI encoding.
            Dim objNewWriter As New StreamWriter(lfileNSDLPOA, False, System.Text.Encoding.Default)

            ' Rows are read in view order, which is why frmEdit clears filtering and sorting
            ' before editing.
            For lnInd As Integer = 0 To grVwAuthSign.RowCount - 1
                ' The first row without a holder flag ends the file. This leaves out the blank row
                ' that ValidateRow appends and any rows after it.
                If grVwAuthSign.GetRowCellValue((lnInd), "CHOLDERFLAG").ToString.Trim = "" Then
                    Exit For
                End If
                lcline = ""
                ' Each line holds holder, add/delete, type and POA id, each followed by a comma,
                ' so every line has four commas.
                lcline = lcline & grVwAuthSign.GetRowCellValue((lnInd), "CHOLDERFLAG") + ","
                lcline = lcline & grVwAuthSign.GetRowCellValue((lnInd), "CADDDELFLAG") + ","
                lcline = lcline & grVwAuthSign.GetRowCellValue((lnInd), "CPOATYPE") + ","
                lcline = lcline & grVwAuthSign.GetRowCellValue((lnInd), "CPOAID") + ","
                objNewWriter.WriteLine(lcline)
            Next
            ' The closing line has the shape of an all-empty row.
            objNewWriter.WriteLine(",,,,")
            objNewWriter.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the grid source with a single empty row from DUAL and makes it editable with the
    ''' same column editors as FillGrid. frmEdit calls it when moViewGrid has no rows.
    ''' </summary>
    Private Sub setBlankGrid()
        Try

            Dim lcstr As String

            Dim lcerror As String

            lcerror = ""

            lcstr = ""

            ' These column names and their order must match FillGrid, because the editors are
            ' attached by index.
            lcstr = lcstr & " Select '' as CHOLDERFLAG, "

            lcstr = lcstr & " '' as CADDDELFLAG, '' as CPOATYPE, "

            lcstr = lcstr & " '' as CPOAID,'' as CPOANAME,'' as DCREATIONDATE, "

            lcstr = lcstr & " '' as DDEACTIVATIONDATE, "

            lcstr = lcstr & " '' as CMODFLG From Dual "

            moViewGrid = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lcerror)

            If moViewGrid.Rows.Count > 0 Then

                grConAuthSign.DataSource = moViewGrid.DefaultView

                With grVwAuthSign

                    .OptionsBehavior.Editable = True

                    .Columns(0).ColumnEdit = repolensdlholder

                    .Columns(1).ColumnEdit = repolensdladddel

                    .Columns(2).ColumnEdit = repolensdlpoatype

                    .Columns(3).ColumnEdit = repolensdlpoaid

                    .Columns(4).ColumnEdit = repolensdlpoaname

                    .Columns(5).ColumnEdit = repoDateEdit

                    .Columns(6).ColumnEdit = repoDateEdit

                End With

            End If

        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try

    End Sub
    ''' <summary>
    ''' Each time a row is validated, a new row is appended. A blank row therefore always follows
    ''' the last entry, and GenerateFile stops at it.
    ''' </summary>
    Private Sub grVwAuthSign_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwAuthSign.ValidateRow
        grVwAuthSign.AddNewRow()
    End Sub
    ''' <summary>
    ''' When maximized, the logo controls on frmMenu are sent to the back so they stay behind this
    ''' form.
    ''' </summary>
    Private Sub frmNsdlPoaMap_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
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
    ''' <summary>
    ''' In the client code and holder name boxes, F2 opens the common search (only after a mode has
    ''' been set) and F1 opens a help topic chosen by the control name. The search form is created
    ''' on every key press, whether or not it is used.
    ''' </summary>
    Private Sub ctxtClientCode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtClientCode.KeyDown, ctxtSecondHolderName.KeyDown, ctxtThirdHolderName.KeyDown
        Try
            Dim lsSearchform As New frmCommonSearch
            If mCucat = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                pHelpon = "NSDLPOA"
                lsSearchform.ShowDialog(Me)
                pHelpon = ""
                ' The search result is split on "¥". Part 0 is the client code and part 2 is the
                ' client name. Only the text boxes change; the grid and client number stay as they
                ' were.
                If lsSearchform.pcSearchRetString <> "" Then
                    Dim lc() As String = Split(lsSearchform.pcSearchRetString, "¥")
                    ctxtClientCode.Text = lc(0).ToString.ToString.Trim
                    ctxtClientName.Text = lc(2).ToString.ToString.Trim
                End If

            ElseIf e.KeyCode = Keys.F1 Then

                ' The control is late-bound by name, so renaming one of these controls makes its
                ' F1 key silently do nothing.
                Select Case DirectCast(sender, Object).name

                    Case "ctxtClientCode"

                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1355")

                    Case "ctxtSecondHolderName"

                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1356")

                    Case "ctxtThirdHolderName"

                        System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1357")


                End Select


            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Checks each typed character against the rule held in the editor's Properties.Tag. A rejected
    ''' character is replaced by Chr(0) so the editor ignores it.
    ''' </summary>
    Private Sub ctxtClientCode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtClientCode.KeyPress, ctxtClientName.KeyPress, ctxtSecondHolderName.KeyPress, ctxtThirdHolderName.KeyPress

        Try

            Dim lcValidate As New clsValidate.CustomValidationRule
            Dim retvalue As Boolean

            ' sender is used late-bound, so every control wired to this handler must expose a
            ' Properties object with a Tag.
            retvalue = lcValidate.Validate(sender, e.KeyChar, sender.Properties.Tag, " Validation", False)

            If retvalue = False Then
                e.KeyChar = Chr(0)
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Outside modes "I" and "U", P and N act as the navigator's Prev and Next buttons, and F1
    ''' opens the form's help topic.
    ''' </summary>
    Private Sub frmNsdlPoaMap_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If mCucat <> "I" And mCucat <> "U" Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2903")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switches the form into edit mode for the displayed client after a role check. The grid is
    ''' made editable, sorting, filtering and grouping are turned off, and the client fields stay
    ''' locked. Save or Refresh is then the way out of this mode.
    ''' </summary>
    Private Sub frmNsdlPoaMap_frmEdit() Handles Me.frmEdit
        Try
            Dim lccode As String = "NSDLPOAMAPEDIT"
            Dim lcdesc As String = "NSDL POA Edit"
            Dim tlbitem As Object
            If Not Checkrole(lccode, lcdesc) Then
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then
                ' Mode "U" enables the column-change logic and the F2 search, and blocks
                ' navigation until the form is saved or refreshed.
                mCucat = "U"
                ' Rebuilt here because the holder name boxes now show the current client, which
                ' decides whether 02 and 03 are offered.
                SetRepoGridLookupEdit("repolensdlholder")
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each tlbitem In brMainMenu.Items
                    ' Refresh and Exit are disabled while editing, so the user has to go through
                    ' Save to leave edit mode.
                    If tlbitem.name = "Refresh" Or tlbitem.name = "Exit" Then
                        tlbitem.enabled = False
                    End If
                Next
                With grVwAuthSign
                    .OptionsBehavior.Editable = True
                    .OptionsCustomization.AllowSort = False
                    .OptionsCustomization.AllowFilter = False
                    .OptionsCustomization.AllowGroup = False

                End With
                ' When the grid has no rows, a single blank editable row is provided.
                If moViewGrid.Rows.Count = 0 Then
                    setBlankGrid()
                End If

                'for grid filter sort clear

                With grVwAuthSign
                    ' With a filter active, RowCount only counts visible rows. Clearing the filter
                    ' and sorting makes GenerateFile and the duplicate check see every row in its
                    ' loaded order.
                    .ActiveFilter.Clear()
                    .ClearSorting()
                    .OptionsView.ShowAutoFilterRow = False
                    .OptionsCustomization.AllowSort = False
                    .OptionsCustomization.AllowFilter = False
                    .OptionsCustomization.AllowGroup = False
                End With
                'if new clients incorporated in LD then can open following code as it is not reuired to disable code and  and name
                ctxtClientCode.Enabled = False
                ctxtClientName.Enabled = False
                ctxtThirdHolderName.Enabled = False
                ctxtSecondHolderName.Enabled = False
            Else
                XtraMessageBox.Show("No Master POA Assignment Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user pick a client from the browse form, which is given the same client-list query
    ''' ordered by client code. The returned client number is then shown and its grid loaded.
    ''' </summary>
    Private Sub frmNsdlPoaMap_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcBrowse As New FrmCommonBrowse
            Dim lcstr As String
            lcstr = ""

            lcstr = lcstr & " Select tblnsdlcldetails.nCommonclientnumber as ""ZensatroNum"" ,tblclmast.cclientcode as ""ClientCode"", tblclmast.cclientname as ""ClientName"""
            lcstr = lcstr & " from tblnsdlcldetails tblnsdlcldetails, tblnsdlclstholder tblnsdlclstholder, tblclmast  tblclmast "
            lcstr = lcstr & " where tblnsdlcldetails.nCommonclientnumber = tblnsdlclstholder.nCommonclientnumber(+) "
            lcstr = lcstr & " and tblnsdlcldetails.nCommonclientnumber = tblclmast.nCommonclientnumber(+) "
            lcstr = lcstr & " and tblclmast.cclientstatus <> 'T' "
            lcstr = lcstr & " order by tblclmast.cclientcode "

            With lcBrowse
                .pcBrowFormCap = "Browse: " & Me.Text
                .Width = Me.Width
                .pcBrowQuery = lcstr
                .pcBrowseInputString = "nCommonclientnumber"
                .ShowDialog(Me)
                ' An empty return string means nothing was chosen, so the form stays as it is.
                If .pcBrowRetString = String.Empty Then Exit Sub
            End With

            DisplayRecords(lcBrowse.pcBrowRetString)
            FillGrid(lcBrowse.pcBrowRetString)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the POA assignment data of the displayed client through the stored procedure with
    ''' action "D". After a role check and a confirmation, the form is cleared, the client list is
    ''' reloaded and the first client is shown.
    ''' </summary>
    Private Sub frmNsdlPoaMap_frmDelete() Handles Me.frmDelete
        Try
            Dim lcccode As String = "NSDLPOAMAPDEL"
            Dim lcdesc As String = "NSDL POA Delete"

            If Not Checkrole(lcccode, lcdesc) Then
                Exit Sub
            End If

            ' The test covers only whether any client exists, not whether the current client has
            ' assignments.
            If moDataTable.Rows.Count = 0 Then
                XtraMessageBox.Show("No NSDL POA Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                WaitForm.Instance("Deleting...") = True
                ' The file is written from the grid as it stands, and its name is passed below.
                ' Unlike Save, no transfer is made, and the local folder is sent as the directory.
                GenerateFile()
                Dim larrparam As ArrayList
                Dim lcprm As String
                mCucat = "D"
                larrparam = New ArrayList()

                With larrparam
                    .Add("Oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" & mCucat)
                    .Add("incommonclientnumber¥I¥N¥" & mnCommonClientnumber)
                    .Add("icdpid¥I¥C¥" & mcDPID)
                    .Add("icfilename¥I¥C¥" & lfileNSDLPOA1)
                    .Add("icfiledirectory¥I¥C¥" & gcLocalOutPutFolder)
                End With

                ' The result text uses the same convention as LD_DataTable: "99" followed by a
                ' message means success.
                lcprm = LD_ExecProcedure("ZENSATRO.SP_NSDLPOAMAP", larrparam, gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...") = False

                ' On failure the message is shown, and the form stays in mode "D" with the current
                ' data.
                If Not lcprm.Substring(0, 2) = "99" Then

                    XtraMessageBox.Show(lcprm.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub

                End If

                ' The client list is reloaded before any client is shown again, so a deleted
                ' client drops out of the list that navigation uses.
                FillDNFillDisplay()

                If mCucat = "D" Then
                    XtraMessageBox.Show("NSDL POA Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If

                ' Resets the toolbar the same way as after a save, so the form returns to
                ' read-only.
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")

                moLdcommFunc.LD_ClearControls(Me)

                moLdcommFunc.LD_EnableChange(Me, False)


                If moDataTable.Rows.Count > 0 Then
                    DisplayRecords(moDataTable.Rows(0)(0))
                    FillGrid(moDataTable.Rows(0)(0))
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, sets the close flag that FormClosing checks, re-enables the menu entries
    ''' on frmMenu, and closes the form.
    ''' </summary>
    Private Sub frmNsdlPoaMap_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' This must be set before Close, otherwise FormClosing cancels the close.
                mbFormClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .nsdlpoa.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the edited grid: it writes the CSV, transfers it, and runs the stored procedure with
    ''' the current mode (normally "U"). Afterwards the form returns to read-only and the saved
    ''' client is shown again. No keeps the form in edit mode; Cancel leaves edit mode without
    ''' saving.
    ''' </summary>
    Private Sub frmNsdlPoaMap_frmSave() Handles Me.frmSave
        Try
            Dim tlbitem As Object
            Dim Lcmsg As String
            ' The dialog result is stored as text and compared with vbYes, vbNo and vbCancel,
            ' whose numbers match DialogResult Yes, No and Cancel.
            Lcmsg = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If Lcmsg = vbYes Then
                WaitForm.Instance("Saving...") = True
                Dim larrparam As ArrayList
                Dim lcprm As String

                ' The file is generated first because both the transfer and the procedure use
                ' lfileNSDLPOA1.
                GenerateFile()

                ' If the transfer fails, the handler stops and the form stays in edit mode with
                ' the grid unchanged.
                If Not Ftptransfer(gcLocalOutPutFolder, lfileNSDLPOA1) Then

                    WaitForm.Instance("Loading...") = False
                    Exit Sub

                End If

                ' Same parameter layout as Delete, but with the current mode and gcOutputfolder as
                ' the directory.
                larrparam = New ArrayList()
                With larrparam
                    .Add("Oresult¥O¥C¥")
                    .Add("icUact¥I¥C¥" & mCucat)
                    .Add("incommonclientnumber¥I¥N¥" & mnCommonClientnumber)
                    .Add("icdpid¥I¥C¥" & mcDPID)
                    .Add("icfilename¥I¥C¥" & lfileNSDLPOA1)
                    ' The directory passed here is gcOutputfolder, not the local folder where the
                    ' file was written.
                    .Add("icfiledirectory¥I¥C¥" & gcOutputfolder)
                End With

                lcprm = LD_ExecProcedure("ZENSATRO.SP_NSDLPOAMAP", larrparam, gcUserId, gcUserPass, gcDataString(0), 1)
                WaitForm.Instance("Loading...") = False

                ' The procedure's message is shown whether it succeeded or failed. Only a failure
                ' stops the handler before the form leaves edit mode.
                If Not lcprm.Substring(0, 2) = "99" Then
                    XtraMessageBox.Show(lcprm.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(lcprm.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If

            ElseIf Lcmsg = vbNo Then
                ' No keeps edit mode as it is, so the user can keep editing and save again.
                mCucat = "U"
                Exit Sub
            ElseIf Lcmsg = vbCancel Then
                ' Cancel sets mode "R" and falls through to the read-only reset below, so unsaved
                ' grid edits are discarded when the data is reloaded.
                mCucat = "R"
            End If
            ' Leaving edit mode enables every toolbar item except Save, including the Refresh and
            ' Exit items that frmEdit disabled.
            moLdcommFunc.LD_EnableChange(Me, False)

            For Each tlbitem In brMainMenu.Items
                If tlbitem.name = "Save" Then
                    tlbitem.enabled = False
                Else
                    tlbitem.enabled = True
                End If
            Next
            ' The client list is reloaded and the mode set to "R" before the saved client is shown
            ' again.
            FillDNFillDisplay()
            mCucat = "R"

            If moDataTable.Rows.Count > 0 Then
                ' The current client number is preferred. Only if it is empty does the form fall
                ' back to the first client in the list.
                If Not mnCommonClientnumber.ToString = "" Then
                    DisplayRecords(mnCommonClientnumber)
                    FillGrid(mnCommonClientnumber)
                Else
                    DisplayRecords(moDataTable.Rows(0)(0))
                    FillGrid(moDataTable.Rows(0)(0))
                End If
            End If

            ' Sorting, filtering and grouping, switched off in frmEdit, are allowed again now that
            ' the grid is read-only.
            DNFillDisplay.Enabled = True

            With grVwAuthSign
                .OptionsBehavior.Editable = False
                .OptionsCustomization.AllowSort = True
                .OptionsCustomization.AllowFilter = True
                .OptionsCustomization.AllowGroup = True

            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, clears the form, returns to read-only with the same toolbar state as
    ''' after a save, reloads the client list and shows its first client. Escape reaches this
    ''' handler after setting mode "R".
    ''' </summary>
    Private Sub frmNsdlPoaMap_frmRefresh() Handles Me.frmRefresh
        Try
            Dim tlbitem As Object
            ' On No nothing is reset, not even the grid.
            If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mCucat = "R"
                moLdcommFunc.LD_ClearControls(Me)
                moLdcommFunc.LD_EnableChange(Me, False)
                grVwAuthSign.OptionsBehavior.Editable = False
                For Each tlbitem In brMainMenu.Items
                    If tlbitem.name = "Save" Then
                        tlbitem.enabled = False
                    Else
                        tlbitem.enabled = True
                    End If
                Next
                ' The client list is reloaded before the first client is shown, so it reflects the
                ' current database contents.
                FillDNFillDisplay()
                If moDataTable.Rows.Count > 0 Then
                    DNFillDisplay.Enabled = True
                    DisplayRecords(moDataTable.Rows(0)(0))
                    FillGrid(moDataTable.Rows(0)(0))
                End If

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the common search form with the same pHelpon key as the F2 search. Here part 1 of the
    ''' "¥"-separated result is taken as the client number, which is then shown and its grid loaded.
    ''' </summary>
    Private Sub frmNsdlPoaMap_frmFind() Handles Me.frmFind
        Try
            Dim lcstr As String
            Dim lcerror As String
            lcstr = ""
            lcerror = ""

            Dim loData As New DataTable
            Dim lcSrcform As New frmCommonSearch

            pHelpon = "NSDLPOA"
            lcSrcform.ShowDialog(Me)

            ' An empty result means the search was closed without a choice, and the form stays
            ' unchanged.
            If lcSrcform.pcSearchRetString <> "" Then
                Dim lc() As String = Split(lcSrcform.pcSearchRetString, "¥")
                ' Setting mnCommonClientnumber here also decides which client Save redisplays and
                ' which client Save and Delete send to the procedure.
                mnCommonClientnumber = lc(1).ToString
                DisplayRecords(mnCommonClientnumber)
                FillGrid(mnCommonClientnumber)
            End If

        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    Private Sub lblClientCode_Click(sender As System.Object, e As System.EventArgs) Handles lblClientCode.Click

    End Sub
#End Region


End Class
