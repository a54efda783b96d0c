' Partial class of private string fields giving topic ids for same-named controls when used as T
' in ClsControlHelperInfo. The three address fields share one id, and the first two fields are
' empty strings.
Partial Public Class FrmLanbeDexExtracharge_Help

    Dim chkCboEditFirmNo As String = ""
    Dim leRegionCode As String = ""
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
