''' <summary>
''' Holds help strings for a zonal record; zonal codes are referenced by regions, and region codes
''' by branches. Only the DP code, zonal code and zonal name are marked required.
''' </summary>
Public Class CDSLZonal

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private ctxtZonalCode As String = " ( Required Field ) Zonal Code. "
    Private ctxtZonalName As String = " ( Required Field ) Zonal Name. "
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private ctxtCity As String = " City of the zonal detail. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the zonal detail. "

End Class
