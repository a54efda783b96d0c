' Sets up the bank DP exposure request control: it reports its entity, request type and image tab
' count to the base class and prepares its lookups. FillComboBoxes reads a setting, may relabel
' two layout items, creates the new request entity that Entity returns, binds bank lookup data and
' fills the user combo.
Option Compare Text
Imports CCMService.Entity
Imports CCMService.Common
Imports TORVEDOR.A
Partial Public Class UCBankDPExposRequest
    Inherits UCRequestModuleBase

#Region "Properties"

    Public Overrides ReadOnly Property Entity As RequestStructBase
        Get
            ' Returns the field that FillComboBoxes sets to a new BankDPExposureRequest.
            Return mRequestEntity
        End Get
    End Property
    Public Overrides ReadOnly Property RequestType As Integer
        Get
            Return RequestTypeEnum.BankDPExposureRequest
        End Get
    End Property
    Public Overrides ReadOnly Property NoofImageTab As Integer
        Get
            Return 3
        End Get
    End Property

#End Region

#Region "Private Method"

    Private Sub FillComboBoxes()
        Try
            Dim strQuery As String = ""
            strQuery = DBFunctionString.PiecewiseQuerySelection(1283222)
            ' When the exchange flag is 1, a random value from Rnd is stored in
            ' GlobalConst.TradeCertDb and appended to the query. The plain query is logged before
            ' it is encrypted.
            If GlobalConst.cExchangeCcms = 1.0 Then
                GlobalConst.TradeCertDb = Rnd()
                strQuery &= DBFunctionString.PiecewiseQuerySelection(38018) & GlobalConst.TradeCertDb
                Logger.WriteLog(LogCategory.DBQuery, DBFunctionString.PiecewiseQuerySelection(38023) & strQuery)
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, DBFunctionString.PiecewiseQuerySelection(38056))

            End If

            Dim dtApp As New DataTable()
            dtApp = GlobalConst.FillDataTable(strQuery, GlobalConst.cExchangeCcms)
            ' When the setting query returns no rows the value stays empty, and the later steps
            ' still create the request record and fill the lookups.
            Dim strApp As String = ""
            If dtApp.Rows.Count > 0 Then strApp = dtApp.Rows(0).Item(0).ToString()
            ' Under Option Compare Text this equality ignores case.
            If strApp = DBFunctionString.PiecewiseQuerySelection(1283307) Then
                LayoutControlItem12.Text = DBFunctionString.PiecewiseQuerySelection(1283328)
                LayoutControlItem13.Text = DBFunctionString.PiecewiseQuerySelection(1283357)
            End If
            SetActiveNoteControlCbandDate()
            ' Each call replaces the entity reference with a fresh object.
            mRequestEntity = New BankDPExposureRequest()
            ' Bank rows come from the display query of the bank account request type, not this
            ' request's own type.
            Dim dtBankName As DataTable = GlobalConst.FillDataTable(GetDisplayQuery(RequestTypeEnum.BankAcRequest), GlobalConst.cExchangeCcms)
            repLookupBank.DataSource = dtBankName
            dtBankName.Dispose()

            FillUserComboBox()
        Catch ex As Exception
            GlobalConst.LogException(ex, Me)
        End Try
    End Sub

#End Region

End Class
