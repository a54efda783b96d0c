''' <summary>
''' Ten private fields holding column-name strings, with COLUMN3, COLUMN8, COLUMN9 and COLUMN10 left
''' empty.
''' </summary>
Public Class LDTeamleaderMaster

    Dim TLEADERCODE As String = "TLEADER_CODE"

    Dim TLEADERNAME As String = "TLEADERNAME"

    Dim COLUMN3 As String = ""

    Dim HQCODE As String = "HQ_CODE"

    Dim STATECODE As String = "STATE_CODE"

    Dim ZONALCODE As String = "ZONAL_CODE"

    Dim BRANCHCODE As String = "BRANCH_CODE"

    Dim COLUMN8 As String = ""

    Dim COLUMN9 As String = ""

    Dim COLUMN10 As String = ""

End Class
