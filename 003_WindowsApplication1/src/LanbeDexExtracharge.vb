''' <summary>
''' Holds the extra-charge control keys, including ServiceTax, SBCess and KKCess, as private String
''' fields whose values repeat each name after ControlInfo_.
''' </summary>
Public Class LanbeDexExtracharge
    Private ControlInfo_CompName As String = "CompName"
    Private ControlInfo_ExtraChargeName As String = "ExtraChargeName"
    Private ControlInfo_ExtraChargeDescription As String = "ExtraChargeDescription"
    Private ControlInfo_ServiceTax As String = "ServiceTax"
    Private ControlInfo_SBCess As String = "SBCess"
    Private ControlInfo_KKCess As String = "KKCess"
    Private ControlInfo_Remarks As String = "Remarks"

End Class
