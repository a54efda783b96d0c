''' <summary>
''' Holds help strings for a sub-family record, which belongs to a family; the DP code, family,
''' sub-family code and sub-family name are marked required.
''' </summary>
Public Class CDSLSubFamily

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private leFamilyCode As String = " ( Required Field ) Family of the Sub-Family. "
    Private ctxtSubFamilyCode As String = " ( Required Field ) Sub-Family Code. "
    Private ctxtSubFamilyName As String = " ( Required Field ) Sub-Family Name. "
    ''' <summary>
    ''' The address and location texts carry no required marker, so these inputs are optional.
    ''' </summary>
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private ctxtCity As String = " City of the Sub-Family detail. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the Sub-Family detail. "
    Private mctxtCountry As String = " Country of the Sub-Family detail. "

End Class
