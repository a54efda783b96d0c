''' <summary>
''' Holds private string fields of numeric topic ids, looked up by reflection when this type is
''' passed as T to ClsControlHelperInfo.SetControlHelpInfo. Only the three address fields share an
''' id; every other field has its own.
''' </summary>
Public Class CDSLCompanyMaster_Help

    Dim FrmCDSLCompany As String = "3008"
    Dim ntxtDpId As String = "1114"
    Dim ctxtCompName As String = "1115"
    Dim ctxtAdd1 As String = "1116"
    Dim ctxtAdd2 As String = "1116"
    Dim ctxtAdd3 As String = "1116"
    Dim mctxtCity As String = "1117"
    Dim ntxtPincode As String = "1118"
    Dim mctxtState As String = "1119"
    Dim ntxtPhone As String = "1120"
    Dim ntxtFax As String = "1121"
    Dim ctxtEmailId As String = "1122"
    Dim ctxtSebiNo As String = "1123"
    Dim ctxtPanNo As String = "1124"
    Dim ctxtRegistrationNo As String = "1125"
    Dim dteRegistrationDate As String = "1126"
    Dim ctxtWebSite As String = "1127"
End Class
