Option Strict Off
''' <summary>
''' Help texts for the device brokerage screen. The first eleven entries repeat the texts of
''' LanbeDexJobBrok. leDevice and dtxtFARContractBrok are added, and both are required.
''' </summary>
Public Class LDNormalDeviceBrok

    Private chkCboEditFirmNo As String = " ( Required Field )  Firm name ."
    Private ctxtBrokCode As String = " ( Required Field ) The Brokerage Code."
    Private ctxtBrokName As String = " ( Required Field ) Brokerage Name."
    Private dtxtMinTotalbrok As String = " ( Required Field ) Minimum total brokerage."
    Private dtxtminbrok As String = " ( Required Field ) Minimum brokerage."
    Private cboMinApplicability As String = "Minimum Applicability."
    Private chkSetAsDefault As String = "Set Brokerage as default."
    Private dtxtMaxOrderBrok As String = " ( Required Field ) Maximum order brokerage. "
    Private ctxtMaker As String = "Maker"
    Private ctxtChecker As String = "Checker"
    Private ctxtStatus As String = "Status"
    Private leDevice As String = " ( Required Field ) Device Name."
    Private dtxtFARContractBrok As String = " ( Required Field ) FAR Contract Brokerage"

End Class
