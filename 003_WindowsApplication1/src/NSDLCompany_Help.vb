''' <summary>
''' Holds private string fields of topic ids, read by reflection as T in ClsControlHelperInfo. Only
''' the three address fields share an id. Declaration order does not affect the lookup, which
''' matches by name.
''' </summary>
Public Class NSDLCompany_Help
    Dim FrmCDSLBranchMaster As String = "3012"
    Dim ctxtDpId As String = "1153"
    Dim ctxtCompName As String = "1154"
    Dim ntxtPhone As String = "1159"
    Dim ntxtFax As String = "1160"
    Dim ctxtEmailId As String = "1161"
    Dim ctxtAdd1 As String = "1155"
    Dim ctxtAdd2 As String = "1155"
    Dim ctxtAdd3 As String = "1155"
    Dim mctxtCity As String = "1156"
    Dim ntxtPinCode As String = "1157"
    Dim mctxtState As String = "1158"
    Dim ctxtSebiNo As String = "1162"
    Dim ctxtPanNo As String = "1163"
    Dim dteRegistrationDate As String = "1165"
    Dim ctxtRegistrationNo As String = "1164"
End Class
