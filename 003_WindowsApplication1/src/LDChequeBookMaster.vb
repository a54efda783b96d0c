''' <summary>
''' Key names for the cheque book screen. FromLeaves and UptoLeaves are separate keys and need
''' separate entries.
''' </summary>
Public Class LDChequeBookMaster
    'New Enhancement Customized to display extra control/Label (Basically filling some settings parameter in xml file) - 15797
    Private ControlInfo_CompName As String = "CompName"
    Private ControlInfo_BankName As String = "BankName"
    Private ControlInfo_BookType As String = "BookType"
    Private ControlInfo_FromLeaves As String = "FromLeaves"
    Private ControlInfo_UptoLeaves As String = "UptoLeaves"
End Class
