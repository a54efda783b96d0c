' Keeps the subgroup screen's help texts as private strings, one per entry field.
Option Strict Off
Partial Public Class LDSubgroupMaster

    Private chkCboEditFirmNo As String = " ( Required Field ) Firm Name . "
    Private ctxtSubGrpCode As String = " ( Required Field ) SubGroup Code. "
    Private CtxtSubGrpName As String = " ( Required Field ) SubGroup Name. "
    ''' <summary>
    ''' The branch code is the fourth and last required field, and the interest account and all the
    ''' address fields after it are optional.
    ''' </summary>
    Private leBranch As String = " ( Required Field ) Branch code of the Subgroup. "
    Private leInterestAc As String = "Interest A/C of the Subgroup"
    Private ctxtAdd1 As String = " Address 1 Field. "
    Private ctxtAdd2 As String = " Address 2 Field. "
    Private ctxtAdd3 As String = " Address 3 Field. "
    Private mctxtCity As String = " City of the SubGroup. "
    Private ntxtPinCode As String = " Pincode of the city. "
    Private mctxtState As String = " State of the SubGroup. "
    Private mctxtCountry As String = " Country of the SubGroup. "

End Class
