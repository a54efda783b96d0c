' Picks a client whose depository-participant rows are not deleted, have power of attorney given
' and have recovery flag 'N', and shows that client's details and those rows in a grid. The user
' ticks the Update column on some rows, and Save sends those rows to the stored procedure
' sp_dprecovery, then reloads the client. Toolbar clicks raise private events, and each event has
' one handler here. Browse, Find and Refresh all go through showClientDetails, which sets
' mnNewCommonClientnumber and then calls showdpdetails. Save needs that number, so it only works
' after a client has been loaded. The form closes only through the Exit handler. Option Compare
' Text makes every string "=" in this file case-insensitive, including the toolbar name checks and
' the empty-string tests.
Option Compare Text
Imports DevExpress.XtraEditors

Public Class frmDPRecovery
    Dim moLDToolBar As New LDToolBar
    Dim moDataTable As New DataTable
    Dim loldBenID As DataTable
    Dim movalidate As clsValidate
    Dim moLdcommFunc As New LDcommonFunctions
    Dim moccmToolTip As New CCMToolTipCtrl
    Dim mcUact As String
    Dim tnMaxColumns As Integer
    ''' <summary>
    ''' Gate checked by FormClosing; it stays False until the user confirms Exit, so every other
    ''' close request is cancelled.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean
    Dim ltmstring As String = ""
    Dim lcfile As String = ""
    Dim lcgeneratefile As String = ""
    Dim mclstatus As Char = ""
    Dim mbcheckgrid As Boolean = False
    Dim mcclientstatus As String
    Dim mcfirmcode As String
    ''' <summary>
    ''' Common client number of the loaded client; showdpdetails filters on it and Save passes it to
    ''' the procedure as incommonclientnumber.
    ''' </summary>
    Dim mnNewCommonClientnumber As Integer
    Dim mncomclnumber As Integer
    Dim mcfirm As String
    Dim mcformstatus As String
    Dim mnaccounttype As Integer
    Dim mcfirmother As String
    Dim mfilelddp As String
    Dim mcclientcode As String
    Dim lFileDpdetails As String = ""
    Public mcdpfirmcode As String = ""
    Dim mcPOAFlag As String = "N"
    Dim mbdummyrecord As Boolean = False
    Public gCAssigndummyfordpdetails As String = ""
    Dim mnoldaccounttype As Integer = 0
    Dim mnoldrow As Integer = 0
    Dim mnLdProdCode As Integer = 0
    Dim mcExchange As String
    Dim mnLdProdDesc As String = ""
    Dim repoleYorN As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    ''' <summary>
    ''' Typed As Object, so the members set on it in the Load handler are resolved late-bound at run
    ''' time rather than checked when compiling.
    ''' </summary>
    Dim repochkld As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend repolecdddate As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Dim mnrecpos As Integer = 0
    ''' <summary>
    ''' Raised only by brMainMenu_ItemClick; each has exactly one handler below.
    ''' </summary>
    Private Event frmRefresh()
    Private Event frmSave()
    Private Event frmBrowse()
    Private Event frmExit()
    Private Event frmFind()
    ''' <summary>
    ''' Cancels any close attempt unless the Exit handler has already set IsExiting.
    ''' </summary>
    Private Sub frmDPRecovery_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting = False Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' On Yes, IsExiting is set before Me.Close; in the reverse order FormClosing would cancel the
    ''' close. The menu items on frmMenu are re-enabled as the form leaves, and the helper objects
    ''' are dropped.
    ''' </summary>
    Private Sub frmDPRecovery_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                IsExiting = True
                mbFormClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuDPRecoveryModule.Enabled = True
                End With
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDataTable = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Disables the window's close button, so closing has to go through the toolbar's Exit item.
    ''' </summary>
    Private Sub frmDPRecovery_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Dim lcDob As String = ""
        Me.Top = 0
        Me.Left = 0
        Try
            Me.KeyPreview = True
            brMainMenu.Images = ImgBankMaster
            Dim larrButtons As New ArrayList
            Dim lcTooltips As String = ""
            With larrButtons
                ' Each entry is a caption with an & accelerator, followed by a $ suffix, and is
                ' handed to LD_ToolBar to build the bar.
                .Add("&Save$1") : .Add("&Refresh$2") : .Add("&Browse$3") : .Add("&Find$4") : .Add("E&xit$5")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar2, larrButtons)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' Shows "Yes"/"No" while storing "Y"/"N"; a null value shows as a blank.
            repoleYorN.Items.AddRange(New Object() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", "Y", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", "N", 1)})
            repoleYorN.NullText = " "
            ' The Update checkbox stores Decimal 1 when ticked and 0 otherwise, with grayed and
            ' null also 0. Save tests for exactly 1D, so only a real tick selects a row.
            With repochkld
                .ValueChecked = CDec(1)
                .ValueUnchecked = CDec(0)
                .ValueGrayed = CDec(0)
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
                .NullText = CDec(0)
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's name: Save, Refresh, Browse, Find or Exit. Any other name
    ''' does nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Lists only clients that have at least one qualifying DP row, using the same three conditions
    ''' showdpdetails applies. A chosen client therefore has rows to show, as of when the list was
    ''' built.
    ''' </summary>
    Private Sub frmDpDetailsMaster_frmBrowse() Handles Me.frmBrowse
        Dim lcBrowClient As New FrmCommonBrowse
        Dim lcBrowsesql As String = ""
        Dim lcbrowsesql1 As String = ""
        Try
            lcBrowsesql = ""
            lcBrowsesql += "select tblldcldetails.cterminalid as UCC, tblclmast.cclientname as cust_name,tblcldetails.cpannumber as PAN, "
            lcBrowsesql += " tblcldetails.ddateofbirth as Dob,decode(tblldcldetails.cgender,'M','MALE','F','FEMALE',' ') as Gender, "
            lcBrowsesql += " tblcldetails.cmobilenumber as Mobile,tblcldetails.cemailaddress as EmailId, "
            lcBrowsesql += " tblldcldpbank.cuccclientcategory as Acc_Type "
            lcBrowsesql += " from tblldcldetails, tblclmast, tblcldetails, tblldcldpbank "
            lcBrowsesql += " where tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber"
            lcBrowsesql += " and tblldcldetails.ncommonclientnumber = tblcldetails.ncommonclientnumber"
            lcBrowsesql += " and tblldcldetails.ncommonclientnumber = tblldcldpbank.ncommonclientnumber"
            lcBrowsesql += " and tblldcldetails.cfirmnumber = tblldcldpbank.cfirmnumber "
            lcBrowsesql += " and tblldcldetails.ncommonclientnumber in (Select ncommonclientnumber"
            lcBrowsesql += " from tblLDClDpDetails "
            lcBrowsesql += " where tblLDClDpDetails.cdeleteflag<>'Y' "
            lcBrowsesql += " and tblLDClDpDetails.cpoagiven='Y' "
            lcBrowsesql += " and tblLDClDpDetails.CDPRECOVERYFLAG='N') "
            ' A branch login gets an extra filter on the client's common branch code, so only its
            ' own clients are listed.
            If gLoginType = LoginType.Branch Then
                lcBrowsesql += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            lcBrowsesql += " ORDER BY ""UCC"" "
            With lcBrowClient
                .pcBrowFormCap = "Browse : DP Recovery Details"
                ' Seven widths, one for each of the seven selected columns.
                .pcColWidth = "100,200,150,100,100,100,50"
                .pcBrowQuery = lcBrowsesql
                .pcBrowseInputString = "cterminalid"
                .ShowDialog(Me)
            End With
            ' An empty return means nothing was chosen, and the current display is left untouched.
            If lcBrowClient.pcBrowRetString = "" Then Exit Sub
            moLdcommFunc.LD_ClearControls(Me)
            showClientDetails(lcBrowClient.pcBrowRetString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Loads one client by UCC (terminal id). With no matching row, nothing on the form changes and
    ''' the DP grid is not reloaded. If the joins give several rows, only the first is used.
    ''' </summary>
    Private Sub showClientDetails(ByVal lcClientcode As String)
        Dim lcSql As String = ""
        Dim lcbrowsesql As String = ""
        Dim lcdataclient As New DataTable
        Try
            lcSql = ""
            lcSql += "select tblclmast.ncommonclientnumber,tblldcldetails.cterminalid as UCC, tblclmast.cclientname as cust_name,tblcldetails.cpannumber, "
            lcSql += " trunc(tblcldetails.ddateofbirth) as Dob,decode(tblldcldetails.cgender,'M','MALE','F','FEMALE',' ') as Gender, "
            lcSql += " tblcldetails.cmobilenumber as Mobile,tblcldetails.cemailaddress as EmailId, "
            lcSql += " tblldcldpbank.cuccclientcategory as Acc_Type "
            lcSql += " from tblldcldetails, tblclmast, tblcldetails, tblldcldpbank "
            lcSql += " where tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber"
            lcSql += " and tblldcldetails.ncommonclientnumber = tblcldetails.ncommonclientnumber"
            lcSql += " and tblldcldetails.ncommonclientnumber = tblldcldpbank.ncommonclientnumber"
            lcSql += " and tblldcldetails.cfirmnumber = tblldcldpbank.cfirmnumber "
            ' Apostrophes are doubled so the code stays inside the SQL literal; for example, AB'C
            ' becomes 'AB''C'.
            lcSql += " and tblldcldetails.cterminalid = '" & Replace(lcClientcode, "'", "''") & "'"
            lcdataclient = GetDataTable(lcSql)
            If lcdataclient.Rows.Count > 0 Then
                mcclientcode = lcClientcode
                mncomclnumber = CInt(lcdataclient.Rows(0).Item("ncommonclientnumber").ToString)
                ctxtUCCcode.Text = lcdataclient.Rows(0).Item("UCC").ToString
                ctxtClientName.Text = lcdataclient.Rows(0).Item("cust_name").ToString
                ctxtPAN.Text = lcdataclient.Rows(0).Item("cpannumber").ToString
                ctxtDOB.Text = lcdataclient.Rows(0).Item("Dob").ToString
                ctxtGender.Text = lcdataclient.Rows(0).Item("Gender").ToString
                ctxtMobile.Text = lcdataclient.Rows(0).Item("Mobile").ToString
                ctxtEmailID.Text = lcdataclient.Rows(0).Item("EmailId").ToString
                ctxtUCCCategory.Text = lcdataclient.Rows(0).Item("Acc_Type").ToString
                ' Set to the same number as mncomclnumber; this is the field that showdpdetails
                ' and Save read.
                mnNewCommonClientnumber = CInt(lcdataclient.Rows(0).Item("ncommonclientnumber").ToString)
                showdpdetails()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid with this client's qualifying DP rows. Each row gets a constant status 'A'
    ''' and an Update value of 0, so every reload starts with nothing ticked.
    ''' </summary>
    Private Sub showdpdetails()
        Dim lcSql As String = ""
        Dim lcbrowsesql As String = ""
        Dim lcdataclientdpdetails As New DataTable
        Try
            lcSql = ""
            lcbrowsesql = ""
            lcdataclientdpdetails = New DataTable
            lcSql = ""
            ' DECODE maps a DP id starting with "IN" to NSDL and any other prefix to CDSL.
            lcSql += " Select decode(substr(tblLDClDpDetails.cdpid,1,2),'IN','NSDL','CDSL') as Depository,tblLDClDpDetails.cdpid, tblLDClDpDetails.cdpcode,tblldcldpdetails.namount as namount , "
            lcSql += " tblLDClDpDetails.Cdefault,'A' as cstatus, to_date(tblLDClDpDetails.ddprecoverydate,'dd/mm/yyyy') as ""DDPRECOVERYDATE"",0 as ""CUPDATE"" , tblLDClDpDetails.CDPRECOVERYFLAG as ""CDPRECOVERYFLAG"" "
            lcSql += " from tblLDClDpDetails "
            lcSql += " where tblLDClDpDetails.ncommonclientnumber = " & mnNewCommonClientnumber & " "
            lcSql += " and tblLDClDpDetails.cdeleteflag<>'Y' "
            lcSql += " and tblLDClDpDetails.cpoagiven='Y' "
            lcSql += " and tblLDClDpDetails.CDPRECOVERYFLAG='N' "
            ' Rows are sorted on Cdefault in descending order, putting the higher default values
            ' at the top.
            lcSql += " order by tblLDClDpDetails.Cdefault desc "
            lcdataclientdpdetails = GetDataTable(lcSql)
            ' The data source and captions are set only when rows come back.
            If (Not lcdataclientdpdetails Is Nothing) Then
                If lcdataclientdpdetails.Rows.Count > 0 Then
                    Me.GrConDPdetails.DataSource = lcdataclientdpdetails.DefaultView
                    grvwDPdetails.BestFitColumns()
                    ' Columns are looked up by upper-case field names, so the query's column names
                    ' have to arrive in that case for these lookups to find them.
                    grvwDPdetails.Columns("DEPOSITORY").Caption = "Dep Id"
                    grvwDPdetails.Columns("CDPID").Caption = "DP Id"
                    grvwDPdetails.Columns("CDPCODE").Caption = "Client ID"
                    grvwDPdetails.Columns("NAMOUNT").Caption = "Amount"
                    grvwDPdetails.Columns("CDEFAULT").Caption = "Default"
                    grvwDPdetails.Columns("CSTATUS").Caption = "Status"
                    grvwDPdetails.Columns("DDPRECOVERYDATE").Caption = "Reco Dt"
                    grvwDPdetails.Columns("CUPDATE").Caption = "Update"
                    grvwDPdetails.Columns("CUPDATE").ColumnEdit = repochkld
                    ' Every column is made read-only first, and then Update is reopened. This
                    ' order leaves the Update tick as the only editable cell; reversing the two
                    ' steps would lock it too.
                    For lnctr As Integer = 0 To grvwDPdetails.Columns.Count - 1 Step 1
                        grvwDPdetails.Columns(lnctr).OptionsColumn.ReadOnly = True
                    Next
                    grvwDPdetails.Columns("CUPDATE").OptionsColumn.ReadOnly = False
                    grvwDPdetails.Columns("CDPRECOVERYFLAG").Caption = "Flag"
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sends every ticked row to the recovery procedure in one call. On success, the client is
    ''' reloaded from the database.
    ''' </summary>
    Private Sub frmDPRecovery_frmSave() Handles Me.frmSave
        Dim lcsql As String = ""
        Dim lcString As String = ""
        Dim larrInput As ArrayList
        Dim lcRefNumber As String
        Dim lnRowCount As Integer
        Try
            lcsql = ""
            lcString = ""
            ' Walks row handles 0 to RowCount-1, which covers the rows the view currently shows.
            For lnRowCount = 0 To grvwDPdetails.RowCount - 1
                If grvwDPdetails.GetRowCellValue(lnRowCount, "CUPDATE") = 1D Then
                    ' Each ticked row adds "CDPCODE~CDPID|". For example, two ticked rows give
                    ' "A1~IN01|B2~IN02|", and the trailing pipe is trimmed below.
                    lcString += grvwDPdetails.GetRowCellValue(lnRowCount, "CDPCODE").trim & "~" & grvwDPdetails.GetRowCellValue(lnRowCount, "CDPID").trim & "|"
                End If
            Next
            ' With no rows ticked, the user is told and the procedure is not called.
            If lcString = "" Then
                XtraMessageBox.Show("No details selected", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            lcString = lcString.TrimEnd("|")
            larrInput = New ArrayList
            With larrInput
                ' The entries are ¥-separated specs: the first is for the output value oresult,
                ' and the next two pass the client number and the pipe-joined pair list.
                .Add("oresult¥O¥C¥")
                .Add("incommonclientnumber¥I¥N¥" & mnNewCommonClientnumber)
                .Add("icdpdetails¥I¥C¥" & Trim(lcString))
            End With
            lcRefNumber = LD_ExecProcedure("ZENSATRO.sp_dprecovery", larrInput, gcUserId, gcUserPass, gcDataString(0), 1)
            ' The first two characters of the result are a status code, and the rest is the
            ' message shown in both branches. Only "99" leads to a reload. A result shorter than
            ' two characters makes Substring throw into the Catch.
            If lcRefNumber.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcRefNumber.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(lcRefNumber.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ' Re-reading the client rebuilds the grid from the database, so its rows and
                ' Update ticks reflect whatever the procedure changed.
                showClientDetails(ctxtUCCcode.Text)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same client list and branch filter as Browse, but through the search form, where
    ''' the user can filter on the fields named in SearchFiledsList.
    ''' </summary>
    Private Sub frmDPRecovery_frmFind() Handles Me.frmFind
        Dim lcClientCode As String
        Dim lcBrowsesql As String
        Try
            Dim LcFindfrm As New frmCommonSearch
            lcBrowsesql = ""
            lcBrowsesql += "select tblldcldetails.cterminalid as UCC, tblclmast.cclientname as cust_name,tblcldetails.cpannumber as PAN, "
            lcBrowsesql += " tblcldetails.ddateofbirth as Dob,decode(tblldcldetails.cgender,'M','MALE','F','FEMALE',' ') as Gender, "
            lcBrowsesql += " tblcldetails.cmobilenumber as Mobile,tblcldetails.cemailaddress as EmailId, "
            lcBrowsesql += " tblldcldpbank.cuccclientcategory as Acc_Type "
            lcBrowsesql += " from tblldcldetails, tblclmast, tblcldetails, tblldcldpbank "
            lcBrowsesql += " where tblldcldetails.ncommonclientnumber = tblclmast.ncommonclientnumber"
            lcBrowsesql += " and tblldcldetails.ncommonclientnumber = tblcldetails.ncommonclientnumber"
            lcBrowsesql += " and tblldcldetails.ncommonclientnumber = tblldcldpbank.ncommonclientnumber"
            lcBrowsesql += " and tblldcldetails.cfirmnumber = tblldcldpbank.cfirmnumber "
            lcBrowsesql += " and tblldcldetails.ncommonclientnumber in (Select ncommonclientnumber"
            lcBrowsesql += " from tblLDClDpDetails "
            lcBrowsesql += " where tblLDClDpDetails.cdeleteflag<>'Y' "
            lcBrowsesql += " and tblLDClDpDetails.cpoagiven='Y' "
            lcBrowsesql += " and tblLDClDpDetails.CDPRECOVERYFLAG='N') "
            If gLoginType = LoginType.Branch Then
                lcBrowsesql += Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            pHelpon = ""
            With LcFindfrm
                .pcColWidth = "100,200,100,100,200,200,100,100,300"
                .pcSearchFormCap = "Find : DP Recovery Details "
                .Height = 348
                .SearchSQL = lcBrowsesql
                .OrderBy = " Order by tblldcldetails.cterminalid"
                ' Entries are separated by ¥; each is a caption and a database column, joined by
                ' §.
                .SearchFiledsList = "UCC Code§tblldcldetails.cterminalid¥cust_name§tblclmast.cclientname¥PAN§tblcldetails.cpannumber¥Dob§tblcldetails.ddateofbirth¥Gender§tblldcldetails.cgender¥Mobile§tblcldetails.cmobilenumber¥EmailId§tblcldetails.cemailaddress¥Acc_Type§tblldcldpbank.cuccclientcategory"
                .ShowDialog(Me)
            End With
            ' The search form returns a ¥-separated row, and its first element is taken as the UCC
            ' to load.
            If Not LcFindfrm.pcSearchRetString = "" Then
                Dim lastring() As String
                lastring = Split(LcFindfrm.pcSearchRetString, "¥")
                mcclientcode = lastring(0).ToString
                moLdcommFunc.LD_ClearControls(Me)
                showClientDetails(mcclientcode.ToString)
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the current client without clearing the controls first, which also resets every
    ''' Update tick to 0. When the UCC box is blank, it does nothing.
    ''' </summary>
    Private Sub frmDPRecovery_frmRefresh() Handles Me.frmRefresh
        If ctxtUCCcode.Text.Trim <> "" Then
            showClientDetails(ctxtUCCcode.Text)
        End If
    End Sub
    ''' <summary>
    ''' When the Update column gets focus, the client name box is enabled and takes the input focus.
    ''' </summary>
    Private Sub grvwDPdetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwDPdetails.FocusedColumnChanged
        Dim lcfieldvalue As String
        Dim mnl_row_cnt As Integer = grvwDPdetails.FocusedRowHandle
        Try
            If e.FocusedColumn.FieldName = "CUPDATE" Then
                ctxtClientName.Enabled = True
                ctxtClientName.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking an Update cell gives focus back to the grid, so the checkbox can be toggled there.
    ''' </summary>
    Private Sub grvwDPdetails_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwDPdetails.RowCellClick
        If e.Column.FieldName = "CUPDATE" Then
            grvwDPdetails.Focus()
        End If
    End Sub

    Private Sub grvwDPdetails_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles grvwDPdetails.SelectionChanged

    End Sub

    Private Sub grvwDPdetails_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwDPdetails.ValidateRow
    End Sub
End Class
