''' <summary>
''' Key names for the category screen. The string value is what must match the settings file.
''' </summary>
Public Class LDCategoryMaster
    'New Enhancement Customized to display extra control/Label (Basically filling some settings parameter in xml file) - 15797
    Private ControlInfo_CompName As String = "CompName"
    Private ControlInfo_CategoryCode As String = "CategoryCode"
    Private ControlInfo_CategoryName As String = "CategoryName"
    Private ControlInfo_GroupCode As String = "GroupCode"
    Private ControlInfo_GroupName As String = "GroupName"
End Class
