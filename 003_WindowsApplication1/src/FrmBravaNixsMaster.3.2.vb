' Handles the toolbar, navigator and grid events of the derivatives master form. Toolbar clicks
' raise form events such as frmSave or frmDelete, and the handlers below validate input, set
' Mcuact ("D", "U", or "I" elsewhere) and then call GetProcedureDetails, which reads that flag.
' The records come from moDataTable: the navigator walks it by index, and DisplayRecords and
' GetFirmNumberGrid redraw the form for an own code and firm number pair. Delete keeps lcDeleteRow
' between clicks, so a firm-wise delete takes two Delete clicks. Option Compare Text makes every
' string comparison here ignore case.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Needs the delete role. The message box result is stored in a String, which holds its number:
    ''' Yes becomes "6", No "7" and Cancel "2". Yes deletes the record at once. No stores "7" in
    ''' lcDeleteRow and unlocks the Select column of the firm grid. The next Delete click then skips
    ''' the prompt and deletes straight away, using whatever rows the user selected.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_frmDelete() Handles Me.frmDelete
        Try

            If Checkrole("BravaNixsMarketDel", " ") = True Then
                If lcDeleteRow = "7" Then

                    Mcuact = "D"
                    GetProcedureDetails()
                Else
                    Dim lcDelete As String = XtraMessageBox.Show("Do You want to Delete this Record from all Firms ?", "ZENSATRO - Derivatives Market", System.Windows.Forms.MessageBoxButtons.YesNoCancel)

                    ' The String is compared as a number here, so "6" = 6 holds for Yes.
                    If lcDelete = 6 Then
                        Mcuact = "D"

                        GetProcedureDetails()
                    ElseIf lcDelete = 7 Then

                        ' Keeping "7" is what lets the check at the top of this method take the
                        ' direct delete path on the next click.
                        lcDeleteRow = lcDelete
                        If XtraMessageBox.Show("Select Row From Firm Grid", "ZENSATRO - Derivatives Market", System.Windows.Forms.MessageBoxButtons.OK) = DialogResult.OK Then
                            GrVwFirmNumber.OptionsBehavior.Editable = True
                            GrVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = True
                            grConFirmNumber.DataSource = moDTFirmNumber
                        Else
                            Exit Sub
                        End If

                    ElseIf lcDelete = 2 Then
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Needs the edit role. It switches the form into update mode: the firm grid becomes editable
    ''' except for its Firm column, and the derivatives grid becomes editable too.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_frmEdit() Handles Me.frmEdit
        Try
            If Checkrole("BravaNixsMarketEdit", " ") = True Then

                GrVwFirmNumber.OptionsBehavior.Editable = True
                GrVwFirmNumber.Columns("Firm").OptionsColumn.AllowEdit = False
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Edit")
                moldCommanFunction.LD_EnableChange(Me, True)
                ' Set before GetInstrumentType, because LeInstrumentType_EditValueChanged only
                ' enables or disables fields while Mcuact is "I" or "U".
                Mcuact = "U"
                ' Turns off the Exit button so the form cannot be closed in the middle of an edit
                ' from the toolbar.
                For Each item In LDBarManager.Items
                    If item.name = "Exit" Then
                        item.Enabled = False
                    End If
                Next
                GetInstrumentType()
                ' The navigator, search code and firm selector are locked so the record being
                ' edited cannot be switched.
                dnFillDisplay.Enabled = False
                ChkCmbFirmName.Focus()
                cTxtSearchCode.Enabled = False
                ChkCmbFirmName.Enabled = False
                grVwDerivativesMast.OptionsBehavior.Editable = True
                FillDerivativesGrid()
            End If

        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Exports GrVwExcelDerivatives, the hidden grid filled at Load with every company row. It does
    ''' not export the record on screen.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_frmExcel() Handles Me.frmExcel
        Try

            FrmSpreadSheet.ShowDocument(GrVwExcelDerivatives, Me, True, Nothing, Nothing, False, False, False)

        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' mbClose is set before Close so the flag is already true when the close runs. The menu
    ''' entries turned back on are the same ones frmMenu can open.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show(" Do You want to Exit this Form ?", "ZENSATRO - Derivatives Market", System.Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                mbClose = True
                With frmMenu

                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True

                    .mnubravaNixsMaster.Enabled = True

                End With
                Me.Close()
            End If

        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' The search lists firm number and own code for company rows whose category is the padded
    ''' literal shown. The text must match the stored fixed-width value.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_frmFind() Handles Me.frmFind
        Try
            Dim lcSearchSql As String = ""
            Dim lcArray As String()
            Dim loSearch As New frmCommonSearch
            lcSearchSql = lcSearchSql & " SELECT company.firmnumber as ""Firm Number"",company.oowncode as ""Own Code"" from company@cmldlink  where company.category='FUTOPT    '"
            With loSearch
                .pcSearchFormCap = " Find : Derivatives Master "
                .StartPosition = FormStartPosition.CenterScreen
                .SearchSQL = lcSearchSql
                ' Each entry pairs a caption with a column, split by §. Entries are split by ¥.
                .SearchFiledsList = "Firm Number§company.firmnumber¥Own Code§company.oowncode"
                .ShowDialog()
            End With
            ' The returned string follows the query's column order. Element 0 is the firm number
            ' and element 1 the own code, so the calls below pass own code first. A cancelled
            ' search returns "", and the If stops lcArray(1) from being read.
            lcArray = Split(loSearch.pcSearchRetString, "¥")
            If loSearch.pcSearchRetString <> "" Then
                DisplayRecords(lcArray(1), lcArray(0))
                GetFirmNumberGrid(lcArray(1), lcArray(0))
            End If
            ' Runs whether or not a row was chosen, so the navigator always jumps to the position
            ' the search form reports.
            dnFillDisplay.Position = loSearch.pnNetPosition
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try

    End Sub
    ''' <summary>
    ''' Checks run in a fixed order after the user confirms. The first one that fails shows a
    ''' tooltip on its control and stops the save.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_frmSave() Handles Me.frmSave
        Try
            If XtraMessageBox.Show("Do you want to save this Record ?", "ZENSATRO - Derivatives Market", MessageBoxButtons.YesNo) = DialogResult.Yes Then

                If cTxtSearchCode.Text = "" Then

                    moCCMToolTipCtrl.ShowToolTip(cTxtSearchCode, "Underlying Search Code cannot be Left Empty.", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf cTxtContractMul.Text = "" Or Val(cTxtContractMul.Text) <= 0 Then

                    moCCMToolTipCtrl.ShowToolTip(cTxtContractMul, "Underlying Multiplier cannot be Less than or Equal to Zero", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf DtContractExpiry.Text = "" Then

                    moCCMToolTipCtrl.ShowToolTip(DtContractExpiry, "Contract Expiry Date cannot be Left Blank", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf SpContractPeriod.Text = "" Then
                    moCCMToolTipCtrl.ShowToolTip(SpContractPeriod, "Contract Period should be greater than Zero", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub

                ElseIf LeCashSearchCode.Text = "" Then

                    moCCMToolTipCtrl.ShowToolTip(LeCashSearchCode, "Company Search Code cannot be Left Empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub


                ElseIf LeInstrumentType.Text = "" Then

                    moCCMToolTipCtrl.ShowToolTip(LeInstrumentType, "Instrument Type cannot be left blank ", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    Exit Sub

                Else

                    Dim lcChkTempsr As String = ""
                    Dim lcChkSymbol As String = ""
                    Dim lbPartialRow As Boolean = False
                    Dim lci As Integer
                    ' Every row of the derivatives grid is read, and its Symbol and Sr texts are
                    ' added to two running strings. Either string ends up empty only when that
                    ' column is blank in every row.
                    For lci = 0 To grVwDerivativesMast.RowCount - 1
                        lcChkSymbol = lcChkSymbol & grVwDerivativesMast.GetRowCellValue(lci.ToString(), "Symbol").ToString.Trim
                        lcChkTempsr = lcChkTempsr & grVwDerivativesMast.GetRowCellValue(lci.ToString(), "Sr").ToString.Trim
                        If (grVwDerivativesMast.GetRowCellValue(lci.ToString(), "Symbol").ToString.Trim = "") <> (grVwDerivativesMast.GetRowCellValue(lci.ToString(), "Sr").ToString.Trim = "") Then
                            lbPartialRow = True
                        End If

                    Next
                    Dim lcvalLen As Integer
                    ' These download-code checks run only when the focused row's Code Type is
                    ' "Multiple". For any other type, the save goes straight to
                    ' GetProcedureDetails.
                    If grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "Code Type").ToString.Trim = "Multiple" Then

                        ' Both columns blank means no exchange has a download code. Only one of
                        ' them blank, or any row with only one of them filled, means the codes
                        ' are incomplete.
                        If lcChkSymbol = "" And lcChkTempsr = "" Then

                            XtraMessageBox.Show("Underlying download code is not specified for any of the exchanges", "ZENSATRO - Derivatives Market")
                            Exit Sub
                        ElseIf lcChkSymbol = "" Or lcChkTempsr = "" Or lbPartialRow Then

                            XtraMessageBox.Show("Invalid Download Code specified for the Underlying", "ZENSATRO - Derivatives Market")
                            Exit Sub
                        Else

                            ' Only the focused row's Sr is checked for length. Its length is
                            ' compared as a number, so "123" (length 3) is refused and "12"
                            ' passes.
                            lcvalLen = grVwDerivativesMast.GetRowCellValue(grVwDerivativesMast.FocusedRowHandle, "Sr").ToString.Trim.Length
                            If lcvalLen.ToString > 2 Then
                                moCCMToolTipCtrl.ShowToolTip("Series should 2 digit long. ", grVwDerivativesMast, grVwDerivativesMast.FocusedRowHandle, grVwDerivativesMast.Columns("Sr"), System.Drawing.SystemIcons.Exclamation.ToBitmap)

                                ' Focus returns to the Sr cell of that row with its editor open,
                                ' so the user can fix the value at once.
                                grVwDerivativesMast.SelectRow(grVwDerivativesMast.FocusedRowHandle)
                                grVwDerivativesMast.FocusedColumn = grVwDerivativesMast.Columns("Sr")
                                grVwDerivativesMast.ShowEditor()
                                Exit Sub
                            End If
                        End If
                    End If
                    GetProcedureDetails()

                End If
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub


    ''' <summary>
    ''' Escape resets the form through GetRefresh. F1 opens the ZENSATRO.chm help file from the
    ''' application's startup folder.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try
            If e.KeyCode = Keys.Escape Then
                GetRefresh()
            End If
            If e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "")
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Builds the toolbar and fills the navigator. If moDataTable has any rows, it shows the first
    ''' record, then disables the editable controls until Add or Edit.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Left = 0
            Top = 0

            Dim lcContainer As ArrayList = New ArrayList()

            ' Each entry is a caption and a position split by $. The & marks the caption's
            ' access-key letter.
            lcContainer.Add("&Add$0")
            lcContainer.Add("&Edit$1")
            lcContainer.Add("&Delete$2")
            lcContainer.Add("&Save$3")
            lcContainer.Add("Ex&cel$4")
            lcContainer.Add("&Find$5")
            lcContainer.Add("&Browse$6")
            lcContainer.Add("E&xit$7")

            moLdToolBar.LD_ToolBar(Me, LDBarManager, MainBar, lcContainer)
            moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            GrVwFirmNumber.OptionsBehavior.Editable = False
            FillDataNavigator()

            If moDataTable.Rows.Count > 0 Then

                ' Called with Nothing as the firm number, while DisplayRecords gets both values
                ' from row 0.
                GetFirmNumberGrid(moDataTable.Rows(0)("Own Code"), Nothing)
                DisplayRecords(moDataTable.Rows(0)("Own Code"), moDataTable.Rows(0)("Firm Number"))
            End If
            LeInstrumentType.SelectedText = 1
            GetInstrumentType()
            moldCommanFunction.LD_EnableChange(Me, False)

            Dim lcQuery As String = ""
            Dim lcerror As String = ""
            ' Reads every company row through the cmldlink database link into
            ' GrConExcelDerivatives. That grid is the source for the Excel export.
            lcQuery = lcQuery & " select c.firmnumber as ""Firm Number"",c.code as ""Code"",c.fibsacct as ""Fibs Acct"",c.oowncode as ""Own Code"","
            lcQuery = lcQuery & " c.facevalue as ""Face Value"", c.marklot as ""Mark Lot"", c.bookdate as ""Book Date"", c.recorddate as ""Record Date"", c.cut_date as ""Cut Date"", c.dividend as ""Dividend"", c.right1 as ""Right1"","
            lcQuery = lcQuery & " c.right2 as ""Right2"", c.bonus1 as ""Bonus1"", c.bonus2 as ""Bonus2"", c.rate as ""Rate"", c.premium as ""Premium"", c.corporateaction as ""Corporate Action"", c.demat as ""Demat"","
            lcQuery = lcQuery & " c.instrutyp as ""Instrut Type"", c.category as ""Category"", c.multiplier as ""Multiplier"", c.expirydate as ""Expiry Date"", c.foperiod as ""FoPeriod"", c.ccashsearchcode as ""Cash Search Code"","
            lcQuery = lcQuery & " c.nhaircut as ""Hair Cut"", c.nvalfactor AS  ""val Factor"", c.nbaseunit as ""Base Unit"", c.cunitofmeasurement as ""Unit of Measurement"", c.cunitoftrading as ""Unit of Trading"","
            lcQuery = lcQuery & " c.nissuesize as ""Issue Size"", c.cbondscrip as ""Bond Scrip"", c.ntradeablelot as ""Tradeable Lot"","
            lcQuery = lcQuery & " c.npricenumerator as ""Price Numerator"", c.npricedenominator as ""Price denominator"", c.ngeneralnumerator as ""General Nunemrator"", c.ngenerlorviliaminator as ""General Denominator"", c.cnbfceligible as ""cnbfceligible"","
            lcQuery = lcQuery & "  c.nnbfcratio as ""ratio"", c.cbloombergcode as ""Bloom Berg Code"", c.ccusipcode as ""Cusip Code"", c.cseedolcode as ""Seedol Code"", c.creuterscode as ""Reuters Code"", c.nsectorcode as ""Sector Code"""
            lcQuery = lcQuery & " ,c.canalystcode as ""Analyst Code"",c.ninactive as ""Active"",c.ncommodityt2t as ""Commodity t2t"",c.nmaxpositionlimit as ""Max Position Limit"", c.nrmsfee as ""RMS Fee"",c.nagricommodity as ""Agri Commodity"","
            lcQuery = lcQuery & " c.ccommoditygroup as ""Commodity Group"",c.nphysical as ""Physical"",c.CSHORTNAME as ""Short Scrip Name"",c.CEXCHANGETOKEN as ""Exch Token"",c.CCLEARINGCODE as ""Clearing Code"" from company@cmldlink c"

            Dim lcDt As DataTable = New DataTable()
            lcDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerror)
            GrConExcelDerivatives.DataSource = lcDt
            ' Closes the loading wait form once the grids are filled.
            WaitForm.Instance("Loading...", Nothing) = False

        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Maps a toolbar button name to the form event of the same meaning. A name not listed does
    ''' nothing. With Option Compare Text, the name match ignores case.
    ''' </summary>
    Private Sub LDBarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LDBarManager.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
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
    ''' Works out the target row from the navigator's current Position and the button pressed. Any
    ''' other button leaves the index unchanged, so the current record is simply shown again.
    ''' </summary>
    Private Sub dnFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles dnFillDisplay.ButtonClick
        Try
            mnCount = dnFillDisplay.Position
            If e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Next Then
                mnCount = mnCount + 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Prev Then
                mnCount = mnCount - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.Last Then
                mnCount = moDataTable.Rows().Count - 1
            ElseIf e.Button.ButtonType = DevExpress.XtraEditors.NavigatorButtonType.First Then
                mnCount = 0
            End If
            ' A move past either end is ignored. For example, Prev at Position 0 gives -1, and
            ' Next on the last of 5 rows gives 5. Neither is drawn.
            If mnCount >= 0 And mnCount < moDataTable.Rows.Count Then
                DisplayRecords(moDataTable.Rows(mnCount)("Own Code").ToString, moDataTable.Rows(mnCount)("Firm Number").ToString)
                GetFirmNumberGrid(moDataTable.Rows(mnCount)("Own Code").ToString, moDataTable.Rows(mnCount)("Firm Number").ToString)
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub
    ''' <summary>
    ''' Acts only in insert or update mode. The instrument types listed, ignoring case, turn on the
    ''' base unit, lot, unit and price fields. Any other type turns them off.
    ''' </summary>
    Private Sub LeInstrumentType_EditValueChanged(sender As Object, e As EventArgs) Handles LeInstrumentType.EditValueChanged
        Try
            If Mcuact = "I" Or Mcuact = "U" Then
                If LeInstrumentType.Text = "FUTCOM" Or LeInstrumentType.Text = "FUTCUR" Or LeInstrumentType.Text = "SPTCOM" Or LeInstrumentType.Text = "COMSPT" Or LeInstrumentType.Text = "FUTIRD" Or LeInstrumentType.Text = "OPTCUR" Or LeInstrumentType.Text = "USDFUT" Or LeInstrumentType.Text = "FUTIRT" Or LeInstrumentType.Text = "OPTCOM" Or LeInstrumentType.Text = "FUTIRC" Or LeInstrumentType.Text = "FUTIRF" Then

                    cTxtBaseUnit.Enabled = True
                    cTxtTradeableLot.Enabled = True
                    CcboUnitOfMeasurement.Enabled = True
                    CcboUnitofTrading.Enabled = True
                    cTxtNumPrice.Enabled = True
                    cTxtNumerator.Enabled = True
                    cTxtDenom.Enabled = True
                    cTxtDPrice.Enabled = True
                Else
                    cTxtBaseUnit.Enabled = False
                    cTxtTradeableLot.Enabled = False
                    CcboUnitOfMeasurement.Enabled = False
                    CcboUnitofTrading.Enabled = False
                    cTxtNumPrice.Enabled = False
                    cTxtNumerator.Enabled = False
                    cTxtDenom.Enabled = False
                    cTxtDPrice.Enabled = False
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the instrument type list when the lookup control's window handle is created.
    ''' </summary>
    Private Sub LeInstrumentType_HandleCreated(sender As Object, e As EventArgs) Handles LeInstrumentType.HandleCreated
        GetInstrumentType()
    End Sub
    Private Sub GrVwFirmNumber_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GrVwFirmNumber.FocusedRowChanged
        Try

            ' Handle 0, the first row, is excluded by this test, as are negative handles.
            If GrVwFirmNumber.FocusedRowHandle > 0 Then
                If Mcuact <> "I" Then
                    ' In insert mode the record is not reloaded, so values being typed for a new
                    ' record stay in place.
                    DisplayRecords(cTxtSearchCode.Text, GrVwFirmNumber.GetFocusedRowCellValue("FirmNumber"))
                End If

                If GrVwFirmNumber.GetRowCellValue(GrVwFirmNumber.FocusedRowHandle, "Select") = 1 Then
                    ' The grid row handle is used as an index into moAllFirm. This only picks the
                    ' right firm while the grid's rows stay in the same order as moAllFirm.
                    ChkCmbFirmName.Text = moAllFirm.Rows(GrVwFirmNumber.FocusedRowHandle)("Firm").ToString
                End If
            End If
        Catch ex As Exception

            CatchOperations(ex, Me)

        End Try
    End Sub

End Class
