''' <summary>
''' Declares two classes of private control-key String fields, one for client entries and one for
''' scrip entries. Each field holds the text after ControlInfo_ in its name, except where the value
''' is left empty.
''' </summary>
Public Class LanbeDexClScripBrok
    Private ControlInfo_CompName As String = "CompName"
    Private ControlInfo_Code As String = "Code"
    ''' <summary>
    ''' Address here, and City below, start as empty strings instead of their own suffixes.
    ''' </summary>
    Private ControlInfo_Address As String = ""
    Private ControlInfo_Name As String = "Name"
    Private ControlInfo_City As String = ""
    Private ControlInfo_Address1 As String = "Address1"
    Private ControlInfo_State As String = "State"
    Private ControlInfo_PIN As String = "PIN"
    Private ControlInfo_Phone1 As String = "Phone1"
End Class

Public Class LanbeDexConScripBrok
    Private ControlInfo_CompName As String = "CompName"
    Private ControlInfo_ScripCode As String = "ScripCode"
    Private ControlInfo_ScripName As String = "ScripName"
    Private ControlInfo_ConsiderForBrokCal As String = "ConsiderForBrokCal"
    Private ControlInfo_UpToDate As String = "UpToDate"
    Private ControlInfo_CloseOutRate As String = "CloseOutRate"
    Private ControlInfo_Address1 As String = "Address1"
    Private ControlInfo_Remarks As String = "Remarks"
End Class
