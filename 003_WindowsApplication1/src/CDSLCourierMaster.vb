''' <summary>
''' Holds help strings for a courier record; only the firm, courier code and courier name are marked
''' required.
''' </summary>
Public Class CDSLCourierMaster

    ''' <summary>
    ''' The field name is the same one the other classes use for DP Code, but here its text reads
    ''' Firm Name.
    ''' </summary>
    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Private ctxtCode As String = " ( Required Field ) Courier Code . "
    Private ctxtName As String = " ( Required Field ) Courier name . "
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private mctxtCity As String = " City of the Courier. "
    Private ntxtPincode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the Courier. "
    Private mctxtCountry As String = " Country of the Courier. "
    ''' <summary>
    ''' Two separate phone entries are kept, each with its own numbered text.
    ''' </summary>
    Private ntxtPhone1 As String = " Telephone No 1. "
    Private ntxtPhone2 As String = " Telephone No 2. "
    Private ntxtFax As String = " Fax No of the courier. "
    Private ctxtEmailId As String = " Email Id of the courier. "
    Private ctxtContactPerson As String = " Contact person Name. "
    Private ctxtContactPerDesg As String = " Contact Person Designation. "

End Class
