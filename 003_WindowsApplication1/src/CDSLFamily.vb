''' <summary>
''' Holds help strings for a family record, which is tied to a branch; the DP code, family code,
''' family name and branch are marked required.
''' </summary>
Public Class CDSLFamily

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private ctxtFamilyCode As String = " ( Required Field ) Family Code. "
    Private ctxtFamilyName As String = " ( Required Field ) Family Name. "
    Private leBranch As String = " ( Required Field ) Branch Name of the family. "
    ''' <summary>
    ''' The address, city, pincode, state and country texts carry no required marker.
    ''' </summary>
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private mctxtCity As String = " City of the family detail. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the family detail. "
    Private mctxtCountry As String = " Country of the family detail. "

End Class
