''' <summary>
''' Each field holds a key name as the settings file spells it. Changing a value breaks the match;
''' renaming the field alone does not.
''' </summary>
Public Class LDBankMaster
    'New Enhancement Customized to display extra control/Label (Basically filling some settings parameter in xml file) - 15797
    Private ControlInfo_CompName As String = "CompName"
    Private ControlInfo_BankName As String = "BankName"
    Private ControlInfo_AccNo As String = "AccNo"
    Private ControlInfo_IFSC As String = "IFSC"
    Private ControlInfo_MICR As String = "MICR"
    Private ControlInfo_Branch As String = "Branch"
    Private ControlInfo_SwiftCode As String = "SwiftCode"
    Private ControlInfo_SwiftAddress As String = "SwiftAddress"
    Private ControlInfo_Remarks As String = "Remarks"
    Private ControlInfo_City As String = "City"

End Class
