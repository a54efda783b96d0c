''' <summary>
''' Holds three nested key sets: courier, introducer and analyst. Each set repeats the same nine
''' keys and adds one type key of its own.
''' </summary>
Public Class LDCourOrIntroOrAnalyst

    '[Mod_V2.0]
    'New Enhancement Customized to display extra control/Label (Basically filling some settings parameter in xml file) - 20085
    Public Class ControlInfo_Courier
        ''' <summary>
        ''' These keys have the same values as the matching fields in ControlInfo_Introducer and
        ''' ControlInfo_Analyst.
        ''' </summary>
        Private ControlInfo_CompName As String = "CompName"
        Private ControlInfo_Code As String = "Code"
        Private ControlInfo_Name As String = "Name"
        Private ControlInfo_Branch As String = "Branch"
        Private ControlInfo_SwiftCode As String = "SwiftCode"
        Private ControlInfo_SwiftAddress As String = "SwiftAddress"
        Private ControlInfo_Remarks As String = "Remarks"
        Private ControlInfo_City As String = "City"
        Private ControlInfo_Status As String = "Status"

        ''' <summary>
        ''' This is the only key in this set that the other two sets do not have.
        ''' </summary>
        Private ControlInfo_CourierType As String = "CourierType"
    End Class

    '[Mod_V2.0]
    'New Enhancement Customized to display extra control/Label (Basically filling some settings parameter in xml file) - 20085
    Public Class ControlInfo_Introducer
        ''' <summary>
        ''' These keys have the same values as the matching fields in ControlInfo_Courier.
        ''' </summary>
        Private ControlInfo_CompName As String = "CompName"
        Private ControlInfo_Code As String = "Code"
        Private ControlInfo_Name As String = "Name"
        Private ControlInfo_Branch As String = "Branch"
        Private ControlInfo_SwiftCode As String = "SwiftCode"
        Private ControlInfo_SwiftAddress As String = "SwiftAddress"
        Private ControlInfo_Remarks As String = "Remarks"
        Private ControlInfo_City As String = "City"
        Private ControlInfo_Status As String = "Status"

        ''' <summary>
        ''' This key is what sets the introducer set apart from the courier and analyst sets.
        ''' </summary>
        Private ControlInfo_IntroducerType As String = "IntroducerType"
    End Class

    '[Mod_V2.0]
    'New Enhancement Customized to display extra control/Label (Basically filling some settings parameter in xml file) - 20085
    Public Class ControlInfo_Analyst
        ''' <summary>
        ''' These keys have the same values as the matching fields in the other two nested sets.
        ''' </summary>
        Private ControlInfo_CompName As String = "CompName"
        Private ControlInfo_Code As String = "Code"
        Private ControlInfo_Name As String = "Name"
        Private ControlInfo_Branch As String = "Branch"
        Private ControlInfo_SwiftCode As String = "SwiftCode"
        Private ControlInfo_SwiftAddress As String = "SwiftAddress"
        Private ControlInfo_Remarks As String = "Remarks"
        Private ControlInfo_City As String = "City"
        Private ControlInfo_Status As String = "Status"

        ''' <summary>
        ''' This key is what sets the analyst set apart from the other two sets.
        ''' </summary>
        Private ControlInfo_AnalystType As String = "AnalystType"
    End Class

End Class
