' Keeps the turnover brokerage screen's help texts as private strings, covering subscription
' charge and interval, free delivery and intraday turnover, turnover calculation and interval, and
' minimum brokerage.
Option Strict Off
Public Class LanbeDexTurnoverBrok

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name. "
    Private ctxtBrokCode As String = " ( Required Field ) Brokerage Code. "
    Private ctxtBrokName As String = " ( Required Field ) Brokerage Name. "
    Private dtxtSubscCharge As String = "  ( Required Field ) Subcription Charge. "
    Private cboSubscInterval As String = "  ( Required Field ) Subcription Interval."
    Private dtxtFreeDelivery As String = " ( Required Field ) Free Delivery Turnover."
    Private dtxtFreeIntraDay As String = " ( Required Field ) Free Intra day."
    Private cboTurnSchType As String = " ( Required Field ) Turnover Calcualtion."
    Private cboTurnInterval As String = " ( Required Field ) Turnover Interval."
    Private dtxtMinBrok As String = " ( Required Field ) Mininum Brokerage. "
    ''' <summary>
    ''' The first ten texts are all marked required, and maker, checker, status and the default flag
    ''' below are the only optional ones.
    ''' </summary>
    Private ctxtMaker As String = " Maker. "
    Private ctxtChecker As String = " Checker. "
    Private ctxtStatus As String = " Status. "
    Private ChkBrokDefault As String = " Is Brokerage Default. "

End Class
