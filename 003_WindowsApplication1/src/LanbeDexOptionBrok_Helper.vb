' Builds the SQL text and the browse and search settings that the option broker display form uses,
' choosing between FI/CS queries and ST queries. Every choice goes through GetProperValue, which
' reads the shared LD flags gmpEmp, gmMultiplePrincipalBrok and gReportFor, so those globals must
' be set before any helper runs. OnBrowse_Helper and OnFind_Helper open a common dialog modally
' over the form given to the constructor, then pass the picked row back through the form's
' FindIndex. FillDNFillDisplay_Helper hands a fill query to the form's FillDNFillDisplay. Option
' Compare Text makes the gReportFor comparisons case-insensitive.
Option Compare Text
Imports CCMService.Common
Imports LdAll
Public Class LanbeDexOptionBrok_Helper
    ''' <summary>
    ''' Form passed to the constructor; it is the dialog owner, the caption source, and the target
    ''' of FindIndex and FillDNFillDisplay.
    ''' </summary>
    Private mopFrmOptionBrok As frmDisplayOptionBrok
    Public Sub New(ByVal poFrmOptionBrok As frmDisplayOptionBrok)
        mopFrmOptionBrok = poFrmOptionBrok
    End Sub
    ''' <summary>
    ''' Returns the first argument outright when gmpEmp is set and gmMultiplePrincipalBrok is not;
    ''' in every other flag combination the gReportFor test decides. For example, gmpEmp True with
    ''' gmMultiplePrincipalBrok False gives the first value even when gReportFor is
    ''' FIXED_OPTION_EXIST.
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
    ''' A blank gReportFor or FIXED_OPTION_NEW picks the first value, and FIXED_OPTION_EXIST picks
    ''' the second; any other gReportFor leaves lReturnVal unassigned, so Nothing comes back.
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
        ' FI_CODE ordering pairs with the FI query from getDisplayQuery_2, and ST_CODE ordering
        ' with the other choice.
        Return (Me.GetProperValue(" Order By FI_CODE", " Order By ST_CODE"))
    End Function
    Public Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2, Optional ByVal gcksinsql As String = "0") As String
        Dim lcDisplay As String
        ' getDisplayQuery_2 is called here and its FI query is the first candidate. The second
        ' candidate joins CS to CS.DB_DATE and CS.BANK with Oracle (+) outer joins, so CS rows
        ' without a date or bank row still appear; a null date is shown as the text 'NULL'.
        lcDisplay = Me.GetProperValue(getDisplayQuery_2, _
                     " Select CS_CODE, CS_DESC, CS_PRINCI, " + _
                           " Case When CS.DB_DATE.CS_DB_DATE IS Null Then 'NULL' " + _
                                " Else CS.DB_DATE.CS_DB_DATE End as CS_DEALINGBRNO, " + _
                            " CS.BANK.CS_BANKNAME, CS.BANK.CS_BRNO, CS.BANK.CS_SWCD, CS.BANK.CS_SWBRNO, CS_REGBROK, " + _
                            " CS_PAYCHRGS, CS_ACTIVE" + _
                         " From Cs, CS.DB_DATE, CS.BANK " + _
                        " Where  CS.CS_INSTCODE = CS.DB_DATE.CS_INSTCODE(+) and " + _
                                "CS.DB_DATE.CS_INSTCODE = CS.BANK.CS_INSTCODE(+) ")
        ' With gcksinsql "1", a Rnd() value is stored in LD.gcRndNUmForDslog and appended after "
        ' and '". The text is logged, passed through CommonCryptoEngine.EncryptSql, and logged
        ' again, so the caller receives the encrypted form.
        If (gcksinsql = "1") Then
            LD.gcRndNUmForDslog = Rnd()
            lcDisplay = lcDisplay & " and '" & LD.gcRndNUmForDslog
            Logger.WriteLog(LogCategory.Trace, "GetDisplayQuery_2: lcDisplay (without Encrypt): " & lcDisplay)
            lcDisplay = CommonCryptoEngine.EncryptSql(lcDisplay, "<SQL_CRYPTO_KEY>")
            Logger.WriteLog(LogCategory.Trace, "GetDisplayQuery_2:   lcDisplay (after Encrypt): " & lcDisplay)
        End If
        Return (lcDisplay)
    End Function

    Public Function FillOptionBrok_Helper(Optional ByVal pcBrokCode As String = Nothing, Optional ByVal pcFirmNo As String = Nothing) As String
        ' A missing broker code short-circuits to the string "N" instead of a query.
        If (pcBrokCode Is Nothing) Then
            Return ("N")
        End If
        ' Single quotes in both inputs are doubled before they go inside SQL literals, so a firm
        ' number O'K becomes 'O''K'.
        Return (Me.GetProperValue(" Select * From FI " + _
                                   " Where  FI_NO = '" & Replace(pcFirmNo, "'", "''") & "' and " + _
                                           "FI_BK_CODE = '" & Replace(pcBrokCode, "'", "''") & "'", _
                     " Select * From ST " + _
                      "  Where ST_FI_NO = '" & Replace(pcFirmNo, "'", "''") & "' and " + _
                            "ST_CODE ='" & Replace(pcBrokCode, "'", "''") & "'"))
    End Function


    Public Sub OnBrowse_Helper()
        Dim lcDisplay As String

        ' Asks for the encrypted form; the ORDER BY clause is then appended to that result.
        lcDisplay = GetDisplayQuery_Helper(2, "1")
        lcDisplay = lcDisplay + GetOrderBy_Helper()

        Dim loBrowseFrm As New FrmCommonBrowse
        Dim laCommonBrowse As String()

        With loBrowseFrm
            .pcBrowFormCap = "Browse " & mopFrmOptionBrok.Text
            .pcColWidth = LD.gcCommonBrowseColumnWidth
            .pcBrowQuery = lcDisplay
            ' Four entries joined by LD.FIELD_SEPERATOR, each picked by GetProperValue, give the
            ' browse form its input settings.
            .pcBrowseInputString = Me.GetProperValue("ST_CODE", "'ST_CODE'") & LD.FIELD_SEPERATOR & _
                                   Me.GetProperValue("Trim(ST_FI_NO)", "'READONE'") & LD.FIELD_SEPERATOR & _
                                   Me.GetProperValue("Trim(ST_FI_NO)", "'READONE'") & LD.FIELD_SEPERATOR & _
                                   Me.GetProperValue(" Select CS_CODE, CS_DESC From CS ", "'CS_CODE'")
            .mbmultivalue = True
            loBrowseFrm.ShowDialog(mopFrmOptionBrok)

            If (.pcBrowRetString) Is Nothing Then
                Exit Sub
            End If
        End With

        ' The returned string is split on the same separator. Part 0 goes to FindIndex as its
        ' second argument, and part 1 becomes the ST_CODE filter, so parts "A" and "X" search
        ' ST_CODE = 'X'. With fewer than two parts nothing is located.
        laCommonBrowse = Split(loBrowseFrm.pcBrowRetString, LD.FIELD_SEPERATOR)
        If (laCommonBrowse.Count > 1) Then
            Dim lcFind As String
            lcFind = "ST_CODE = '" & laCommonBrowse(1) & "'"
            mopFrmOptionBrok.FindIndex(lcFind, laCommonBrowse(0), True, False)
        End If
    End Sub
    Public Sub OnFind_Helper()
        Dim lcFind As String

        ' The ST branch builds st_comb_code as ST_FI_NO concatenated with ST_CODE, which is the
        ' value the ST_COMB_CODE filter below matches against.
        lcFind = Me.GetProperValue(" Select CS_CODE, CS_DESC From CS ", _
                                    "Select  ST_FI_NO, ST_CODE, ST_DESC, ST_FI_NO||ST_CODE as st_comb_code From ST ")
        Dim loSearchFrm As New frmCommonSearch
        With loSearchFrm
            .pcSearchFormCap = "Search " & mopFrmOptionBrok.Text
            .pcColWidth = LD.gcCommonBrowseColumnWidth
            .Height = 348 'For Search Form
            .SearchSQL = lcFind
            .OrderBy = Me.GetOrderBy_Helper
            ' ST_DESC leads the list in both cases; the other four entries follow the same
            ' GetProperValue choices as the browse input string.
            .SearchFiledsList = "ST_DESC" & LD.FIELD_SEPERATOR & _
                                Me.GetProperValue("ST_CODE", "'ST_CODE'") & LD.FIELD_SEPERATOR & _
                                Me.GetProperValue("Trim(ST_FI_NO)", "'READONE'") & LD.FIELD_SEPERATOR & _
                                Me.GetProperValue("Trim(ST_FI_NO)", "'READONE'") & LD.FIELD_SEPERATOR & _
                                Me.GetProperValue(" Select CS_CODE, CS_DESC From CS ", "'CS_CODE'")
        End With
        loSearchFrm.ShowDialog(mopFrmOptionBrok)

        Dim laCommonSearch As String()
        ' pcSearchRetString is split on LD.FIELD_SEPERATOR, and FindIndex runs only when at least
        ' two parts come back.
        laCommonSearch = Split(loSearchFrm.pcSearchRetString, LD.FIELD_SEPERATOR)
        If (laCommonSearch.Count > 1) Then
            mopFrmOptionBrok.FindIndex($"ST_COMB_CODE = '{laCommonSearch(1)}'", laCommonSearch(0), True, False)
        End If
    End Sub
    Public Sub FillDNFillDisplay_Helper()
        Dim lcFillQuery As String
        ' Both pieces use GetProperValue_FillAndDisplay, so the gmpEmp flags play no part and both
        ' follow the same gReportFor branch; the ST select and its FR/OR class-group filter are
        ' chosen together. The result is keyed on ST_CODE and tied to the form's firm-number
        ' combo.
        lcFillQuery = Me.GetProperValue_FillAndDisplay(getDisplayQuery_1, " Select * From ST")
        lcFillQuery = lcFillQuery & Me.GetProperValue_FillAndDisplay("The Bank Code + (Option Broker Code)", " where (ST_CLS_GR_1 in 'FR' or ST_CLS_GR_1 in 'OR' ) ")
        mopFrmOptionBrok.FillDNFillDisplay(lcFillQuery, New String() {"ST_CODE"}, mopFrmOptionBrok.chkCboEditFirmNo, Nothing)
    End Sub

    Private Function getDisplayQuery_1() As String
        ' Column list for the blank or new fill query over ST.
        Return (" Select ST_CODE, ST_DESC, ST_CLS_GR_1, ST_FI_NO, ST_INSTCODE" + _
                       " From ST")
    End Function
    Private Function getDisplayQuery_2() As String
        ' FI_BK_CODE is aliased cs_bk_code for the browse display.
        Return (" Select FI_CODE, " + _
                        " FI_BK_CODE as cs_bk_code, " + _
                        " FI_NO " + _
                   " From FI ")
    End Function



End Class
