' Keeps the relationship screen's help texts as private strings, one per entry field.
Option Strict Off
Public Class LDRelationshipMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Private ctxtRelationCode As String = " ( Required Field ) Relationship Code. "
    Private CtxtRelationName As String = " ( Required Field ) Relationship Name. "
    ''' <summary>
    ''' The address, city, pincode, state, country, telephone and mobile texts carry no required
    ''' marker, so only firm, code and name above do.
    ''' </summary>
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private mctxtCity As String = " City of the Relationship. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the Relationship. "
    Private mctxtCountry As String = " Country of the Relationship. "
    Private ntxtTelNo As String = "Telephone no of Relationship. "
    Private ntxtMobNo As String = "Mobile no of Relationship. "

End Class
