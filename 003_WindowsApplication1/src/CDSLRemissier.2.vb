''' <summary>
''' Holds help strings for a remisier record linked to a branch code; the DP code, branch code,
''' remisier code and name are marked required, and the address lines are optional.
''' </summary>
Public Class CDSLRemissier

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private ctxtBranchCode As String = " ( Required Field ) Branch Code . "
    Private ctxtRemissierCode As String = " ( Required Field ) Remisser Code. "
    Private ctxtRemissierName As String = " ( Required Field ) Remisser Name. "
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "

End Class
