' Keeps the job brokerage screen's help texts as private strings, one per entry field.
Option Strict Off
Public Class LanbeDexJobBrok

    Private chkCboEditFirmNo As String = " ( Required Field )  Firm name ."
    Private ctxtBrokCode As String = " ( Required Field ) The Brokerage Code."
    Private ctxtBrokName As String = " ( Required Field ) Brokerage Name."
    Private dtxtMinTotalbrok As String = " ( Required Field ) Minimum total brokerage."
    Private dtxtminbrok As String = " ( Required Field ) Minimum brokerage."
    ''' <summary>
    ''' Minimum applicability, set-as-default, maker, checker and status are the optional fields,
    ''' and the other six texts are marked required.
    ''' </summary>
    Private cboMinApplicability As String = "Minimum Applicability."
    Private chkSetAsDefault As String = "Set Brokerage as default."
    Private dtxtMaxOrderBrok As String = " ( Required Field ) Maximum order brokerage. "
    Private ctxtMaker As String = "Maker"
    Private ctxtChecker As String = "Checker"
    Private ctxtStatus As String = "Status"

End Class
