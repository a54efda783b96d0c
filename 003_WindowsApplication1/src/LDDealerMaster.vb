''' <summary>
''' Holds the dealer-master control keys as private String fields whose values repeat each name
''' after ControlInfo_, readable only from inside this class.
''' </summary>
Public Class LDDealerMaster
    'New Enhancement Customized to display extra control/Label (Basically filling some settings parameter in xml file) - 15797
    Private ControlInfo_CompName As String = "CompName"
    Private ControlInfo_DealerCode As String = "DealerCode"
    Private ControlInfo_DealerName As String = "DealerName"
    Private ControlInfo_DealerType As String = "DealerType"
    Private ControlInfo_Branch As String = "Branch"
    Private ControlInfo_DealerDP As String = "DealerDP"
    Private ControlInfo_DealerSeparateDPName As String = "DealerSeparateDPName"
    Private ControlInfo_Status As String = "Status"
    Private ControlInfo_Remarks As String = "Remarks"
    Private ControlInfo_PayCat As String = "PayCat"
    ''' <summary>
    ''' PayCat, PayFixedAmt and PayPercent are three separate keys, and nothing in this class ties
    ''' them together.
    ''' </summary>
    Private ControlInfo_PayFixedAmt As String = "PayFixedAmt"
    Private ControlInfo_PayPercent As String = "PayPercent"
    Private ControlInfo_IndividualPeriod As String = "IndividualPeriod"
    Private ControlInfo_DisableTrade As String = "DisableTrade"
End Class
