' Keeps the reference screen's help texts as private strings, covering identity, PAN, e-mail,
' address and two phone numbers.
Option Strict Off
Public Class LDReferenceMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Private ctxtReferenceCode As String = " ( Required Field ) Reference Code. "
    Private ctxtReferenceName As String = " ( Required Field ) Reference Name. "
    Private cboDesignation As String = " Designation of the reference. "
    ''' <summary>
    ''' Besides firm, code and name, the PAN number is the one required field, and designation,
    ''' e-mail, address, city, pincode, country and both telephones are optional.
    ''' </summary>
    Private ctxtpanNo As String = " ( Required Field ) Pan No of the reference. "
    Private ctxtEmailId As String = "Email Id of the reference. "
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private mctxtCity As String = " City of the reference. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtCountry As String = " Country of the reference. "
    Private ntxtTelNo1 As String = " Telephone no 1 of the reference. "
    Private ntxtTelNo2 As String = " Telephone no 2 of the reference. "

End Class
