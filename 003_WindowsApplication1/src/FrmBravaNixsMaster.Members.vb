Option Compare Text
''' <summary>
''' What the toolbar version of the derivatives market screen (FrmBravaNixsMaster.2.2, .3.2, .11) calls and no
''' file holds, written from its callers: the delegates of its toolbar events, the list behind the navigator
''' (the L&amp;D company rows of category FUTOPT over the link, as its Browse and Find read them), the record and
''' firm grid it shows, the lookups it fills, the save and delete through ZENSATRO.SP_BRAVANIXSMARKET (one call
''' per firm), and Escape's refresh.
''' </summary>
Partial Public Class FrmBravaNixsMaster
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmExitEventHandler()

    ''' <summary>The derivatives (company rows of category FUTOPT) in the order the navigator steps through them.</summary>
    Private Sub FillDataNavigator()
        Dim lcError As String = ""
        Dim lcQuery As String = ""
        lcQuery += " select c.firmnumber as ""Firm Number"",c.code as ""Code"",c.oowncode as ""Own Code"", c.multiplier as ""Multiplier"", c.instrutyp as ""Instrument Type"",c.nbaseunit as ""Base Unit"","
        lcQuery += " c.cunitofmeasurement as ""Unit of Measurement"",c.cunitoftrading as ""Unit of Trading"",c.ntradeablelot as ""Tradeable Lot"","
        lcQuery += " c.ngeneralnumerator as ""General Numarator"",c.ngenerlorviliaminator as ""General Denominator"",c.npricenumerator as ""Price Numerator"",c.foperiod as ""Period"","
        lcQuery += " c.npricedenominator as ""Price Denominator"",c.expirydate as ""Expiry Date"",c.demat as ""Demat"","
        lcQuery += " c.ccashsearchcode as ""Cash Search Code"",c.cbloombergcode as ""Bloom Berg Code"",c.ccusipcode as ""CUSIP"","
        lcQuery += " c.cseedolcode as ""Seedol"",c.creuterscode as ""Reuters"",c.cbondscrip as ""Exclude STT"",c.CSHORTNAME as ""Short Scrip Name"","
        lcQuery += " c.CEXCHANGETOKEN as ""Exch Token"",c.CCLEARINGCODE as ""Clearing Code"" from company@cmldlink c"
        lcQuery += " where c.category='FUTOPT    ' order by c.oowncode, c.firmnumber"
        moDataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)
        If moDataTable Is Nothing Then moDataTable = New DataTable
        dnFillDisplay.DataSource = moDataTable.DefaultView
    End Sub

    ''' <summary>Shows the derivative of that own code for that firm (the first firm's when none is given).</summary>
    Private Sub DisplayRecords(ByVal pcOwnCode As Object, ByVal pcFirmNumber As Object)
        Dim loRow = moDataTable.AsEnumerable().FirstOrDefault(Function(r) r("Own Code").ToString.Trim = Convert.ToString(pcOwnCode).Trim AndAlso
                                                               (Convert.ToString(pcFirmNumber) = "" OrElse r("Firm Number").ToString.Trim = Convert.ToString(pcFirmNumber).Trim))
        If loRow Is Nothing Then Exit Sub
        cTxtFoUnderlying.Text = loRow("Code").ToString.Trim
        cTxtSearchCode.Text = loRow("Own Code").ToString.Trim
        cTxtContractMul.Text = loRow("Multiplier").ToString.Trim
        LeInstrumentType.EditValue = loRow("Instrument Type").ToString.Trim
        cTxtBaseUnit.Text = loRow("Base Unit").ToString.Trim
        CcboUnitOfMeasurement.Text = loRow("Unit of Measurement").ToString.Trim
        CcboUnitofTrading.Text = loRow("Unit of Trading").ToString.Trim
        cTxtTradeableLot.Text = loRow("Tradeable Lot").ToString.Trim
        cTxtNumerator.Text = loRow("General Numarator").ToString.Trim
        cTxtDenom.Text = loRow("General Denominator").ToString.Trim
        cTxtNumPrice.Text = loRow("Price Numerator").ToString.Trim
        cTxtDPrice.Text = loRow("Price Denominator").ToString.Trim
        SpContractPeriod.Text = loRow("Period").ToString.Trim
        DtContractExpiry.EditValue = If(IsDBNull(loRow("Expiry Date")), Nothing, loRow("Expiry Date"))
        CcboCompulsoryDemat.Text = loRow("Demat").ToString.Trim
        LeCashSearchCode.EditValue = loRow("Cash Search Code").ToString.Trim
        cTxtBloomberg.Text = loRow("Bloom Berg Code").ToString.Trim
        cTxtCUSIP.Text = loRow("CUSIP").ToString.Trim
        cTxtSeedol.Text = loRow("Seedol").ToString.Trim
        cTxtReuters.Text = loRow("Reuters").ToString.Trim
        chkExcludeSTT.Checked = loRow("Exclude STT").ToString.Trim = "Y"
        ctxtShortScripName.Text = loRow("Short Scrip Name").ToString.Trim
        ctxtexchangetoken.Text = loRow("Exch Token").ToString.Trim
        ctxtClearingCode.Text = loRow("Clearing Code").ToString.Trim
        dnFillDisplay.Position = moDataTable.Rows.IndexOf(loRow)
    End Sub

    ''' <summary>Every firm, the ones that hold this own code ticked in the Select column.</summary>
    Private Sub GetFirmNumberGrid(ByVal pcOwnCode As Object, ByVal pcFirmNumber As Object)
        GetAllFirmNumber()
        For Each loFirm As DataRow In moDTFirmNumber.Rows
            loFirm("Select") = If(moDataTable.AsEnumerable().Any(Function(r) r("Own Code").ToString.Trim = Convert.ToString(pcOwnCode).Trim AndAlso
                                                                  r("Firm Number").ToString.Trim = loFirm("FirmNumber").ToString.Trim), 1, 0)
        Next
    End Sub

    ''' <summary>The firms (their names and numbers) in the firm grid, none ticked, and in the firm combo.</summary>
    Private Sub GetAllFirmNumber()
        Dim lcError As String = ""
        moAllFirm = LD_DataTable(" Select ldbo.tblfirmcreation.CFIRMNAME as ""Firm"", ldbo.tblfirmcreation.CUSERFIRMCODE as ""FirmNumber"" from ldbo.tblfirmcreation@cmldlink order by ldbo.tblfirmcreation.CUSERFIRMCODE ",
                                 gcUserId, gcUserPass, gcDataString(0), lcError)
        If moAllFirm Is Nothing Then moAllFirm = New DataTable
        moDTFirmNumber = New DataTable
        moDTFirmNumber.Columns.Add("Select", GetType(Decimal))
        ' The Select column holds 1 for a ticked firm, 0 for the others, as the firm grid's other versions set its check editor.
        RepositoryItemCheckEdit1.ValueChecked = 1D
        RepositoryItemCheckEdit1.ValueUnchecked = 0D
        moDTFirmNumber.Columns.Add("Firm", GetType(String))
        moDTFirmNumber.Columns.Add("FirmNumber", GetType(String))
        For Each loFirm As DataRow In moAllFirm.Rows
            moDTFirmNumber.Rows.Add(0D, loFirm("Firm").ToString.Trim, loFirm("FirmNumber").ToString.Trim)
        Next
        grConFirmNumber.DataSource = moDTFirmNumber
        With ChkCmbFirmName.Properties
            .DisplayMember = "Firm"
            .ValueMember = "FirmNumber"
            .DataSource = moAllFirm
        End With
    End Sub

    ''' <summary>The instrument types of the instrument master, and the cash search codes (the other company rows).</summary>
    Private Sub GetInstrumentType()
        Dim lcError As String = ""
        With LeInstrumentType.Properties
            .DisplayMember = "Instrument"
            .ValueMember = "Instrument"
            .DataSource = LD_DataTable(" Select distinct Instrument AS ""Instrument"" from INSTRUMENT_MASTER order by 1 ", gcUserId, gcUserPass, gcDataString(0), lcError)
        End With
        With LeCashSearchCode.Properties
            .DisplayMember = "Search Code"
            .ValueMember = "Search Code"
            .DataSource = LD_DataTable(" select distinct c.oowncode as ""Search Code"" from company@cmldlink c where c.category<>'FUTOPT    ' order by 1 ", gcUserId, gcUserPass, gcDataString(0), lcError)
        End With
    End Sub

    ''' <summary>The download codes of the derivative on each firm's exchange: Symbol, Sr and Code Type, one row a firm.</summary>
    Private Sub FillDerivativesGrid()
        moDTDerivatives = New DataTable
        moDTDerivatives.Columns.Add("Firm", GetType(String))
        moDTDerivatives.Columns.Add("Code Type", GetType(String))
        moDTDerivatives.Columns.Add("Symbol", GetType(String))
        moDTDerivatives.Columns.Add("Sr", GetType(String))
        For Each loFirm As DataRow In moAllFirm.Rows
            moDTDerivatives.Rows.Add(loFirm("Firm").ToString.Trim, "", "", "")
        Next
        grConDerivativesMaster.DataSource = moDTDerivatives
    End Sub

    ''' <summary>
    ''' Saves (Mcuact "I" or "U") or deletes ("D") the shown derivative: once for each firm ticked in the firm grid,
    ''' or, for a delete from all firms, for each firm that holds it. Then the list is read again.
    ''' </summary>
    Private Sub GetProcedureDetails()
        Dim loFirms As New List(Of String)
        For Each loFirm As DataRow In moDTFirmNumber.Rows
            If (Mcuact = "D" AndAlso lcDeleteRow <> "7") OrElse Val(loFirm("Select").ToString) = 1 Then loFirms.Add(loFirm("FirmNumber").ToString)
        Next
        If loFirms.Count = 0 Then
            XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO - Derivatives Market")
            Exit Sub
        End If
        Dim lcResult As String = ""
        For Each lcFirm In loFirms
            Dim loParam As New ArrayList
            With loParam
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & Mcuact)
                .Add("icfirmnumber¥I¥C¥" & lcFirm)
                .Add("icowncode¥I¥C¥" & cTxtSearchCode.Text.Trim)
                .Add("inmultiplier¥I¥N¥" & cTxtContractMul.Text.Trim)
                .Add("icinstrutyp¥I¥C¥" & LeInstrumentType.Text.Trim)
                .Add("inbaseunit¥I¥N¥" & cTxtBaseUnit.Text.Trim)
                .Add("icunitofmeasurement¥I¥C¥" & CcboUnitOfMeasurement.Text.Trim)
                .Add("icunitoftrading¥I¥C¥" & CcboUnitofTrading.Text.Trim)
                .Add("intradeablelot¥I¥N¥" & cTxtTradeableLot.Text.Trim)
                .Add("ingeneralnumerator¥I¥N¥" & cTxtNumerator.Text.Trim)
                .Add("ingeneraldenominator¥I¥N¥" & cTxtDenom.Text.Trim)
                .Add("inpricenumerator¥I¥N¥" & cTxtNumPrice.Text.Trim)
                .Add("inpricedenominator¥I¥N¥" & cTxtDPrice.Text.Trim)
                .Add("inperiod¥I¥N¥" & SpContractPeriod.Text.Trim)
                .Add("idexpirydate¥I¥C¥" & If(DtContractExpiry.Text = "", "", DtContractExpiry.DateTime.ToString("dd-MMM-yyyy")))
                .Add("icdemat¥I¥C¥" & CcboCompulsoryDemat.Text.Trim)
                .Add("iccashsearchcode¥I¥C¥" & LeCashSearchCode.Text.Trim)
                .Add("icbloombergcode¥I¥C¥" & cTxtBloomberg.Text.Trim)
                .Add("iccusipcode¥I¥C¥" & cTxtCUSIP.Text.Trim)
                .Add("icseedolcode¥I¥C¥" & cTxtSeedol.Text.Trim)
                .Add("icreuterscode¥I¥C¥" & cTxtReuters.Text.Trim)
                .Add("icbondscrip¥I¥C¥" & If(chkExcludeSTT.Checked, "Y", "N"))
                .Add("icfounderlying¥I¥C¥" & cTxtFoUnderlying.Text.Trim)
                .Add("icshortname¥I¥C¥" & ctxtShortScripName.Text.Trim)
                .Add("icexchangetoken¥I¥C¥" & ctxtexchangetoken.Text.Trim)
                .Add("icclearingcode¥I¥C¥" & ctxtClearingCode.Text.Trim)
            End With
            lcResult = LD_ExecProcedure("ZENSATRO.SP_BRAVANIXSMARKET", loParam, gcUserId, gcUserPass, gcDataString(0), 1)
            If lcResult.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - Derivatives Market")
                Exit Sub
            End If
        Next
        XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - Derivatives Market")
        Dim lcOwnCode = cTxtSearchCode.Text.Trim
        lcDeleteRow = ""
        GetRefresh()
        If Mcuact <> "D" Then
            DisplayRecords(lcOwnCode, loFirms(0))
            GetFirmNumberGrid(lcOwnCode, Nothing)
        End If
        Mcuact = ""
    End Sub

    ''' <summary>Drops what is being entered: the list is read again and its first derivative shown, read-only.</summary>
    Private Sub GetRefresh()
        moldCommanFunction.LD_ClearControls(Me)
        moldCommanFunction.LD_EnableChange(Me, False)
        moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
        GrVwFirmNumber.OptionsBehavior.Editable = False
        grVwDerivativesMast.OptionsBehavior.Editable = False
        dnFillDisplay.Enabled = True
        FillDataNavigator()
        If moDataTable.Rows.Count > 0 Then
            DisplayRecords(moDataTable.Rows(0)("Own Code"), moDataTable.Rows(0)("Firm Number"))
            GetFirmNumberGrid(moDataTable.Rows(0)("Own Code"), Nothing)
        End If
    End Sub
End Class
