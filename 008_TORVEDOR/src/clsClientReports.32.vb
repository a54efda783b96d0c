' Builds SQL query text for four client reports and returns it to the caller without opening a
' connection or running anything. Each function concatenates fixed fragments read from
' StringResources by numeric key, in a fixed order. Caller-supplied dates and state values are
' spliced in between those fragments after their single quotes are doubled. When gcKSINSQL matches
' resource 2143, each function appends a random number, logs the text, encrypts it with
' CommonCryptoEngine.EncryptSql, logs again, and returns the encrypted form. Two of the functions
' also take a clsconnection and call its getmaskstr while building the select list.
Imports System.math
Imports Oracle.ManagedDataAccess.Client
Imports CCMService
Imports Resources
Partial Public Class clsClientReports
#Region "getStateChargesReport"
    ''' <summary>
    ''' Returns query text only. p_ReportOption selects one of two fragment sequences, and any value
    ''' not equal to resource 859887 takes the Else sequence. The SQL is plain string concatenation,
    ''' so each fragment must stay in its current position; moving or dropping one shifts every
    ''' clause after it.
    ''' </summary>
    Public Function getStateChargesReport(ByVal p_cFromDate As String,
                                        ByVal p_cTodate As String,
                                        ByVal p_cUserId As String,
                                        ByVal p_cUserPassword As String,
                                        ByVal p_cDatabaseString As String,
                                        ByVal p_ReportOption As String,
                                        ByVal p_State As String,
                                        Optional gcKSINSQL As String = Nothing) As String
        Dim lb_IsSuccess As Boolean = False
        Dim lcSQL As String = ""

        ' Each branch is a complete query on its own, and the two share no fragments built up
        ' before this test.
        If p_ReportOption = StringResources.ReadString(859887) Then
            lcSQL = lcSQL & StringResources.ReadString(859934)
            lcSQL = lcSQL & StringResources.ReadString(860130)
            lcSQL = lcSQL & StringResources.ReadString(860235)
            lcSQL = lcSQL & StringResources.ReadString(98592)
            lcSQL = lcSQL & StringResources.ReadString(860397)
            lcSQL = lcSQL & StringResources.ReadString(860561)
            lcSQL = lcSQL & StringResources.ReadString(860693)
            lcSQL = lcSQL & StringResources.ReadString(860768)
            lcSQL = lcSQL & StringResources.ReadString(860881)
            lcSQL = lcSQL & StringResources.ReadString(470062)
            lcSQL = lcSQL & StringResources.ReadString(860994)
            lcSQL = lcSQL & StringResources.ReadString(861326)
            lcSQL = lcSQL & StringResources.ReadString(861423)
            lcSQL = lcSQL & StringResources.ReadString(861571)
            lcSQL = lcSQL & StringResources.ReadString(861773)
            ' Doubling single quotes keeps the state value inside the string literal that the
            ' surrounding fragments open and close. For example, O'Brien becomes O''Brien.
            lcSQL = lcSQL & StringResources.ReadString(862063) & Replace(p_State, "'", "''") & StringResources.ReadString(20273)
            lcSQL = lcSQL & StringResources.ReadString(788754)
            lcSQL = lcSQL & StringResources.ReadString(862235)
            lcSQL = lcSQL & StringResources.ReadString(862531)
            lcSQL = lcSQL & StringResources.ReadString(862606)
            lcSQL = lcSQL & StringResources.ReadString(862717)
            lcSQL = lcSQL & StringResources.ReadString(316461)
            lcSQL = lcSQL & StringResources.ReadString(862883)
            lcSQL = lcSQL & StringResources.ReadString(863039)
            ' The state value appears again here. The first branch splices it in four times in
            ' all, and every occurrence gets the same quote doubling.
            lcSQL = lcSQL & StringResources.ReadString(863297) & Replace(p_State, "'", "''") & StringResources.ReadString(20273)
            lcSQL = lcSQL & StringResources.ReadString(863443)
            lcSQL = lcSQL & StringResources.ReadString(788754)
            lcSQL = lcSQL & StringResources.ReadString(863577)
            lcSQL = lcSQL & StringResources.ReadString(863837)
            lcSQL = lcSQL & StringResources.ReadString(863914)
            lcSQL = lcSQL & StringResources.ReadString(864021)
            lcSQL = lcSQL & StringResources.ReadString(864179)
            lcSQL = lcSQL & StringResources.ReadString(864274)
            lcSQL = lcSQL & StringResources.ReadString(864410)
            lcSQL = lcSQL & StringResources.ReadString(864554)
            lcSQL = lcSQL & StringResources.ReadString(864647)
            lcSQL = lcSQL & StringResources.ReadString(864783)
            lcSQL = lcSQL & StringResources.ReadString(864927)
            ' The last two state insertions close with fragments 751 and 865415 instead of 20273,
            ' so each occurrence has its own surrounding syntax.
            lcSQL = lcSQL & StringResources.ReadString(865191) & Replace(p_State, "'", "''") & StringResources.ReadString(751)
            lcSQL = lcSQL & StringResources.ReadString(865304) & Replace(p_State, "'", "''") & StringResources.ReadString(865415)
            lcSQL = lcSQL & StringResources.ReadString(865438)
            lcSQL = lcSQL & StringResources.ReadString(865578)
            ' Both dates go in as text with no parsing or validation. Whatever format the caller
            ' sends reaches the query unchanged apart from quote doubling, and it must match what
            ' fragments 865687 and 865855 expect.
            lcSQL = lcSQL & StringResources.ReadString(865687) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(638031)
            lcSQL = lcSQL & StringResources.ReadString(865855) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(638031)
        Else
            ' This alternative sequence also inserts the state four times. It ends with the same
            ' 865687/865855 date fragments as the first branch, so both report options finish with
            ' an identical range filter.
            lcSQL = lcSQL & StringResources.ReadString(866023)
            lcSQL = lcSQL & StringResources.ReadString(866219)
            lcSQL = lcSQL & StringResources.ReadString(866322)
            lcSQL = lcSQL & StringResources.ReadString(866482)
            lcSQL = lcSQL & StringResources.ReadString(866802)
            lcSQL = lcSQL & StringResources.ReadString(866879)
            lcSQL = lcSQL & StringResources.ReadString(866992)
            lcSQL = lcSQL & StringResources.ReadString(867160)
            lcSQL = lcSQL & StringResources.ReadString(867428) & Replace(p_State, "'", "''") & StringResources.ReadString(20273)
            lcSQL = lcSQL & StringResources.ReadString(867574)
            lcSQL = lcSQL & StringResources.ReadString(867597)
            lcSQL = lcSQL & StringResources.ReadString(866802)
            lcSQL = lcSQL & StringResources.ReadString(866879)
            lcSQL = lcSQL & StringResources.ReadString(866992)
            lcSQL = lcSQL & StringResources.ReadString(624622)
            lcSQL = lcSQL & StringResources.ReadString(867895)
            lcSQL = lcSQL & StringResources.ReadString(868053)
            lcSQL = lcSQL & StringResources.ReadString(868321) & Replace(p_State, "'", "''") & StringResources.ReadString(868467)
            lcSQL = lcSQL & StringResources.ReadString(868474)
            lcSQL = lcSQL & StringResources.ReadString(867574)
            lcSQL = lcSQL & StringResources.ReadString(868610)
            lcSQL = lcSQL & StringResources.ReadString(868872)
            lcSQL = lcSQL & StringResources.ReadString(868937)
            lcSQL = lcSQL & StringResources.ReadString(869044)
            lcSQL = lcSQL & StringResources.ReadString(869204)
            lcSQL = lcSQL & StringResources.ReadString(869297)
            lcSQL = lcSQL & StringResources.ReadString(869429)
            lcSQL = lcSQL & StringResources.ReadString(864554)
            lcSQL = lcSQL & StringResources.ReadString(869556)
            lcSQL = lcSQL & StringResources.ReadString(869688)
            lcSQL = lcSQL & StringResources.ReadString(869815)
            lcSQL = lcSQL & StringResources.ReadString(870081) & Replace(p_State, "'", "''") & StringResources.ReadString(751)
            lcSQL = lcSQL & StringResources.ReadString(870194) & Replace(p_State, "'", "''") & StringResources.ReadString(865415)
            lcSQL = lcSQL & StringResources.ReadString(865438)
            lcSQL = lcSQL & StringResources.ReadString(98592)
            lcSQL = lcSQL & StringResources.ReadString(870309)
            lcSQL = lcSQL & StringResources.ReadString(870479)
            lcSQL = lcSQL & StringResources.ReadString(870619)
            lcSQL = lcSQL & StringResources.ReadString(870696)
            lcSQL = lcSQL & StringResources.ReadString(870817)
            lcSQL = lcSQL & StringResources.ReadString(870938)
            lcSQL = lcSQL & StringResources.ReadString(865687) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(638031)
            lcSQL = lcSQL & StringResources.ReadString(865855) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(638031)
        End If
        ' gcKSINSQL defaults to Nothing. Unless it equals resource 2143, this block is skipped and
        ' the plain SQL text is returned.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single in the range [0, 1) and advances Visual Basic's shared random
            ' sequence. The value is converted to text when concatenated; 0.7055475, for instance,
            ' is appended right after fragment 2146. The value stored in _randomSuffix is
            ' overwritten on every call that takes this path.
            _randomSuffix = Rnd()
            lcSQL = lcSQL & StringResources.ReadString(2146) & _randomSuffix
            ' The plain query is logged under the Sql category before encryption, prefixed by
            ' fragment 2151.
            Common.Logger.WriteLog(Common.LogCategory.Sql, StringResources.ReadString(2151) & lcSQL)

            ' EncryptSql's result replaces lcSQL. From this point the caller receives only the
            ' encrypted form, and the second log entry records that form.
            lcSQL = Common.CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Common.Logger.WriteLog(Common.LogCategory.Sql, StringResources.ReadString(2217) & lcSQL)
        End If
        Return (lcSQL)
    End Function
#End Region
#Region "getPanVerifyReport"
    ''' <summary>
    ''' Unlike the other builders, the select list here includes text returned by
    ''' loclsconnect.getmaskstr. loclsconnect must therefore not be Nothing, or this very first
    ''' concatenation throws a NullReferenceException.
    ''' </summary>
    Public Function getPanVerifyReport(ByVal loclsconnect As clsconnection,
                                   ByVal p_cFromDate As String,
                                   ByVal p_cTodate As String,
                                   ByVal p_cUserId As String,
                                   ByVal p_cUserPassword As String,
                                   ByVal p_cDatabaseString As String,
                                   Optional gcKSINSQL As String = Nothing) As String
        Dim lb_IsSuccess As Boolean = False
        Dim lcSQL As String = ""
        ' The getmaskstr result is inserted between fragments 871049 and 871430 exactly as
        ' returned, with no quote doubling applied.
        lcSQL = lcSQL & StringResources.ReadString(871049) & loclsconnect.getmaskstr(StringResources.ReadString(591116), StringResources.ReadString(871377)) & StringResources.ReadString(871430)
        lcSQL = lcSQL & StringResources.ReadString(872208)
        lcSQL = lcSQL & StringResources.ReadString(872352)
        lcSQL = lcSQL & StringResources.ReadString(872435)
        ' The from and to dates bound the report range. Both are quote-doubled text closed by
        ' fragment 638031, which is the same closing fragment used by every date insertion in this
        ' class.
        lcSQL = lcSQL & StringResources.ReadString(872575) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(638031)
        lcSQL = lcSQL & StringResources.ReadString(872757) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(638031)
        ' This is the same optional random-suffix, log, encrypt and log sequence as in the other
        ' builders, using the same resource keys.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            lcSQL = lcSQL & StringResources.ReadString(2146) & _randomSuffix
            Common.Logger.WriteLog(Common.LogCategory.Sql, StringResources.ReadString(2151) & lcSQL)

            lcSQL = Common.CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Common.Logger.WriteLog(Common.LogCategory.Sql, StringResources.ReadString(2217) & lcSQL)
        End If
        Return (lcSQL)
    End Function
#End Region
#Region "getDocumentDetails"
    ''' <summary>
    ''' Takes no connection and no report option, so the result depends only on the two dates and
    ''' gcKSINSQL.
    ''' </summary>
    Public Function getDocumentDetails(ByVal p_cFromDate As String,
                                       ByVal p_cTodate As String,
                                       ByVal p_cUserId As String,
                                       ByVal p_cUserPassword As String,
                                       ByVal p_cDatabaseString As String,
                                       Optional gcKSINSQL As String = Nothing) As String
        Dim lb_IsSuccess As Boolean = False
        Dim lcSQL As String = ""

        ' Assigning rather than appending starts the text from fragment 872947, so the earlier
        ' empty initialisation has no effect on the result.
        lcSQL = StringResources.ReadString(872947)
        lcSQL = lcSQL & StringResources.ReadString(873311)
        lcSQL = lcSQL & StringResources.ReadString(873509)
        lcSQL = lcSQL & StringResources.ReadString(873715)
        lcSQL = lcSQL & StringResources.ReadString(873760)
        lcSQL = lcSQL & StringResources.ReadString(873960)
        ' The date range is the only caller data in this query. As elsewhere, it is quote-doubled
        ' text that is never parsed.
        lcSQL = lcSQL & StringResources.ReadString(874172) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(638031)
        lcSQL = lcSQL & StringResources.ReadString(874420) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(638031)

        ' When the encrypt flag matches, the random suffix is added before encryption, so the
        ' logged plain text already includes it.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            lcSQL = lcSQL & StringResources.ReadString(2146) & _randomSuffix
            Common.Logger.WriteLog(Common.LogCategory.Sql, StringResources.ReadString(2151) & lcSQL)

            lcSQL = Common.CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Common.Logger.WriteLog(Common.LogCategory.Sql, StringResources.ReadString(2217) & lcSQL)
        End If
        Return (lcSQL)
    End Function
#End Region
#Region "getClientBankDetails"
    ''' <summary>
    ''' Builds a fixed base query, then extends it according to p_ReportOption. The two option
    ''' checks below are independent If statements. If the option matches neither resource 876857
    ''' nor 878391, no date range is appended at all.
    ''' </summary>
    Public Function getClientBankDetails(ByVal loclsconnect As clsconnection,
                                    ByVal p_cFromDate As String,
                                        ByVal p_cTodate As String,
                                        ByVal p_cUserId As String,
                                        ByVal p_cUserPassword As String,
                                        ByVal p_cDatabaseString As String,
                                        ByVal p_ReportOption As String,
                                        Optional gcKSINSQL As String = Nothing) As String
        Dim lb_IsSuccess As Boolean = False
        Dim lcSQL As String = ""
        lcSQL = StringResources.ReadString(874664)
        lcSQL = lcSQL & StringResources.ReadString(874783)
        ' The masked expression from getmaskstr is placed inside the select list and closed by
        ' fragment 874996. As in getPanVerifyReport, loclsconnect must not be Nothing.
        lcSQL = lcSQL & loclsconnect.getmaskstr(StringResources.ReadString(874908), StringResources.ReadString(874925)) & StringResources.ReadString(874996)
        lcSQL = lcSQL & StringResources.ReadString(875041)
        lcSQL = lcSQL & StringResources.ReadString(875041)
        lcSQL = lcSQL & StringResources.ReadString(875162)
        lcSQL = lcSQL & StringResources.ReadString(875269)
        lcSQL = lcSQL & StringResources.ReadString(875388)
        lcSQL = lcSQL & StringResources.ReadString(875576)
        lcSQL = lcSQL & StringResources.ReadString(875673)
        lcSQL = lcSQL & StringResources.ReadString(875835)
        lcSQL = lcSQL & StringResources.ReadString(875898)
        lcSQL = lcSQL & StringResources.ReadString(876072)
        lcSQL = lcSQL & StringResources.ReadString(876214)
        lcSQL = lcSQL & StringResources.ReadString(876275)
        lcSQL = lcSQL & StringResources.ReadString(876441)
        lcSQL = lcSQL & StringResources.ReadString(876566)
        lcSQL = lcSQL & StringResources.ReadString(876693)
        lcSQL = lcSQL & StringResources.ReadString(383230)
        ' For this option, extra fragments are added on both sides of the date range. The range
        ' therefore sits in the middle of the added text rather than at the end of the query.
        If p_ReportOption = StringResources.ReadString(876857) Then
            lcSQL = lcSQL & StringResources.ReadString(470062)
            lcSQL = lcSQL & StringResources.ReadString(876884)
            lcSQL = lcSQL & StringResources.ReadString(877090)
            ' These dates use fragments 877157 and 877357. They differ from the ones used under
            ' the other option, so each option filters the range through its own expressions.
            lcSQL = lcSQL & StringResources.ReadString(877157) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(638031)
            lcSQL = lcSQL & StringResources.ReadString(877357) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(638031)
            lcSQL = lcSQL & StringResources.ReadString(877565)
            lcSQL = lcSQL & StringResources.ReadString(877680)
            lcSQL = lcSQL & StringResources.ReadString(877709)
            lcSQL = lcSQL & StringResources.ReadString(877869)
            lcSQL = lcSQL & StringResources.ReadString(877942)
            lcSQL = lcSQL & StringResources.ReadString(878112)
            lcSQL = lcSQL & StringResources.ReadString(878264)
        End If
        ' This option appends only a date range, built from fragments 878424 and 878618, directly
        ' after the shared base query.
        If p_ReportOption = StringResources.ReadString(878391) Then
            lcSQL = lcSQL & StringResources.ReadString(878424) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(638031)
            lcSQL = lcSQL & StringResources.ReadString(878618) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(638031)
        End If
        ' The encryption step runs after whichever option branch applied. The suffix and
        ' encryption therefore always cover the complete query text, including any date filter.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            lcSQL = lcSQL & StringResources.ReadString(2146) & _randomSuffix
            Common.Logger.WriteLog(Common.LogCategory.Sql, StringResources.ReadString(2151) & lcSQL)

            lcSQL = Common.CommonCryptoEngine.EncryptSql(lcSQL, StringResources.ReadString(2184))
            Common.Logger.WriteLog(Common.LogCategory.Sql, StringResources.ReadString(2217) & lcSQL)
        End If
        Return (lcSQL)
    End Function
#End Region
End Class
