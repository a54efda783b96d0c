' Keeps the employer screen's help texts as private strings, one per entry field, with "( Required
' Field )" leading the texts of fields that must be filled.
Option Strict Off
Public Class LDEmployerMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Private ctxtEmployerCode As String = " ( Required Field ) Employer Code. "
    Private ctxtEmployerName As String = " ( Required Field ) Employer Name. "
    ''' <summary>
    ''' From here on no text is marked required, so firm name, employer code and employer name are
    ''' the only required fields.
    ''' </summary>
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private mctxtCity As String = " City of the Employer. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the Employer. "
    Private mctxtCountry As String = " Country of the Employer. "
    Private ntxtTelNo As String = "Telephone no of Employer. "
    Private ntxtMobNo As String = "Mobile no of Employer. "

End Class
