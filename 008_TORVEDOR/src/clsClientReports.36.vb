' Builds the query text for two client reports by joining fragments read from StringResources.
' Each query can be narrowed by a date range whose values are quote-escaped, and the text is
' returned to the caller rather than run here. Both functions end with the same optional step:
' when gcKSINSQL compares equal to 1, a random number is appended, the plain text is logged, the
' text is encrypted with CommonCryptoEngine.EncryptSql and the encrypted form is logged as well.
' That step writes the class field _randomSuffix.
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

    ''' <summary>
    ''' Builds the audit report text in three stages: a fixed body, an optional date filter, then
    ''' the optional encryption step. The result is plain text unless that last step runs.
    ''' </summary>
    Public Function getCDDClientAuditRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcstring As String = ""
        Dim lcSubstring As String = ""

        Dim lboption As Boolean = False

        ' The fragments are joined with no separator, so any spacing or punctuation between
        ' clauses must come from the resource strings themselves. Reordering these lines changes
        ' the resulting text.
        lcstring = ""
        lcstring = lcstring & StringResources.ReadString(954560)
        lcstring = lcstring & StringResources.ReadString(954669)
        lcstring = lcstring & StringResources.ReadString(954786)
        lcstring = lcstring & StringResources.ReadString(954903)
        lcstring = lcstring & StringResources.ReadString(954998)
        lcstring = lcstring & StringResources.ReadString(955093)
        lcstring = lcstring & StringResources.ReadString(955214)
        lcstring = lcstring & StringResources.ReadString(955335)
        lcstring = lcstring & StringResources.ReadString(955462)
        lcstring = lcstring & StringResources.ReadString(955589)
        lcstring = lcstring & StringResources.ReadString(955710)
        lcstring = lcstring & StringResources.ReadString(955831)
        lcstring = lcstring & StringResources.ReadString(955952)
        lcstring = lcstring & StringResources.ReadString(956073)
        lcstring = lcstring & StringResources.ReadString(956203)
        lcstring = lcstring & StringResources.ReadString(956333)
        lcstring = lcstring & StringResources.ReadString(956537)
        lcstring = lcstring & StringResources.ReadString(956741)
        lcstring = lcstring & StringResources.ReadString(956893)
        lcstring = lcstring & StringResources.ReadString(957045)
        lcstring = lcstring & StringResources.ReadString(957166)
        lcstring = lcstring & StringResources.ReadString(957287)
        lcstring = lcstring & StringResources.ReadString(957475)
        lcstring = lcstring & StringResources.ReadString(957663)
        lcstring = lcstring & StringResources.ReadString(957869)
        lcstring = lcstring & StringResources.ReadString(958077)
        lcstring = lcstring & StringResources.ReadString(958190)
        lcstring = lcstring & StringResources.ReadString(958303)
        lcstring = lcstring & StringResources.ReadString(958412)
        lcstring = lcstring & StringResources.ReadString(958521)
        lcstring = lcstring & StringResources.ReadString(958626)
        lcstring = lcstring & StringResources.ReadString(958731)
        lcstring = lcstring & StringResources.ReadString(958858)
        lcstring = lcstring & StringResources.ReadString(958985)
        lcstring = lcstring & StringResources.ReadString(959100)
        lcstring = lcstring & StringResources.ReadString(959215)
        lcstring = lcstring & StringResources.ReadString(959345)
        lcstring = lcstring & StringResources.ReadString(959475)
        lcstring = lcstring & StringResources.ReadString(959596)
        lcstring = lcstring & StringResources.ReadString(959717)
        lcstring = lcstring & StringResources.ReadString(959834)
        lcstring = lcstring & StringResources.ReadString(959951)
        lcstring = lcstring & StringResources.ReadString(960072)
        lcstring = lcstring & StringResources.ReadString(960193)
        lcstring = lcstring & StringResources.ReadString(960347)
        lcstring = lcstring & StringResources.ReadString(960501)
        lcstring = lcstring & StringResources.ReadString(960697)
        lcstring = lcstring & StringResources.ReadString(960893)
        lcstring = lcstring & StringResources.ReadString(961061)
        lcstring = lcstring & StringResources.ReadString(961229)
        lcstring = lcstring & StringResources.ReadString(961379)
        lcstring = lcstring & StringResources.ReadString(961529)
        lcstring = lcstring & StringResources.ReadString(961648)
        lcstring = lcstring & StringResources.ReadString(961767)
        lcstring = lcstring & StringResources.ReadString(961959)
        lcstring = lcstring & StringResources.ReadString(962151)
        lcstring = lcstring & StringResources.ReadString(962301)
        lcstring = lcstring & StringResources.ReadString(962451)
        lcstring = lcstring & StringResources.ReadString(962641)
        lcstring = lcstring & StringResources.ReadString(962738)
        lcstring = lcstring & StringResources.ReadString(962837)
        lcstring = lcstring & StringResources.ReadString(962940)
        ' The date filter is added only when p_CheckState equals the resource value 615637. Any
        ' other value leaves the body without a date filter.
        If p_CheckState = StringResources.ReadString(615637) Then
            lcstring = lcstring & StringResources.ReadString(963106)
            ' Each single quote in the date is doubled before it is placed between the surrounding
            ' fragments, so a value such as O'Neil becomes O''Neil, the usual escaping for a
            ' quoted text literal. The date's format is not checked here.
            lcstring = lcstring & StringResources.ReadString(615774) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(602436)
            lcstring = lcstring & StringResources.ReadString(963268)
            lcstring = lcstring & StringResources.ReadString(615952) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(616009)
        End If

        ' gcKSINSQL is a String compared with the number 1, so Visual Basic converts it to a
        ' number for this test. A value of "1" or "1.0" therefore passes.
        If gcKSINSQL = 1 Then
            ' Rnd() yields a Single from 0 up to but not including 1. It is stored in the class
            ' field _randomSuffix and appended after fragment 2146, which varies the text from one
            ' call to the next.
            _randomSuffix = Rnd()
            lcstring = lcstring & StringResources.ReadString(2146) & _randomSuffix
            ' The plain and encrypted forms both go to the SQL log category, the plain form first.
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2151) & lcstring)
            lcstring = CommonCryptoEngine.EncryptSql(lcstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2217) & lcstring)
        End If
        ' The caller receives encrypted text only when the gcKSINSQL test passed and plain text
        ' otherwise, so it must know which form it asked for.
        getCDDClientAuditRpt = lcstring

    End Function

    ''' <summary>
    ''' Returns one of two report texts chosen by p_cCondition, each with its own optional date
    ''' filter. Whichever text is chosen then passes through the same encryption step as the audit
    ''' report.
    ''' </summary>
    Public Function getUtiUIDAuthDetailsRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcstring As String = ""
        Dim lcSubstring As String = ""

        Dim lboption As Boolean = False

        ' The condition is matched against two resource values in turn. If it matches neither,
        ' lcstring stays empty and the function returns an empty string. When gcKSINSQL is 1 in
        ' that case, the result is only fragment 2146 plus the random number, encrypted.
        If p_cCondition = StringResources.ReadString(963416) Then
            lcstring = ""
            lcstring = lcstring & StringResources.ReadString(963447)
            lcstring = lcstring & StringResources.ReadString(963532)
            lcstring = lcstring & StringResources.ReadString(963619)
            lcstring = lcstring & StringResources.ReadString(963708)
            lcstring = lcstring & StringResources.ReadString(963842)
            lcstring = lcstring & StringResources.ReadString(963927)
            lcstring = lcstring & StringResources.ReadString(963986)
            lcstring = lcstring & StringResources.ReadString(964069)
            lcstring = lcstring & StringResources.ReadString(964142)
            lcstring = lcstring & StringResources.ReadString(964205)
            lcstring = lcstring & StringResources.ReadString(964272)
            lcstring = lcstring & StringResources.ReadString(964432)
            lcstring = lcstring & StringResources.ReadString(964562)
            lcstring = lcstring & StringResources.ReadString(964647)
            lcstring = lcstring & StringResources.ReadString(964714)
            ' The first branch places its date filter in the middle of the body. The fragments
            ' from 867574 onward are appended whether or not the filter is present, so they must
            ' read correctly in both cases.
            If p_CheckState = StringResources.ReadString(615637) Then
                lcstring = lcstring & StringResources.ReadString(964864)
                lcstring = lcstring & StringResources.ReadString(615774) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(602436)
                lcstring = lcstring & StringResources.ReadString(964994)
                lcstring = lcstring & StringResources.ReadString(615952) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(616009)
            End If
            lcstring = lcstring & StringResources.ReadString(867574)
            lcstring = lcstring & StringResources.ReadString(965113)
            lcstring = lcstring & StringResources.ReadString(965198)
            lcstring = lcstring & StringResources.ReadString(965245)
            lcstring = lcstring & StringResources.ReadString(965292)
            lcstring = lcstring & StringResources.ReadString(965337)
            lcstring = lcstring & StringResources.ReadString(965424)
            lcstring = lcstring & StringResources.ReadString(965485)
            lcstring = lcstring & StringResources.ReadString(965570)
            lcstring = lcstring & StringResources.ReadString(965645)
            lcstring = lcstring & StringResources.ReadString(965710)
            lcstring = lcstring & StringResources.ReadString(965779)
            lcstring = lcstring & StringResources.ReadString(965894)
            lcstring = lcstring & StringResources.ReadString(966026)
            lcstring = lcstring & StringResources.ReadString(966073)
            lcstring = lcstring & StringResources.ReadString(966108)
            lcstring = lcstring & StringResources.ReadString(966400)

        ElseIf p_cCondition = StringResources.ReadString(966461) Then
            lcstring = ""
            lcstring = lcstring & StringResources.ReadString(966492)
            lcstring = lcstring & StringResources.ReadString(966561)
            lcstring = lcstring & StringResources.ReadString(966624)
            lcstring = lcstring & StringResources.ReadString(966669)
            lcstring = lcstring & StringResources.ReadString(966750)
            lcstring = lcstring & StringResources.ReadString(966813)
            lcstring = lcstring & StringResources.ReadString(966872)
            lcstring = lcstring & StringResources.ReadString(966923)
            lcstring = lcstring & StringResources.ReadString(966964)
            lcstring = lcstring & StringResources.ReadString(967021)
            lcstring = lcstring & StringResources.ReadString(967082)
            lcstring = lcstring & StringResources.ReadString(967153)
            lcstring = lcstring & StringResources.ReadString(967194)
            ' Uses the same test and the same from/to fragments (615774, 602436, 615952, 616009)
            ' as the audit report. Only the leading fragment of each date pair differs between the
            ' three places.
            If p_CheckState = StringResources.ReadString(615637) Then
                lcstring = lcstring & StringResources.ReadString(967239)
                lcstring = lcstring & StringResources.ReadString(615774) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(602436)
                lcstring = lcstring & StringResources.ReadString(967379)
                lcstring = lcstring & StringResources.ReadString(615952) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(616009)
            End If
            lcstring = lcstring & StringResources.ReadString(967504)

        End If

        ' This step is identical to the one in the audit report, so any change to the encryption
        ' or logging must be made in both functions.
        If gcKSINSQL = 1 Then
            _randomSuffix = Rnd()
            lcstring = lcstring & StringResources.ReadString(2146) & _randomSuffix
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2151) & lcstring)
            lcstring = CommonCryptoEngine.EncryptSql(lcstring, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.SQL, StringResources.ReadString(2217) & lcstring)
        End If
        ' Assigning to the function name sets the return value, and control then reaches End
        ' Function.
        getUtiUIDAuthDetailsRpt = lcstring

    End Function

End Class
