''' <summary>
''' Holds help strings for a company master record. Unlike the other address-bearing classes, the
''' first address line, city, pincode, state and PAN are marked required, alongside the DP id and
''' company name.
''' </summary>
Public Class CDSLCompanyMaster

    Private ntxtDpId As String = " ( Required Field ) DP Id . "
    Private ctxtCompName As String = " ( Required Field ) Company name . "
    Private ctxtAdd1 As String = " ( Required Field ) Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private mctxtCity As String = " ( Required Field ) City of the Company. "
    Private ntxtPincode As String = " ( Required Field ) Pincode of the city. "
    Private mctxtState As String = " ( Required Field ) State of the Company. "
    Private ntxtPhone As String = " Telephone No. "
    Private ntxtFax As String = " Fax No of the Company. "
    Private ctxtEmailId As String = " Email Id of the Company. "
    Private ctxtSebiNo As String = " Sebi-No of the company. "
    Private ctxtPanNo As String = " ( Required Field ) Company Pan No. "
    ''' <summary>
    ''' Registration date and number, SEBI number and web site carry no required marker, so these
    ''' are optional entries.
    ''' </summary>
    Private dteRegistrationDate As String = " Registration date of the Company. "
    Private ctxtRegistrationNo As String = " Registration No of the Company. "
    Private ctxtWebSite As String = " Web-Site of the company. "

End Class
