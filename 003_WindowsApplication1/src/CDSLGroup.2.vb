''' <summary>
''' Holds help strings for a group record; only the DP code, group code and group name are marked
''' required, while the contact, address and remarks inputs are optional.
''' </summary>
Public Class CDSLGroup

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private ctxtGroupCode As String = " ( Required Field ) Group Code. "
    Private ctxtGroupName As String = " ( Required Field ) Group Name. "
    ''' <summary>
    ''' Phone, fax and email come before the address lines here, the reverse of the branch ordering.
    ''' </summary>
    Private ntxtPhoneNo As String = " Phone No of the group. "
    Private ntxtFaxNo As String = " Fax No of the group. "
    Private ctxtEmailId As String = " Email Id of the group. "
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private ctxtCity As String = " City of the region. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the group. "
    Private mctxtCountry As String = " State of the region. "
    Private ctxtRemarks As String = " Any Remarks related to group. "

End Class
