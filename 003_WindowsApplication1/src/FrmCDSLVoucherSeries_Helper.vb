' Saves a voucher series entered on a FrmCDSLVoucherSeriesMast form by filling a fixed-order
' parameter list and calling the stored procedure that the form's GetProperValue names. Read-only
' properties and private functions turn raw control values into parameter text before the list is
' sent. A blank last number becomes 1, and the series date or format is sent only for the series
' type that uses it. CallProcedure_Helper then reads the result, returning the message or showing
' it when the call fails.
Option Compare Text

Public Class FrmCDSLVoucherSeries_Helper
#Region "Declaration"
    Private mFrmCDSLVoucherMaster As FrmCDSLVoucherSeriesMast = Nothing
#End Region

#Region "Constructor"
    Public Sub New(ByVal pFrmCDSLVoucherMaster As FrmCDSLVoucherSeriesMast)
        mFrmCDSLVoucherMaster = pFrmCDSLVoucherMaster
    End Sub
#End Region


#Region "Properties"

    ''' <summary>
    ''' When a bank is selected, its EditValue is converted implicitly to String.
    ''' </summary>
    Private ReadOnly Property lcDisplayBank() As String
        Get
            If mFrmCDSLVoucherMaster.leBank.EditValue Is Nothing Then
                Return "''"  'By Default Null Value Will Be Passed
            Else
                Return (mFrmCDSLVoucherMaster.leBank.EditValue)
            End If
        End Get
    End Property

    ''' <summary>
    ''' A blank field gives 1; any other text is converted implicitly to Integer, so non-numeric
    ''' text raises an InvalidCastException.
    ''' </summary>
    Private ReadOnly Property lcLastSeriesNo() As Integer
        Get
            If (mFrmCDSLVoucherMaster.ntxtLastSeriesNo.Text.Trim.Equals(String.Empty)) Then
                Return 1
            Else
                Return (mFrmCDSLVoucherMaster.ntxtLastSeriesNo.Text)
            End If
        End Get
    End Property

#End Region


#Region "Display and Fill Display"
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String

    End Function

    Public Function FillDNFillDisplay_Helper() As String

    End Function
#End Region


#Region "Call Procedure"

    ''' <summary>
    ''' Returns True with the extracted message in lcReturnMsg; otherwise it shows the whole result
    ''' and returns False.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        'Call the Procedure for Insert and Update
        Dim lcResult As Object = Nothing
        Dim larlstParameters As New ArrayList
        FillParameters_CallProcedureHelper(larlstParameters)
        ' lcResult first holds the procedure name, and the next line reuses it to hold the call's
        ' result.
        lcResult = mFrmCDSLVoucherMaster.GetProperValue("", ConstCallSelectDBProcedureDefault, FrmCDSLVoucherSeriesMast.sProcVoucherSeriesMast)
        lcResult = CallProcedure(lcResult, larlstParameters, gConnection, gTransaction, gSchemas(0), 1)

        Dim arrStrValues() As String

        ' If ConstStrPad is present, the message is the trimmed second segment; otherwise it is
        ' everything after the two-character code, so a result made of that code followed by
        ' "Saved" gives "Saved".
        If lcResult.Substring(0, 2) = ConstSuccess Then
            If CBool(lcResult.Contains(ConstStrPad)) Then
                arrStrValues = Split(lcResult, ConstStrPad)
                lcReturnMsg = arrStrValues(1).Trim
            Else
                lcReturnMsg = lcResult.Substring(2, lcResult.Length - 2)
            End If
        Else
            lcReturnMsg = lcResult
            Dim Dresult As DialogResult
            Dresult = ShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, mFrmCDSLVoucherMaster)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The order of entries is fixed: 14 entries always, plus ConstFieldSeriesTag only when the
    ''' current depository is CDSL, making 15.
    ''' </summary>
    Private Sub FillParameters_CallProcedureHelper(ByRef larlstParameters As ArrayList)
        With larlstParameters
            .Add(ConstActionInsert)
            .Add(ConstFieldCUCatCode & mFrmCDSLVoucherMaster.mCucat)
            .Add(ConstFieldFirmCode & mFrmCDSLVoucherMaster.Firms)
            .Add(ConstSeriesCode & mFrmCDSLVoucherMaster.ctxtSeriesCode.Text)
            .Add(ConstSeriesDescription & mFrmCDSLVoucherMaster.ctxtSeriesDesc.Text)
            .Add(ConstSeriesTag & mFrmCDSLVoucherMaster.cboSeriesTag.Text)
            .Add(ConstSeriesFormat & lcFormat())
            .Add(ConstSeriesFormatType & mFrmCDSLVoucherMaster.cboSeriesType.Text)
            .Add(ConstSeriesDate & lcSeriesDate())
            .Add(ConstLastSeriesNo & lcLastSeriesNo)
            .Add(ConstBankCode & lcDisplayBank)
            .Add(ConstCorrelateVoucher & mFrmCDSLVoucherMaster.chkCorrelateVoucher.EditValue)
            .Add(lcConstBrCode & mFrmCDSLVoucherMaster.leBranch.EditValue)
            .Add(ConstCropWater & gCropWaterIdentify)
            If mFrmCDSLVoucherMaster.CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
                .Add(ConstFieldSeriesTag & mFrmCDSLVoucherMaster.cboSeriesTag.Text)
            End If
        End With
    End Sub
#End Region

#Region "Private Function and Procucure"
    ''' <summary>
    ''' A blank date text gives String.Empty; otherwise the date is formatted with
    ''' ConstCDSLSeriesDateFormat.
    ''' </summary>
    Private Function fnDateEditToSeries(ByVal lcDateEdit As DevExpress.XtraEditors.DateEdit) As String
        Return IIf(lcDateEdit.Text.Trim.Equals(String.Empty), String.Empty, lcDateEdit.DateTime.ToString(ConstCDSLSeriesDateFormat))
    End Function

    ''' <summary>
    ''' Picks one of three values by the trimmed series type, using String.Equals, which is
    ''' case-sensitive despite Option Compare Text; an unmatched type gives String.Empty.
    ''' </summary>
    Private Function fnISSeriesDate(ByVal lcPitSeries As Object, ByVal lcPaySeries As Object, ByVal lcRecptSeries As Object)
        If mFrmCDSLVoucherMaster.cboSeriesType.Text.Trim.Equals(ConstCDSLVoucherSeriesTypePITSB) Then
            Return lcPitSeries

        ElseIf mFrmCDSLVoucherMaster.cboSeriesType.Text.Trim.Equals(ConstCDSLVoucherSeriesTypePayment) Then
            Return lcPaySeries

        ElseIf mFrmCDSLVoucherMaster.cboSeriesType.Text.Trim.Equals(ConstCDSLVoucherSeriesTypeReceipt) Then
            Return lcRecptSeries

        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Only the ConstCDSLVoucherSeriesTypePITSB type carries the date; payment and receipt types
    ''' send an empty value.
    ''' </summary>
    Private Function lcSeriesDate() As String
        Return fnISSeriesDate(fnDateEditToSeries(mFrmCDSLVoucherMaster.dteSeriesDate), String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Only the payment type sends the form's SeriesFormatValue; the other types send
    ''' ConstEmptyString.
    ''' </summary>
    Private Function lcFormat() As String
        Return fnISSeriesDate(ConstEmptyString, mFrmCDSLVoucherMaster.SeriesFormatValue, ConstEmptyString)
    End Function
#End Region


End Class
