''' <summary>
''' Holds help strings for the inputs of a branch record, keyed by control-style field names. The DP
''' code, region code, branch code and branch name are marked required, while the address, contact
''' and location inputs carry no such marker.
''' </summary>
Public Class CDSLBranch

    Private chkCboEditFirmNo As String = " ( Required Field ) DP Code . "
    Private leRegionCode As String = " ( Required Field ) Region Code. "
    Private ctxtBranchCode As String = " ( Required Field ) Branch Code. "
    Private ctxtBranchName As String = " ( Required Field ) Branch Name. "
    ''' <summary>
    ''' The three address lines share one text and differ only by their number.
    ''' </summary>
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private ntxtTelNo As String = " Telephone no of the branch. "
    Private ntxtFaxNo As String = " Fax No of the Branch. "
    Private ctxtEmailId As String = " Email Id of the branch. "
    Private ctxtCity As String = " Branch present in the city. "
    Private ntxtPinCode As String = " Pincode of the branch city. "
    Private mctxtState As String = " Branch present in the state. "
    Private mctxtCountry As String = " Branch present in the country. "

End Class
