' Keeps the zonal screen's help texts as private strings, where firm, code and name are required
' and the three address lines are not.
Option Strict Off
Partial Public Class LDZonalMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Private ctxtZonalCode As String = " ( Required Field ) Zonal Code. "
    Private ctxtZonalName As String = " ( Required Field ) Zonal Name. "
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "

End Class
