' Keeps the region screen's help texts as private strings, and all seven are marked "( Required
' Field )", including the three address lines and the zonal code.
Option Strict Off
Public Class LDRegionMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Private ctxtRegionCode As String = " ( Required Field ) Region Code. "
    Private ctxtRegionName As String = " ( Required Field ) Region Name. "
    Private ctxtAdd1 As String = " ( Required Field ) Address 1 Field. "
    Private ctxtAdd2 As String = " ( Required Field ) Address 2 Field. "
    Private ctxtAdd3 As String = " ( Required Field ) Address 3 Field. "
    Private leZoneCode As String = " ( Required Field ) Zonal code of the region. "

End Class
