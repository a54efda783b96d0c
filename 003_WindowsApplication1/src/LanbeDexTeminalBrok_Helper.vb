' Builds the SQL text and dialog settings for the terminal broker display form, in the same shape
' as the option broker helper. GetProperValue reads the shared LD flags gmpEmp,
' gmMultiplePrincipalBrok and gReportFor and picks between two candidates. Most paths read the
' FIBE terminal table; when the first candidate wins in the browse query, getDisplayQuery_2
' supplies a distinct ST list instead. Browse and search open modal dialogs over the constructor's
' form and hand the chosen row to its FindIndex, while the fill routine passes a FIBE query to its
' FillDNFillDisplay.
Option Compare Text
Imports LdAll
Public Class LanbeDexTeminalBrok_Helper
    Private mopFrmTeminalBrok As frmDisplayTerminalBrok
    Public Sub New(ByVal poFrmTeminalBrok As frmDisplayTerminalBrok)
        mopFrmTeminalBrok = poFrmTeminalBrok
    End Sub
    ''' <summary>
    ''' Same rule as the option helper: gmpEmp without gmMultiplePrincipalBrok returns the first
    ''' value; otherwise the gReportFor test in GetProperValue_FillAndDisplay decides.
    ''' </summary>
    Public Function GetProperValue(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        If (LD.gmpEmp) Then
            If (LD.gmMultiplePrincipalBrok) Then
                Return (Me.GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY))
            Else
                Return (lValueForBlankAndN)
            End If
        Else
            Return (Me.GetProperValue_FillAndDisplay(lValueForBlankAndN, lValueForY))
        End If
    End Function
    ''' <summary>
    ''' The comparisons are case-insensitive because of Option Compare Text; a gReportFor other than
    ''' blank, FIXED_OPTION_NEW or FIXED_OPTION_EXIST returns Nothing.
    ''' </summary>
    Public Function GetProperValue_FillAndDisplay(ByVal lValueForBlankAndN As Object, ByVal lValueForY As Object) As Object
        Dim lReturnVal As Object
        If ((LD.gReportFor = "") Or (LD.gReportFor = LdAll.FIXED_OPTION_NEW)) Then
            lReturnVal = lValueForBlankAndN
        ElseIf (LD.gReportFor = LdAll.FIXED_OPTION_EXIST) Then
            lReturnVal = lValueForY
        End If
        Return (lReturnVal)
    End Function
    Public Function GetOrderBy_Helper() As String
        ' Fixed order by firm then broker code, used by the search, the FIBE browse query and the
        ' fill query.
        Return (" Order By TR_FI_NO,  TR_BK_CODE")
    End Function
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' The second candidate joins FIBE to FI on the firm number and aliases FI_BK_CODE to
        ' cs_bk_code.
        Return (Me.GetProperValue(getDisplayQuery_2, _
                                  " Select FIBE.TR_NO, fibe.tr_desc, fibe.TR_BK_CODE, " + _
                                         " FI.FI_NO, FI.FI_CODE, " + _
                                         " FI.FI_BK_CODE as cs_bk_code " + _
                                    " From FIBE, FI " + _
                                   " Where tr_fi_no = fi_no "))

    End Function

    Public Function FillTerminalBrok_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
        If (pcBrokCode Is Nothing) Then
            Return ("N")
        End If
        ' Both candidates are the same FIBE query with doubled single quotes, so the flags only
        ' matter when they make GetProperValue return Nothing; a missing broker code returns "N"
        ' before this point.
        Return (Me.GetProperValue(" Select * From FIBE " + _
                                   " Where  TR_FI_NO = '" & Replace(pcFirmNo, "'", "''") & "' and " + _
                                           "TR_BK_CODE = '" & Replace(pcBrokCode, "'", "''") & "'", _
                     " Select * From FIBE " + _
                      "  Where TR_FI_NO = '" & Replace(pcFirmNo, "'", "''") & "' and " + _
                            "TR_BK_CODE = '" & Replace(pcBrokCode, "'", "''") & "'"))
    End Function


    Public Sub OnBrowse_Helper()
        Dim lcDisplay As String

        lcDisplay = Me.GetDisplayQuery_Helper(2)
        ' cs_code ordering fits the distinct ST list from getDisplayQuery_2, which aliases ST_CODE
        ' as cs_code; the FIBE join is ordered by firm and broker code instead.
        lcDisplay = lcDisplay + Me.GetProperValue(" Order By cs_code", Me.GetOrderBy_Helper)

        Dim loBrowseFrm As New FrmCommonBrowse
        Dim laCommonBrowse As String()

        With loBrowseFrm
            .pcBrowFormCap = "Browse " & mopFrmTeminalBrok.Text
            .pcColWidth = LD.gcCommonBrowseColumnWidth
            .pcBrowQuery = lcDisplay
            ' A fixed input string "1" takes the place of the per-column settings used for option
            ' brokers.
            .pcBrowseInputString = "1"
            .mbmultivalue = True
            loBrowseFrm.ShowDialog(mopFrmTeminalBrok)

            If (.pcBrowRetString) Is Nothing Then
                Exit Sub
            End If
        End With

        ' Part 0 of the split result goes to FindIndex and part 1 is placed in an ST_CODE filter;
        ' fewer than two parts skips the lookup.
        laCommonBrowse = Split(loBrowseFrm.pcBrowRetString, LD.FIELD_SEPERATOR)
        If (laCommonBrowse.Count > 1) Then
            Dim lcFind As String
            lcFind = "ST_CODE = '" & laCommonBrowse(1) & "'"
            mopFrmTeminalBrok.FindIndex(lcFind, laCommonBrowse(0), True, False)
        End If
    End Sub
    Public Sub OnFind_Helper()
        Dim lcFind As String

        ' Both candidates are identical, so the search SQL is the FIBE list unless GetProperValue
        ' returns Nothing.
        lcFind = Me.GetProperValue(" Select TR_NO, TR_DESC, TR_FI_NO, TR_BK_CODE from FIBE ", " Select TR_NO, TR_DESC, TR_FI_NO, TR_BK_CODE from FIBE ")

        Dim loSearchFrm As New frmCommonSearch
        With loSearchFrm
            .pcSearchFormCap = "Search " & mopFrmTeminalBrok.Text
            .pcColWidth = LD.gcCommonBrowseColumnWidth
            .Height = 348 'For Search Form
            .SearchSQL = lcFind
            .OrderBy = Me.GetOrderBy_Helper
            ' Fixed list of four entries joined by LD.FIELD_SEPERATOR.
            .SearchFiledsList = "TR_DESC" + LD.FIELD_SEPERATOR + _
                        "Trim(TR_FI_NO)" + LD.FIELD_SEPERATOR + _
                        "'READONE'" + LD.FIELD_SEPERATOR + _
                        "'TR_NO'"
        End With
        loSearchFrm.ShowDialog(mopFrmTeminalBrok)
        Dim laCommonSearch As String()
        laCommonSearch = Split(loSearchFrm.pcSearchRetString, LD.FIELD_SEPERATOR)
        If (laCommonSearch.Count > 1) Then
            ' Runs only when the search result splits into at least two parts; part 1 fills the
            ' ST_COMB_CODE filter.
            mopFrmTeminalBrok.FindIndex(String.Format("ST_COMB_CODE = '{0}'", laCommonSearch(1)), laCommonSearch(0), True, False)
        End If
    End Sub

    Public Sub FillDNFillDisplay_Helper()
        Dim lcFillQuery As String
        ' Chosen by gReportFor alone. The added space keeps the ORDER BY clause apart from "From
        ' FIBE", which getDisplayQuery_1 ends with no trailing space.
        lcFillQuery = Me.GetProperValue_FillAndDisplay(getDisplayQuery_1, " Select * From FIBE ")
        lcFillQuery = lcFillQuery & " "
        lcFillQuery = lcFillQuery & Me.GetOrderBy_Helper
        mopFrmTeminalBrok.FillDNFillDisplay(lcFillQuery, New String() {"ST_CODE"}, mopFrmTeminalBrok.chkCboEditFirmNo, Nothing)
    End Sub

    Private Function getDisplayQuery_1() As String
        Return (" Select TR_NO, TR_DESC " + _
                  " From FIBE")
    End Function
    Private Function getDisplayQuery_2() As String
        ' Distinct removes repeated ST_CODE and ST_DESC pairs; the cs_code alias is what the
        ' browse ORDER BY refers to.
        Return (" select Distinct ST_CODE as cs_code, " + _
                     " ST_DESC" + _
                    " From ST")
    End Function
End Class
