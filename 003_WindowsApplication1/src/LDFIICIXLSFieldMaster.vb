' Holds help texts as private strings for a screen of client file output settings: default buy and
' sell values, file type, naming and separator, sheet layout, and the mail's sender, subject and
' body.
Option Strict Off
Public Class LDFIICIXLSFieldMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    ''' <summary>
    ''' Firm name, client code and segment are the only texts marked required, and every field from
    ''' default buy onward is optional.
    ''' </summary>
    Private ctxtClientCode As String = " ( Required Field ) Client Code. "
    Private cboEditSegment As String = " ( Required Field ) Segment. "
    Private ctxtDefaultBuy As String = " Default Buy Value. "
    Private ctxtDefaultSell As String = " Default Sell Value. "
    Private ctxtDefaultSqOffBuy As String = " Default Buy Square off value. "
    Private ctxtDefaultSqOffSell As String = " Default Sell Square off value. "
    Private cboFileType As String = " File Type. "
    Private ctxtFileNaming As String = " File Naming. "
    Private ceTradeWiseDetails As String = " Is Tradewise details. "
    Private ceShowGrpByDetail As String = " Show Details using group by. "
    Private ceVerticalContract As String = " Show Details using group by. "
    ''' <summary>
    ''' The imgCbo texts present their fields as yes-or-no choices, each starting with "Whether to".
    ''' </summary>
    Private imgCboBuySellSepSheet As String = " Whether to show Buy/Sell on separate sheet. "
    Private cboExchFileOutput As String = " Exchange File output type. "
    Private ctxtFileSeparator As String = " Character to be used as File Separator . "
    Private imgCboShowHeadInOp As String = " Whether to show header in output. "
    Private ctxtEmailId As String = " Sender's email id. "
    Private ctxtMailSubject As String = " Subject of the mail. "
    Private meMailBody As String = " Body part of the mail. "

End Class
