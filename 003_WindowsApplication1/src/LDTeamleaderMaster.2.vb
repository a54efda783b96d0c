' Keeps the team leader screen's help texts as private strings, one per entry field.
Option Strict Off
Public Class LDTeamleaderMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Private ctxtTeamLeaderCode As String = " ( Required Field ) Teamleader Code.  "
    Private CtxtTeamLeaderName As String = " ( Required Field ) Teamleader Name.  "
    ''' <summary>
    ''' Only firm, code and name above are required, and the three address lines, city, pincode,
    ''' state and country are optional.
    ''' </summary>
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private mctxtCity As String = " City of the Teamleader. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the Teamleader. "
    Private mctxtCountry As String = " Country of the Teamleader. "


End Class
