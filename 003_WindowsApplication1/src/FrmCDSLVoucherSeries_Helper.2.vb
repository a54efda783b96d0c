' Builds the SQL text and the stored-procedure call behind the voucher series form, reading all
' its inputs from the form passed to the constructor. GetDisplayQuery_Helper and
' FillDNFillDisplay_Helper only return query strings over TBLSERIES reached through the form's
' database link. CallProcedure_Helper first fills an ArrayList of parameters from the form's
' controls, then runs one of two procedure names picked by the form's GetProperValue, and turns
' the returned text into a message plus a success flag. The private properties and functions map
' blank or unset controls to the placeholder values the parameter list carries.
Option Compare Text
Imports WindowsApplication1.FrmCDSLVoucherSeriesMast
Public Class FrmCDSLVoucherSeries_Helper
    Private moFrm As FrmCDSLVoucherSeriesMast = Nothing
    Sub New(pFrmCDSLVoucherMaster As FrmCDSLVoucherSeriesMast)
        moFrm = pFrmCDSLVoucherMaster
    End Sub

    ''' <summary>
    ''' Sequence 3 returns a short column list limited to the current financial year; any other
    ''' value, including the default 2, returns the full column list over every year. The Oracle
    ''' "table@link" form is used for both tables.
    ''' </summary>
    Public Function GetDisplayQuery_Helper(Optional lnQuerySeq As Integer = 2) As String
        If lnQuerySeq.Equals(3) Then
            Return " select tblcompany." & moFrm.GetProperValue("", "ndpid", "cdpid") & "  as ""DpId"", " +
                        "       TBLSERIES.cseriescode        as ""SeriesCode"", " +
                        "       TBLSERIES.cseriesdescription as ""SeriesDesc"", " +
                        "       TBLSERIES.cseriestag         as ""SeriesTag"", " +
                        "       TBLSERIES.cseriestype        as ""SeriesType"", " +
                        "       TBLSERIES.nfirmnumber        as ""FirmNumber"" " +
                        "  from TBLSERIES@" + moFrm.GetDBLinkName() + " inner join tblcompany@" & moFrm.GetDBLinkName() + " on TBLSERIES.nFirmnumber = " +
                        "                                     tblcompany.nFirmnumber " +
                        " where cfinancialyear = '" + Replace(generalmodule.gcFinancialyear, "'", "''") + "' "
        Else
            Return " select tblcompany." & moFrm.GetProperValue("", "ndpid", "cdpid") & "  as ""DpId"", " +
                        "       TBLSERIES.cseriescode        as ""SeriesCode"", " +
                        "       TBLSERIES.cseriesdescription as ""SeriesDesc"", " +
                        "       TBLSERIES.cseriestag         as ""SeriesTag"", " +
                        "       TBLSERIES.cseriesmonth       as ""SeriesMonth"", " +
                        "       TBLSERIES.cseriestype        as ""SeriesType"", " +
                        "      to_date(TBLSERIES.dseriesdate,'dd/MM/yy')        as ""SeriesDate"", " +
                        "       TBLSERIES.nlastseriesno      as ""LastSeriesNo"", " +
                        "       TBLSERIES.cbranchcode        as ""BranchCode"", " +
                        "       TBLSERIES.ncorrelate         as ""IsCorrelateVoucher"", " +
                        "       TBLSERIES.cbankcode          as ""BankCode"", " +
                        "       TBLSERIES.nfirmnumber        as ""FirmNumber"" " +
                        "  from TBLSERIES@" + moFrm.GetDBLinkName() + " inner join tblcompany@" & moFrm.GetDBLinkName() + " on TBLSERIES.nFirmnumber = " +
                        "                                     tblcompany.nFirmnumber "
        End If
    End Function
    Public Function FillDNFillDisplay_Helper() As String
        Dim lcQuery As String
        ' Grouping by code and tag yields one row per distinct pair for the year, and the form's
        ' GetOrderBy text is appended as is.
        lcQuery = " select CSERIESCODE as ""SeriesCode"", CSERIESTAG as ""SeriesTag""  " + _
                  " from TBLSERIES@" & moFrm.GetDBLinkName() & "   where cfinancialyear = '" & Replace(gcFinancialyear, "'", "''") & "' " + _
                  " group by CSERIESCODE, CSERIESTAG " & moFrm.GetOrderBy()
        Return lcQuery
    End Function
    ''' <summary>
    ''' Returns True when the procedure's result begins with "99". Otherwise it shows the whole
    ''' result in a message box and returns False. In both cases lcReturnMsg receives the text.
    ''' </summary>
    Public Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean
        Dim loOpList As New ArrayList, lcreturnValue As Object, lctempValue As Object
        Dim laMsgSplit() As String
        Call SetProperParameter(loOpList)
        lcreturnValue = moFrm.GetProperValue("", "Zensatro.sp_CDSLVoucherSeries", "ZENSATRO.sp_NSDLVoucherSeries")
        lctempValue = ModDataCall.LD_ExecProcedure(lcreturnValue, loOpList, gcUserId, gcUserPass, gcDataString(0), 1)

        ' With Option Compare Text this "=" ignores case. The success message is taken after the
        ' first "~" when there is one: "99~Saved" gives "Saved", and "99Saved" gives "Saved" by
        ' dropping the first two characters.
        If lctempValue.Substring(0, 2) = "99" Then
            If lctempValue.Contains("~") Then
                laMsgSplit = Split(lctempValue, "~")
                lcReturnMsg = laMsgSplit(1).Trim()
            Else
                lcReturnMsg = lctempValue.Substring(2, lctempValue.Length() - 2)
            End If
            Return True
        End If
        lcReturnMsg = lctempValue
        ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrm)
        Return False
    End Function

    Private Sub SetProperParameter(ByRef pOperationList As ArrayList)
        With pOperationList
            .Add("Oresult¥O¥C¥")
            .Add("iuact¥I¥C¥" + moFrm.mCucat)
            .Add("icFirmNumber¥I¥C¥" + moFrm.Firms)
            .Add("icseriescode¥I¥C¥" + moFrm.ctxtSeriesCode.Text)
            .Add("icseriesdescription¥I¥C¥" + moFrm.ctxtSeriesDesc.Text)
            .Add("icseriestag¥I¥C¥" + moFrm.cboSeriesTag.Text)
            .Add("icseriesmonth¥I¥C¥" + GetSeriesMonth())
            .Add("icseriestype¥I¥C¥" + moFrm.cboSeriesType.Text)
            .Add("idseriesdate¥I¥B¥" + GetSeriesDate())
            .Add("inlastseriesno¥I¥N¥" & LastSeriesNo)
            .Add("icbranchcode¥I¥C¥" & moFrm.leBranch.EditValue)
            .Add("incorrelate¥I¥N¥" & moFrm.chkCorrelateVoucher.EditValue)
            .Add("icbankcode¥I¥C¥" & BankCode)
            .Add("icfinancialyear¥I¥C¥" + gcFinancialyear)
            ' Only CDSL gets this extra entry, so CDSL sends 15 entries and the other depository
            ' sends 14. Its value is the same current tag text sent above.
            If moFrm.CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
                .Add("ioldcseriestag¥I¥C¥" + moFrm.cboSeriesTag.Text)
            End If
        End With
    End Sub

    ''' <summary>
    ''' An unset bank editor is sent as a single space instead of an empty value.
    ''' </summary>
    Private ReadOnly Property BankCode As String
        Get
            If moFrm.leBank.EditValue Is Nothing Then
                Return " "
            Else
                Return moFrm.leBank.EditValue
            End If
        End Get
    End Property


    ''' <summary>
    ''' A blank box gives 1. Any other text goes through CInt, so non-numeric text throws instead of
    ''' defaulting.
    ''' </summary>
    Private ReadOnly Property LastSeriesNo As Integer
        Get
            If moFrm.ntxtLastSeriesNo.Text.Trim().Equals(String.Empty) Then
                Return 1
            Else
                Return CInt(moFrm.ntxtLastSeriesNo.Text)
            End If
        End Get
    End Property

    Private Function GetProperdate(ByVal pDtEdit As DevExpress.XtraEditors.DateEdit) As String
        ' IIf evaluates both branches before choosing. A filled editor gives day, abbreviated
        ' month name and four-digit year joined by hyphens.
        Return IIf(pDtEdit.Text.Trim().Equals(String.Empty), String.Empty, pDtEdit.DateTime.ToString("dd-MMM-yyyy"))
    End Function

    ''' <summary>
    ''' String.Equals is ordinal, so Option Compare Text does not apply here: "daily" matches none
    ''' of the three types and falls through to an empty string.
    ''' </summary>
    Private Function GetProperSeriesVal(ByVal poDailyVal As Object, ByVal poMonthlyVal As Object, ByVal poYearlyVal As Object) As Object
        If moFrm.cboSeriesType.Text.Trim().Equals("Daily") Then
            Return poDailyVal
        ElseIf moFrm.cboSeriesType.Text.Trim().Equals("Monthly") Then
            Return poMonthlyVal
        ElseIf moFrm.cboSeriesType.Text.Trim().Equals("Yearly") Then
            Return poYearlyVal
        End If
        Return String.Empty
    End Function

    Private Function GetSeriesDate() As String
        ' Only a Daily series sends a date; Monthly and Yearly send an empty string.
        Return GetProperSeriesVal(GetProperdate(moFrm.dteSeriesDate), String.Empty, String.Empty)
    End Function

    Private Function GetSeriesMonth() As String
        ' Only a Monthly series sends the form's month value; Daily and Yearly send a single
        ' space, and an unknown type sends an empty string.
        Return GetProperSeriesVal(" ", moFrm.SeriesMonth, " ")
    End Function

End Class
