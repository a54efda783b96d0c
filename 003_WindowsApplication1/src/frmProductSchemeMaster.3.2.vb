' Shows, adds and edits product scheme records, each with a header and five detail grids. On load
' the form locks every control and shows the first row of moDatatable. Browse shows a chosen code
' the same way: DisplayRecords fills the header from one query row and FillGridDetails fills the
' grids. Add and Edit first pass a role check, then set mCucat to "I" or "U", unlock the controls
' and grids, and load the grid lookups. fillgrvwdetails flattens the five grids into delimited
' class-level strings. Option Compare Text makes every string comparison here case-insensitive,
' including the toolbar name checks.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the header controls from the first row returned for the given code and leaves the
    ''' grids to FillGridDetails, so callers run both.
    ''' </summary>
    Private Sub DisplayRecords(ByVal lcProductcode As String)
        Dim lcSelect, lcOwner As String
        Dim loDatatable As DataTable
        Try
            lcSelect = "" : lcOwner = ""
            ' Under Visual Basic string comparison Nothing equals an empty string, so an empty
            ' code also exits here without querying.
            If lcProductcode = Nothing Then Exit Sub

            lcSelect = ""
            lcSelect += " select Cproductcode , Cproductname ,Nvalidityperiod , Dfromdate ,Denddate ,"
            lcSelect += "  Nsubscriptionamount, Caccounttype, Cfirmtype, Nreversalflag, Nsendtomarginschedular "
            ' Each apostrophe is doubled so a code that contains one still forms a single SQL
            ' literal.
            lcSelect += " from tblProductscheme@cmldlink where Cproductcode = '" & Replace(lcProductcode, "'", "''") & "' "
            loDatatable = LD_DataTable(lcSelect, gcUserId, gcUserPass, gcDataString(0), lcOwner)
            ' If no row is found, the controls keep whatever they showed before.
            If loDatatable Is Nothing Then Exit Sub
            If loDatatable.Rows.Count = 0 Then
                Exit Sub
            End If
            ctxtProductCode.Text = Trim(loDatatable(0).Item("Cproductcode").ToString)
            ctxtProductName.Text = Trim(loDatatable(0).Item("Cproductname").ToString)
            leAccountType.EditValue = loDatatable(0).Item("Caccounttype").ToString().Trim
            lefirmType.EditValue = loDatatable(0).Item("Cfirmtype").ToString().Trim
            ' A DBNull amount becomes empty text, and the checkbox below records whether an amount
            ' exists at all.
            ntxtSubscription.Text = loDatatable(0).Item("Nsubscriptionamount").ToString
            If IsDBNull(loDatatable(0).Item("Nsubscriptionamount")) Then
                chkSubscription.Checked = False
            Else
                chkSubscription.Checked = True
            End If
            ' The validity period, From date and To date are copied as returned, so a DBNull value
            ' reaches the editors unchanged.
            ctxtValidityPeriod.Text = CType(loDatatable(0).Item("Nvalidityperiod"), String)
            ddpFromdate.EditValue = loDatatable(0).Item("Dfromdate")
            ddpTodate.EditValue = loDatatable(0).Item("Denddate")
            ' Only the value 1 checks the box; any other number leaves it unchecked.
            If loDatatable(0).Item("Nreversalflag") = 1 Then
                chkReversal.Checked = True
            Else
                chkReversal.Checked = False
            End If

            If loDatatable(0).Item("Nsendtomarginschedular") = 1 Then
                chkSendToMargin.Checked = True
            Else
                chkSendToMargin.Checked = False
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Flattens the five detail grids into the class-level strings lcPlatform, lcDpscheme,
    ''' lcCharges, lcEmail and lcSms. Each row becomes trimmed fields joined by "~", and "~|" ends
    ''' the row. For example, a platform row with values 1, ONLINE, P1 and 50 becomes
    ''' "1~ONLINE~P1~50~|". Each string is reset first, so a grid with no rows yields an empty
    ''' string.
    ''' </summary>
    Sub fillgrvwdetails()

        Dim grvwPlatform As GridView = grvwTradePlatform
        lcPlatform = ""
        Dim lnIteratorplatform As Integer
        For lnIteratorplatform = 0 To grvwPlatform.RowCount - 1
            lcPlatform += grvwPlatform.GetRowCellValue(lnIteratorplatform, "NSELECT").ToString.Trim & "~"
            lcPlatform += grvwPlatform.GetRowCellValue(lnIteratorplatform, "CACCOUNTTYPE").ToString.Trim & "~"
            lcPlatform += grvwPlatform.GetRowCellValue(lnIteratorplatform, "CPLATFORMCODE").ToString.Trim & "~"
            lcPlatform += grvwPlatform.GetRowCellValue(lnIteratorplatform, "NCHARGEAMOUNT").ToString.Trim & "~|"
        Next lnIteratorplatform

        Dim grvwDPschemes As GridView = grvwDpscheme
        lcDpscheme = ""
        Dim lnIteratorDp As Integer
        For lnIteratorDp = 0 To grvwDPschemes.RowCount - 1
            lcDpscheme += grvwDPschemes.GetRowCellValue(lnIteratorDp, "NSELECT").ToString.Trim & "~"
            lcDpscheme += grvwDPschemes.GetRowCellValue(lnIteratorDp, "CACCOUNTTYPE").ToString.Trim & "~"
            lcDpscheme += grvwDPschemes.GetRowCellValue(lnIteratorDp, "CDPSCHEME").ToString.Trim & "~"
            lcDpscheme += grvwDPschemes.GetRowCellValue(lnIteratorDp, "NCHARGEAMOUNT").ToString.Trim & "~|"
        Next

        ' Charge rows carry six fields, with the description and the inclusive flag; the other
        ' grids carry four or five.
        Dim grvwCharges As GridView = grvwCharge
        lcCharges = ""
        Dim lnItrateCharge As Integer
        For lnItrateCharge = 0 To grvwCharges.RowCount - 1
            lcCharges += grvwCharges.GetRowCellValue(lnItrateCharge, "NSELECT").ToString.Trim & "~"
            lcCharges += grvwCharges.GetRowCellValue(lnItrateCharge, "CACCOUNTTYPE").ToString.Trim & "~"
            lcCharges += grvwCharges.GetRowCellValue(lnItrateCharge, "CCHARGESCODE").ToString.Trim & "~"
            lcCharges += grvwCharges.GetRowCellValue(lnItrateCharge, "CCHARGESDESCRIPTION").ToString.Trim & "~"
            lcCharges += grvwCharges.GetRowCellValue(lnItrateCharge, "NCHARGEAMOUNT").ToString.Trim & "~"
            lcCharges &= grvwCharges.GetRowCellValue(lnItrateCharge, "NINCLUSIVE").ToString.Trim & "~|"
        Next


        ' Email and SMS rows use the same five columns, so both strings share one layout.
        Dim grvwEmails As GridView = grvwEmail
        lcEmail = ""
        Dim lnItrateEmail As Integer
        For lnItrateEmail = 0 To grvwEmails.RowCount - 1
            lcEmail += grvwEmails.GetRowCellValue(lnItrateEmail, "NSELECT").ToString.Trim & "~"
            lcEmail += grvwEmails.GetRowCellValue(lnItrateEmail, "CEMAILSMSSCHEME").ToString.Trim & "~"
            lcEmail += grvwEmails.GetRowCellValue(lnItrateEmail, "NDURATION").ToString.Trim & "~"
            lcEmail += grvwEmails.GetRowCellValue(lnItrateEmail, "NCHARGEAMOUNT").ToString.Trim & "~"
            lcEmail += grvwEmails.GetRowCellValue(lnItrateEmail, "NINCLUSIVE").ToString.Trim & "~|"
        Next


        Dim grvwSmss As GridView = grvwSms
        lcSms = ""
        Dim lnItrateSms As Integer
        For lnItrateSms = 0 To grvwSmss.RowCount - 1
            lcSms += grvwSmss.GetRowCellValue(lnItrateSms, "NSELECT").ToString.Trim & "~"
            lcSms += grvwSmss.GetRowCellValue(lnItrateSms, "CEMAILSMSSCHEME").ToString.Trim & "~"
            lcSms += grvwSmss.GetRowCellValue(lnItrateSms, "NDURATION").ToString.Trim & "~"
            lcSms += grvwSmss.GetRowCellValue(lnItrateSms, "NCHARGEAMOUNT").ToString.Trim & "~"
            lcSms += grvwSmss.GetRowCellValue(lnItrateSms, "NINCLUSIVE").ToString.Trim & "~|"
        Next


    End Sub

    ''' <summary>
    ''' Builds the firm type lookup from four constant rows selected from dual, the first time the
    ''' editor's handle is created.
    ''' </summary>
    Private Sub lefirmType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefirmType.HandleCreated
        Dim lselect As String = ""
        Dim lcOwner As String = ""
        Try
            With lefirmType
                ' The DataSource check stops a recreated handle from adding the FIRMYYPE column a
                ' second time.
                If .Properties.DataSource Is Nothing Then
                    lselect += "Select 'EQUITY' as ""FIRMYYPE"" from dual union all select 'COMMODITY' as ""FIRMYYPE"" from dual union all select 'CURRENCY-DERIVATIVE' as ""FIRMYYPE"" from dual union all select 'DEPOSITORY' as ""FIRMYYPE"" from dual"
                    .Properties.DataSource = LD_DataTable(lselect, gcUserId, gcUserPass, gcDataString(0), lcOwner).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("FIRMYYPE", 15))
                    ' DisplayMember and ValueMember must match the column alias in the query, so
                    ' the stored value is the text itself.
                    .Properties.DisplayMember = "FIRMYYPE"
                    .Properties.ValueMember = "FIRMYYPE"
                    .Properties.ShowPopupShadow = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the account type lookup the same way, with the two fixed rows ONLINE and OFFLINE.
    ''' </summary>
    Private Sub leAccountType_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leAccountType.HandleCreated
        Dim lselect As String = ""
        Dim lcOwner As String = ""
        Try
            With leAccountType
                If .Properties.DataSource Is Nothing Then
                    lselect += "Select 'ONLINE' as ""ACCOUNTTYPE"" from dual union all select 'OFFLINE' as ""ACCOUNTTYPE"" from dual "
                    .Properties.DataSource = LD_DataTable(lselect, gcUserId, gcUserPass, gcDataString(0), lcOwner).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("ACCOUNTTYPE", 10))
                    .Properties.DisplayMember = "ACCOUNTTYPE"
                    .Properties.ValueMember = "ACCOUNTTYPE"
                    .Properties.ShowPopupShadow = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub frmProductSchemeMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Sets up the toolbar, shows the first record and starts the form in read-only mode.
    ''' </summary>
    Private Sub frmProductSchemeMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0 : Me.Left = 0
        Try
            Dim laButtons As ArrayList
            laButtons = New ArrayList
            Dim lcFormName As String : lcFormName = ""

            With laButtons
                ' The & before a letter marks that button's keyboard accelerator.
                .Add("&Add$0")
                .Add("&Edit$1")
                .Add("&Delete$2")
                .Add("&Save$3")
                .Add("&Browse$5")
                .Add("E&xit$7")
            End With
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, laButtons)

            ' Runs before the row check because that check reads moDatatable.
            FillDNFillDisplay()

            If moDatatable.Rows.Count <> 0 Then
                ' The first column of the first row is used as the product code for both the
                ' header and the grids.
                DisplayRecords(moDatatable.Rows(0).Item(0))
                FillGridDetails(moDatatable.Rows(0).Item(0))
            End If

            SetGridFeatures(grvwTradePlatform)
            SetGridFeatures(grvwDpscheme)
            SetGridFeatures(grvwCharge)
            SetGridFeatures(grvwEmail)
            SetGridFeatures(grvwSms)

            ' Every editor and grid starts locked; Add and Edit unlock them.
            ctxtProductCode.Enabled = False
            ctxtProductName.Enabled = False
            ctxtValidityPeriod.Enabled = False
            ntxtSubscription.Enabled = False
            leAccountType.Enabled = False
            lefirmType.Enabled = False
            chkReversal.Enabled = False
            chkSendToMargin.Enabled = False
            chkSubscription.Enabled = False
            ddpFromdate.Enabled = False
            ddpTodate.Enabled = False
            grvwTradePlatform.OptionsBehavior.Editable = False
            grvwDpscheme.OptionsBehavior.Editable = False
            grvwCharge.OptionsBehavior.Editable = False
            grvwEmail.OptionsBehavior.Editable = False
            grvwSms.OptionsBehavior.Editable = False

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the common browse dialog over all product codes and shows the code the user picks.
    ''' </summary>
    Private Sub frmProductSchemeMaster_frmBrowse() Handles Me.frmBrowse
        Dim loBrowse As FrmCommonBrowse
        Try
            loBrowse = New FrmCommonBrowse

            Dim lcSqlCond As String = ""
            ' The linked table is given the alias tblProductscheme so that the ORDER BY can refer
            ' to it.
            lcSqlCond += " Select Cproductcode from tblProductscheme@cmldlink " _
                             & " tblProductscheme  Order by tblProductscheme.Cproductcode "

            With loBrowse
                .pcBrowFormCap = "Browse :Product Scheme Master Details"
                .Width = Me.Width
                .grvwBrowse.OptionsView.ColumnAutoWidth = True
                .pcBrowQuery = lcSqlCond
                .pcBrowseInputString = "Cproductcode"
                .ShowDialog(Me)
                ' A cancelled or empty choice leaves the current record on screen.
                If .pcBrowRetString = String.Empty Then Exit Sub

                DisplayRecords(loBrowse.pcBrowRetString)
                FillGridDetails(loBrowse.pcBrowRetString)
                ' Moves the navigator to the position the dialog reports, so it follows the
                ' displayed record.
                dnFillDisplay.Position = .pnNetPosition
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a blank record for insert; the role check runs first and exits without changing
    ''' anything if it fails.
    ''' </summary>
    Private Sub frmProductSchemeMaster_frmAdd() Handles Me.frmAdd
        Dim loItem As Object

        If Checkrole("CREATEPRODUCTSCHEMEMASTER", "Product Scheme Master Add") = False Then
            Exit Sub
        End If

        Try
            ' Clearing comes before the defaults below, so today's dates and the unchecked boxes
            ' are not wiped.
            moLdcommFunc.LD_ClearControls(Me)
            ddpFromdate.DateTime = Date.Today
            ddpTodate.DateTime = Date.Today
            chkReversal.Checked = False
            chkSendToMargin.Checked = False
            chkSubscription.Checked = False
            mCucat = "I"
            moLdcommFunc.LD_EnableChange(Me, True)

            grvwTradePlatform.OptionsBehavior.Editable = True
            grvwDpscheme.OptionsBehavior.Editable = True
            grvwCharge.OptionsBehavior.Editable = True
            grvwEmail.OptionsBehavior.Editable = True
            grvwSms.OptionsBehavior.Editable = True

            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

            ' The late-bound loop disables the toolbar item named Exit while the new record is
            ' being entered.
            For Each loItem In brMainMenu.Items
                If loItem.name = "Exit" Then
                    loItem.enabled = False
                End If
            Next


            ' Loads the lookup editors for each of the five grids, keyed by name.
            SetRepoGridLookupEdit("ProductTradeplatform")
            SetRepoGridLookupEdit("ProductDpscheme")
            SetRepoGridLookupEdit("Productchargecode")
            SetRepoGridLookupEdit("ProductEmail")
            SetRepoGridLookupEdit("ProductSms")

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the shown record to update mode after the modify-role check.
    ''' </summary>
    Private Sub frmProductSchemeMaster_frmEdit() Handles Me.frmEdit
        Dim loItem As Object

        If Checkrole("MODIFYPRODUCTSCHEMEMASTER", "Product Scheme Master Edit") = False Then
            Exit Sub
        End If

        Try
            ' Edit only proceeds when moDatatable has rows; otherwise it only shows a message and
            ' changes nothing.
            If moDatatable.Rows.Count > 0 Then
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                ' The product code stays locked during an update while every other control is
                ' re-enabled.
                ctxtProductCode.Enabled = False
                grvwTradePlatform.OptionsBehavior.Editable = True
                grvwDpscheme.OptionsBehavior.Editable = True
                grvwCharge.OptionsBehavior.Editable = True
                grvwEmail.OptionsBehavior.Editable = True
                grvwSms.OptionsBehavior.Editable = True
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each loItem In brMainMenu.Items
                    If loItem.name = "Exit" Then
                        loItem.enabled = False
                    End If
                Next

            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("No Product Scheme Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
