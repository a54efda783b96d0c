''' <summary>
''' Twelve private fields holding column-name strings, with COLUMN4, COLUMN5, COLUMN10, COLUMN11 and
''' COLUMN12 left empty.
''' </summary>
Public Class LDSubgroupMaster

    Dim SGROUPCODE As String = "SGROUPCODE"

    Dim SGROUPNAME As String = "SGROUPNAME"

    Dim GROUPCODE As String = "GROUPCODE"

    Dim COLUMN4 As String = ""

    Dim COLUMN5 As String = ""

    Dim HQCODE As String = "HQ_CODE"

    Dim STATECODE As String = "STATE_CODE"

    Dim ZONALCODE As String = "ZONAL_CODE"

    Dim BRANCHCODE As String = "BRANCH_CODE"

    Dim COLUMN10 As String = ""

    Dim COLUMN11 As String = ""

    Dim COLUMN12 As String = ""

End Class
