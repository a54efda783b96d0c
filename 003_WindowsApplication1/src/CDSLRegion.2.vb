''' <summary>
''' Holds help strings for a region record, which sits under a zonal code. The DP code, zonal code,
''' region code and region name are marked required, and the address and location inputs are
''' optional.
''' </summary>
Public Class CDSLRegion

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private leZonalCode As String = " ( Required Field ) Zonal Code. "
    Private ctxtRegionCode As String = " ( Required Field ) Region Code. "
    Private ctxtRegionName As String = " ( Required Field ) Region Name. "
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private ctxtCity As String = " City of the region. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the region. "

End Class
