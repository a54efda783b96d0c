''' <summary>
''' Holds private string fields whose values are numeric topic ids.
''' ClsControlHelperInfo.SetControlHelpInfo reads them by reflection when this type is passed as T.
''' The three address fields share one id.
''' </summary>
Public Class CDSLBranch_Help
    Dim FrmCDSLBranchMaster As String = "3009"
    Dim ctxtBranchCode As String = "1128"
    Dim ctxtBranchName As String = "1129"
    Dim ctxtAdd1 As String = "1130"
    Dim ctxtAdd2 As String = "1130"
    Dim ctxtAdd3 As String = "1130"
    Dim ctxtCity As String = "1131"
    Dim ntxtPinCode As String = "1132"
    Dim mctxtState As String = "1133"
    Dim mctxtCountry As String = "1134"
    Dim ntxtTelNo As String = "1135"
    Dim ntxtFaxNo As String = "1136"
    Dim ctxtEmailId As String = "1137"

End Class
