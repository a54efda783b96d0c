''' <summary>
''' Holds help strings for a voucher series tied to a branch. The DP code, branch, series code,
''' description, tag, type and last series number are marked required.
''' </summary>
Public Class CDSLVoucherSeries

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private leBranch As String = " ( Required Field ) Branch Code. "
    Private ctxtSeriesCode As String = " ( Required Field ) Series Code. "
    Private ctxtSeriesDesc As String = " ( Required Field ) Series Desc. "
    Private cboSeriesTag As String = " ( Required Field ) Series Tag. "
    Private cboSeriesType As String = " ( Required Field ) Series Type. "
    ''' <summary>
    ''' Month, date, the correlate flag and the bank account carry no required marker.
    ''' </summary>
    Private cboSeriesMonth As String = " Month of the series. "
    Private dteSeriesDate As String = " Series Date. "
    Private ntxtLastSeriesNo As String = " ( Required Field ) Last Series No. "
    Private chkCorrelateVoucher As String = " Is Correlate voucher series. "
    Private leBank As String = " Bank account name of the Series. "

End Class
