''' <summary>
''' Fourteen private fields holding column-name strings. Each name matches its text except
''' NSDLBRACHCODE ("NSDLBRANCODE") and CE_CODE ("C_CODE"), and COLUMN14 is empty.
''' </summary>
Public Class NSDLBranch

    Dim NSDLBRACHCODE As String = "NSDLBRANCODE"

    Dim NSDLBRACHNAME As String = "NSDLBRANCHNAME"

    Dim NSDLMBRID As String = "NSDLMBRID"

    Dim DPMBRID As String = "DPMBRID"

    Dim BRANCHCODE As String = "BRANCH_CODE"

    Dim STATECODE As String = "STATE_CODE"

    Dim ZONALCODE As String = "ZONAL_CODE"

    Dim BRANCHNAME As String = "BRANCHNAME"

    Dim CITYCODE As String = "CITY_CODE"

    Dim CMBPLCD As String = "CMBPLCD"

    Dim DPGRPCD As String = "DPGRPCD"

    Dim BRANCHADD As String = "BRANCHADD"

    Dim CE_CODE As String = "C_CODE"

    Dim COLUMN14 As String = ""

End Class
