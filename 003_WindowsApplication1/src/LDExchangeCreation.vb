' Keeps the exchange screen's help texts as private strings, one per entry field, in a class
' derived from ClsControlInfo.
Option Strict Off
Public Class LDExchangeCreation
    Inherits ClsControlInfo
    Private ntxtOrderPreference As String = " ( Required Field ) Order Preference of the Exchange."
    ''' <summary>
    ''' Of the nine texts, only margin preference and, below, segment permitted carry no "( Required
    ''' Field )" marker.
    ''' </summary>
    Private ntxtMarginPreference As String = " Margin Preference of the Exchange."
    Private leOperationType As String = " ( Required Field )  Operation type."
    Private ctxtWapOption As String = " ( Required Field )  Wap operation of the Exchange."
    Private CtxtExchangeName As String = " ( Required Field )  Exchange name."
    Private ctxtExchangeCode As String = " ( Required Field )  Exchange code."
    Private chkCboEditFirmNo As String = " ( Required Field )  Firm name ."
    Private cboSegmentPermitted As String = " Segment permitted of the Exchange."
    Private cboDownloadCode As String = " ( Required Field )  Download Code of the Exchange."
End Class
