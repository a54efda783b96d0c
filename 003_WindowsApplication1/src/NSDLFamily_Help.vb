''' <summary>
''' Private string fields of topic ids for reflection lookup as T in ClsControlHelperInfo. The three
''' address fields share one id.
''' </summary>
Public Class NSDLFamily_Help
    Dim FrmCDSLFamilymaster As String = "3014"
    Dim ctxtFamilyCode As String = "1176"
    Dim ctxtFamilyName As String = "1177"
    Dim leBranch As String = "1178"
    Dim ctxtAdd1 As String = "1179"
    Dim ctxtAdd2 As String = "1179"
    Dim ctxtAdd3 As String = "1179"
    Dim mctxtCity As String = "1180"
    Dim ntxtPinCode As String = "1181"
    Dim mctxtState As String = "1182"
    Dim mctxtCountry As String = "1183"
End Class
