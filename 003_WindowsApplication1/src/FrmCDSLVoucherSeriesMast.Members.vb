Option Compare Text
' The voucher series master (FrmCDSLVoucherSeriesMast): its pieces .3 and .4 are two other
' programs' halves; what they call and no file holds is written here from its callers, each handing on to the
' screen's own pieces (.3's checks and look-up fills, the helper's procedure call) or to this program's helpers.

Partial Public Class FrmCDSLVoucherSeriesMast
    ''' <summary>The query builders' session and flag (TORVEDOR's loclsconnect and gcKSINSQL) under the halves' names:
    ''' the queries come plain here.</summary>
    Private ReadOnly Property miDatabaseType As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property GencCDSLDPHead As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private Const miCompanyId As String = "0"
    Private Const gccurrenctCDSLDpType As String = "0"
    ''' <summary>The login's financial year, which the series queries filter on.</summary>
    Private ReadOnly Property msFinYear As String
        Get
            Return gcFinancialyear
        End Get
    End Property
    Private ReadOnly Property gcFinStartDate As String
        Get
            Return gcFinancialyear
        End Get
    End Property
    ''' <summary>The menu whose items open this screen.</summary>
    Private ReadOnly Property ClientLevelMenu As frmMenu
        Get
            Return My.Forms.frmMenu
        End Get
    End Property
    ''' <summary>The helper (the procedure call), which the constructors leave unset in voucherSeriesHelper.</summary>
    Private Property moFrmCDSLVoucherSeries_Helper As FrmCDSLVoucherSeries_Helper
        Get
            Return voucherSeriesHelper
        End Get
        Set(value As FrmCDSLVoucherSeries_Helper)
            voucherSeriesHelper = value
        End Set
    End Property
    ''' <summary>The series month as the helper reads it.</summary>
    Friend ReadOnly Property SeriesMonth As String
        Get
            Return cboSeriesMonthValue
        End Get
    End Property

    Private Function getCDSLVoucherSeriesMast(ByVal poSession As TORVEDOR.clsconnection, ByVal pnSelection As Integer, ByVal pcFinancialYear As String,
                                              ByVal pcSeriesTag As String, ByVal pcFirm As String, ByVal pcBranch As String, ByVal pcAccountCode As String,
                                              ByVal pcSeriesCode As String, ByVal pcKsinSql As String) As String
        Return pclsMasterBO.getCDSLVoucherSeriesMast(poSession, pnSelection, pcFinancialYear, pcSeriesTag, pcFirm, pcBranch, pcAccountCode, pcSeriesCode, pcKsinSql)
    End Function

    ''' <summary>The screen's set-up on Load and on a change of depository: the query builder the .4 half reads, then
    ''' the layout, firms and navigator.</summary>
    Private Sub InitializeFormProperty()
        moClsCDSLMasterdetails = pclsMasterBO
        SetNewFormDetails()
    End Sub
    Private Sub CurrentDpChanged()
        InitializeFormProperty()
    End Sub
    ''' <summary>The handlers the halves write without a Handles clause.</summary>
    Private Sub AddEventListners()
        AddHandler cboSeriesTag.LostFocus, Sub(s, e) cboSeriesTag_LostFocus()
    End Sub

    Private Sub SetUpdatedView(ByVal pGrv As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridFeatures_Base(pGrv)
    End Sub
    Private Sub SetAutoCompleteSource(Of CtrlInf_o)(ByVal pForm As Object)
        ControlInfo.AssignControlInfo(Of CtrlInf_o)(pForm)
    End Sub

    ''' <summary>The branch and bank look-ups answer only once a firm is chosen.</summary>
    Private Function LookupFocusOperation(ByVal pcColName As String) As Boolean
        Return CheckLoadedBranch()
    End Function
    Private Function LeBrnKeyPressOperation(ByVal pbToolTipShow As Boolean) As Boolean
        Return CheckLoadedBankBranch(pbToolTipShow)
    End Function
    Private Function LeBankKeyPressOperation() As Boolean
        Return CheckEmptyBankBranch() AndAlso CheckLoadedBank(True)
    End Function
    ''' <summary>A new branch brings its banks.</summary>
    Private Function LookupValueChanged(ByVal pbToolTipShow As Boolean, ByVal pcColName As String) As Boolean
        FillAndSetLeBank()
        Return True
    End Function
    Private Sub BankEditFillEmptyColumn(ByVal pFirmNo As String, ByVal pBranchName As String, ByVal pBankName As String)
        FillAndSetLeBank(pFirmNo, pBranchName, pBankName)
    End Sub
    Private Sub FillBrnLookupEdit(ByVal pFirmNo As String)
        FillLeBranch_EditValueChanged(pFirmNo)
    End Sub
    ''' <summary>A series type shows its month or start date.</summary>
    Private Sub CreateSeriesCode()
        SetVisibility_SeriesMonthDay()
    End Sub
    ''' <summary>A series tag brings its last number.</summary>
    Private Sub CreateSeriesTagCode()
        cboSeriesTag_LostFocus()
    End Sub
    Private Sub SeriesRepSelectValueChanging(ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        grVwFirmDetails_ShowingEditor(e)
    End Sub

    ''' <summary>Save: the checks of the fields, then the procedure (its message back).</summary>
    Private Function allBeforeOperationOk() As Boolean
        Return CheckEmpty_Saveprocess()
    End Function
    Private Function AllAfterOperationOk(ByRef pcMessage As String) As Boolean
        Return CallProcedure_Ccmservice(pcMessage)
    End Function
    Private Sub MessgeBoxDisplayConfMessage(ByVal pcMessage As String, ByVal pcCaption As String, ByVal poButtons As MessageBoxButtons,
                                            ByVal poIcon As MessageBoxIcon, ByVal pFrm As DevExpress.XtraEditors.XtraForm)
        ZensatroShowMessage(pcMessage, pcCaption, poButtons, poIcon, pFrm)
    End Sub

    ''' <summary>The tooltips' texts.</summary>
    Private NotInheritable Class ClientRights
        Public Const Nozeroseries As String = "No series number is left for this firm."
        Public Const Load As String = "Load "
        Public Const First As String = " first."
    End Class
    Private Function GetCaption(ByVal pcCaption As String) As String
        Return pcCaption
    End Function

    ''' <summary>The names of the series' columns (the aliases of FrmCDSLVoucherSeries_Helper's queries) and of the
    ''' firm grid's, which the checks also show as the field's name.</summary>
    Private NotInheritable Class ColumnHeaders
        Public Const Series_Code As String = "SeriesCode"
        Public Const Series_Desc As String = "SeriesDesc"
        Public Const Series_Tag As String = "SeriesTag"
        Public Const Series_Type As String = "SeriesType"
        Public Const Series_Month As String = "SeriesMonth"
        Public Const Series_Start_Date As String = "SeriesDate"
        Public Const Last_Series_No As String = "LastSeriesNo"
        Public Const Series_Branch_Name As String = "BranchCode"
        Public Const Correlate_Vouc As String = "IsCorrelateVoucher"
        Public Const Series_Bank As String = "BankCode"
        Public Const Firm_No_C8 As String = "FirmNumber"
        Public Const Firm_No_C4 As String = "Firm Number"
        Public Const Company_Firm_Number As String = "Firm Number"
        Public Const Allow_Coniguration As String = "Select"
        Public Const Bank_Details As String = "Bank"
        Public Const FalseC8 As String = "~"
        Public Const Firm As String = "cmcdsllink"
        Public Const Client_Detl_Creditor As String = "tblseries@"
        Public Const BulkNSDL_C3 As String = "tblseries@"
        Public Const Mst_With_NoLock As String = ""
    End Class

    ''' <summary>The other program's common calls, each handing on to this program's own.</summary>
    Private NotInheritable Class CommonFunction
        Public Shared Function GetTable(ByVal pcSql As String, ByVal pcKsinSql As String) As DataTable
            Return GetDataTable(pcSql, pcKsinSql)
        End Function
        Public Shared Function GetValue(Of T)(ByVal value As Object) As Object
            Return CheckForNull(Of T)(value)
        End Function
        Public Shared Sub LogError(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
End Class

Namespace CCMSharedLib.Resources
    ''' <summary>The shared messages the voucher series master's look-up checks show.</summary>
    Friend NotInheritable Class CCMSharedResource
        Public Shared Function GetValue(ByVal pcKey As String, ParamArray paArgs() As Object) As String
            Select Case pcKey
                Case "Msg_No_Data_Avaliable_Load_First1"
                    Return String.Format("No {1} available: load {0} first.", paArgs)
                Case "Msg_No_Data_Avaliable_Load_First"
                    Return String.Format("No {0} available: load them first.", paArgs)
                Case "Msg_Select_Branch"
                    Return "Select a branch."
            End Select
            Return pcKey
        End Function
    End Class
End Namespace
