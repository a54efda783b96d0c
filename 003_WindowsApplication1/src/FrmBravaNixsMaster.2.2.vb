' Maintains derivatives master records in a DevExpress form. The constructor shows a loading
' indicator before the controls are built. The add handler checks the user's role, switches the
' toolbar to new-record mode, clears and enables the controls, fills in defaults and reloads the
' firm and derivative grids. The browse handler lists company rows of the FUTOPT category in a
' browse dialog, then loads the chosen record and its firm grid. Option Compare Text makes string
' comparisons in this code case-insensitive.
Option Compare Text
Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim moLdToolBar As New LDToolBar
    Dim moldCommanFunction As New LDcommonFunctions
    Dim moDataTable As New DataTable
    Dim moCCMToolTipCtrl As New CCMToolTipCtrl
    Dim moAllFirm As New DataTable
    Dim moDTFirmNumber As New DataTable
    Dim moccmToolTip As New CCMToolTipCtrl
    Dim moDTDerivatives As New DataTable
    Dim moDerivative As New DataTable


    ''' <summary>
    ''' The wait form is raised before InitializeComponent so it stays visible while the controls
    ''' are created.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Every close attempt, including the window's close box, is cancelled while mbClose is False.
    ''' Errors are passed to CatchOperations with this form.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not mbClose Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmBravaNixsMaster_frmAdd() Handles Me.frmAdd
        Try
            Dim strFind As String, obj As Object, ex As Exception
            ' Nothing changes unless Checkrole grants "BravaNixsMarketAdd", so users without that
            ' role leave the form untouched.
            If Checkrole("BravaNixsMarketAdd", " ") Then
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "New")
                moldCommanFunction.LD_EnableChange(Me, True)
                moldCommanFunction.LD_ClearControls(Me)
                Mcuact = "I"
                dnFillDisplay.Enabled = False
                ' Disables any bar item named Exit so the form cannot be left from the toolbar
                ' while a new record is open. Because of Option Compare Text, "exit" would match
                ' too.
                For Each obj In LDBarManager.Items
                    If obj.name = "Exit" Then
                        obj.Enabled = False
                    End If
                Next
                GetInstrumentType()
                strFind = ""
                DtContractExpiry.Text = ""
                GrVwFirmNumber.OptionsBehavior.Editable = True
                ' New-record defaults are instrument type FUTCUR, base unit 1 and the first entry
                ' of each unit list. The numerator and denominator fields start at 1.0000, so both
                ' the general and price ratios begin at 1.
                LeInstrumentType.Text = "FUTCUR"
                cTxtBaseUnit.Text = 1
                CcboUnitOfMeasurement.SelectedIndex = 0
                CcboUnitofTrading.SelectedIndex = 0
                ' The firm grid is unbound before GetAllFirmNumber reloads it. The Firm column is
                ' then locked, so only the other columns can be edited.
                grConFirmNumber.DataSource = Nothing
                GetAllFirmNumber()
                ChkCmbFirmName.Focus()
                GrVwFirmNumber.Columns("Firm").OptionsColumn.AllowEdit = False
                grConDerivativesMaster.DataSource = Nothing
                cTxtNumerator.Text = "1.0000"
                cTxtNumPrice.Text = "1.0000"
                cTxtDenom.Text = "1.0000"
                cTxtDPrice.Text = "1.0000"
                ChkCmbFirmName.Text = ""
                grVwDerivativesMast.OptionsBehavior.Editable = True
                DtContractExpiry.Text = ""
                FillDerivativesGrid()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmBravaNixsMaster_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcQry As String = ""
            Dim FrmObj As New FrmCommonBrowse, strCondArr() As String
            lcQry += " select c.firmnumber as ""Firm Number"",c.oowncode as ""Search Code"", c.multiplier as ""Multiplier"", c.instrutyp as ""Instrument Type"",c.nbaseunit as ""Base Unit"","
            lcQry += " c.cunitofmeasurement as ""Unit of Measurement"",c.cunitoftrading as ""Unit of Trading"",c.ntradeablelot as ""Tradeable Lot"","
            lcQry += " c.ngeneralnumerator as ""General Numarator"",c.ngenerlorviliaminator as ""General Denominator"",c.npricenumerator as ""Price Numerator"",c.foperiod as ""Period"","
            lcQry += " c.npricedenominator as ""Price Denominator"",c.expirydate as ""Expiry Date"",c.demat as ""Demat"","
            lcQry += " c.ccashsearchcode as ""Cash Search Code"",c.cbloombergcode as ""Bloom Berg Code"",c.ccusipcode as ""CUSIP"","
            lcQry += " c.cseedolcode as ""Seedol"",c.creuterscode as ""Reuters"",c.cbondscrip as ""Exclude STT""  from company@cmldlink c"
            lcQry += " where c.category='FUTOPT    '"
            With FrmObj
                .pcBrowFormCap = "Browse : Derivatives Master"
                .mbmultivalue = True
                .pcBrowQuery = lcQry
                .ShowDialog()
            End With
            ' The dialog returns comma-separated values. Element 1 and element 0 are passed, in
            ' that order, to DisplayRecords and GetFirmNumberGrid; for "A,B", both receive "B"
            ' then "A". An empty return leaves the form unchanged.
            strCondArr = Split(FrmObj.pcBrowRetString, ",")
            If FrmObj.pcBrowRetString <> "" Then
                DisplayRecords(strCondArr(1), strCondArr(0))
                ' Moves the navigator to the position the dialog reports for the chosen row.
                dnFillDisplay.Position = FrmObj.pnNetPosition
                GetFirmNumberGrid(strCondArr(1), strCondArr(0))
            End If
            FrmObj.Dispose()


        Catch ex As Exception
            CatchOperations(ex, Me)

        End Try
    End Sub
End Class
