''' <summary>
''' Holds private string fields of topic ids for reflection lookup as T in ClsControlHelperInfo. The
''' three address fields share one id.
''' </summary>
Public Class CDSLFamily_Help


    Dim FrmCDSLFamilymaster As String = "3010"
    Dim ctxtFamilyCode As String = "1138"
    Dim ctxtFamilyName As String = "1139"
    Dim leBranch As String = "1140"
    Dim ctxtAdd1 As String = "1141"
    Dim ctxtAdd2 As String = "1141"
    Dim ctxtAdd3 As String = "1141"
    Dim mctxtCity As String = "1142"
    Dim ntxtPinCode As String = "1143"
    Dim mctxtState As String = "1144"
    Dim mctxtCountry As String = "1145"
End Class
