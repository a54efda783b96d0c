''' <summary>
''' Holds private string fields of topic ids, read by reflection when this type is passed as T to
''' ClsControlHelperInfo. The three address fields share one id.
''' </summary>
Public Class NSDLBranch_Help
    Dim FrmCDSLBranchMaster As String = "3013"
    Dim ctxtBranchCode As String = "1166"
    Dim ctxtBranchName As String = "1167"
    Dim ctxtAdd1 As String = "1168"
    Dim ctxtAdd2 As String = "1168"
    Dim ctxtAdd3 As String = "1168"
    Dim ctxtCity As String = "1169"
    Dim ntxtPinCode As String = "1170"
    Dim mctxtState As String = "1171"
    Dim mctxtCountry As String = "1172"
    Dim ntxtTelNo As String = "1173"
    Dim ntxtFaxNo As String = "1174"
    Dim ctxtEmailId As String = "1175"
End Class
