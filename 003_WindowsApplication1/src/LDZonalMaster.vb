' Partial class with six column-name fields; GROUPCODE holds "BRANCHNAME" and COLUMN6 is empty.
Partial Public Class LDZonalMaster

    Dim ZONALCODE As String = "ZONAL_CODE"

    Dim ZONALNAME As String = "ZONAL_NAME"

    Dim GROUPCODE As String = "BRANCHNAME"

    Dim HQCODE As String = "HQ_CODE"

    Dim STATECODE As String = "STATE_CODE"

    Dim COLUMN6 As String = ""

End Class
