' Builds the SQL text for several audit and log reports and returns it as a string without running
' it. Each function joins fixed fragments read from StringResources by numeric id and splices in
' the caller's date bounds after doubling single quotes. One report also splices in an optional
' user filter. Every function then runs the same finishing step, gated on the optional gcKSINSQL
' argument: it appends a Rnd() value, logs the plain text, encrypts it with
' CommonCryptoEngine.EncryptSql and logs the encrypted form. The functions share only the
' _randomSuffix member, which that step overwrites, and they can be called in any order.
Option Strict Off
Option Explicit On

Imports System
Imports System.Math
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR.ErrorRecord
Imports System.Data.Common
Imports CCMService.Common
Imports Resources

Partial Public Class clsClientReports

#Region "Forms Detail Report"

    ''' <summary>
    ''' Returns the query text for this report; the only inputs that change the result are
    ''' p_cFromDate, p_cTodate and gcKSINSQL. Fragments are appended strictly in sequence, so
    ''' inserting or reordering a ReadString call changes the SQL's structure, not just its wording.
    ''' </summary>
    Function getComRptutiOracleAudit(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, _
                ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                ByVal p_cFromDate As String, ByVal p_cTodate As String, _
                ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, _
                ByVal p_cServeroutput As String, ByVal p_cUserId As String, _
                ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String,
                Optional ByVal gcKSINSQL As String = Nothing) As String


        Dim gstrSQL As String = ""
        Dim strOnClause As String = ""
        Dim IsToAppend As Boolean

        ' First block of fixed fragments. Several of these ids are read again in the second block
        ' below, so changing the text behind one id changes both blocks at once.
        gstrSQL &= StringResources.ReadString(794389)
        gstrSQL &= StringResources.ReadString(794514)
        gstrSQL &= StringResources.ReadString(794595)
        gstrSQL &= StringResources.ReadString(794743)
        gstrSQL &= StringResources.ReadString(794754)
        gstrSQL &= StringResources.ReadString(794827)
        gstrSQL &= StringResources.ReadString(794858)
        gstrSQL &= StringResources.ReadString(794927)
        gstrSQL &= StringResources.ReadString(794958)
        gstrSQL &= StringResources.ReadString(795051)
        gstrSQL &= StringResources.ReadString(795090)
        gstrSQL &= StringResources.ReadString(795191)
        gstrSQL &= StringResources.ReadString(795224)
        gstrSQL &= StringResources.ReadString(795321)
        gstrSQL &= StringResources.ReadString(795350)
        gstrSQL &= StringResources.ReadString(795453)
        gstrSQL &= StringResources.ReadString(795492)
        gstrSQL &= StringResources.ReadString(795575)
        gstrSQL &= StringResources.ReadString(795606)
        gstrSQL &= StringResources.ReadString(795691)
        gstrSQL &= StringResources.ReadString(795722)
        gstrSQL &= StringResources.ReadString(795751)
        gstrSQL &= StringResources.ReadString(795838)
        gstrSQL &= StringResources.ReadString(795911)
        gstrSQL &= StringResources.ReadString(795986)
        gstrSQL &= StringResources.ReadString(796077)
        gstrSQL &= StringResources.ReadString(796148)
        gstrSQL &= StringResources.ReadString(796181)
        gstrSQL &= StringResources.ReadString(796208)
        gstrSQL &= StringResources.ReadString(796237)
        gstrSQL &= StringResources.ReadString(796268)
        gstrSQL &= StringResources.ReadString(796297)
        gstrSQL &= StringResources.ReadString(796362)
        ' The from-date goes between fragments 796489 and 190196, and each single quote is doubled
        ' so the value stays inside its quoted literal. For example, 2024-01-01 passes through
        ' unchanged, while a value such as O'X becomes O''X.
        gstrSQL = gstrSQL & StringResources.ReadString(796489) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(190196)
        gstrSQL &= StringResources.ReadString(796510)
        ' The to-date is spliced the same way, after fragment 796510 separates it from the
        ' from-date.
        gstrSQL = gstrSQL & StringResources.ReadString(796489) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(190196)
        ' Fragment 788754 joins the first block to a second block. The second block starts with
        ' the same four leading fragments as the first.
        gstrSQL &= StringResources.ReadString(788754)
        gstrSQL &= StringResources.ReadString(794389)
        gstrSQL &= StringResources.ReadString(794514)
        gstrSQL &= StringResources.ReadString(794595)
        gstrSQL &= StringResources.ReadString(794743)
        gstrSQL &= StringResources.ReadString(795492)
        gstrSQL &= StringResources.ReadString(795575)
        gstrSQL &= StringResources.ReadString(795606)
        gstrSQL &= StringResources.ReadString(795691)
        gstrSQL &= StringResources.ReadString(795722)
        gstrSQL &= StringResources.ReadString(796637)
        gstrSQL &= StringResources.ReadString(795838)
        gstrSQL &= StringResources.ReadString(796740)
        gstrSQL &= StringResources.ReadString(796839)
        gstrSQL &= StringResources.ReadString(796926)
        gstrSQL &= StringResources.ReadString(797007)
        gstrSQL &= StringResources.ReadString(796362)
        ' The second block repeats the identical from/to splice, so both blocks are limited to the
        ' same caller-supplied range. Both splices must change together if the date format
        ' changes.
        gstrSQL = gstrSQL & StringResources.ReadString(796489) & Replace(p_cFromDate, "'", "''") & StringResources.ReadString(190196)
        gstrSQL &= StringResources.ReadString(796510)
        gstrSQL = gstrSQL & StringResources.ReadString(796489) & Replace(p_cTodate, "'", "''") & StringResources.ReadString(190196)
        ' Closing fragment. It comes before the optional suffix step, so any suffix follows the
        ' complete statement.
        gstrSQL &= StringResources.ReadString(797145)

        ' The finishing step runs only when gcKSINSQL equals resource 2143. When the argument is
        ' omitted it is Nothing, and the text is returned exactly as built.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd() yields a Single in [0, 1). The value is stored in the _randomSuffix member,
            ' where it stays after the call, and is then appended as text. A draw of 0.7055475,
            ' for example, is appended as "0.7055475" after the separator from resource 2146.
            _randomSuffix = Rnd()
            gstrSQL = gstrSQL & StringResources.ReadString(2146) & _randomSuffix
            ' The text is logged once before encryption and once after, both at Verbose level. The
            ' key passed to EncryptSql comes from resource 2184 and is the same for every report
            ' in this file.
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2151) & gstrSQL)
            gstrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(gstrSQL, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2217) & gstrSQL)
        End If

        ' The caller receives either plain SQL or the encrypted string, depending only on
        ' gcKSINSQL. Callers must know which form they asked for.
        Return gstrSQL

    End Function

    ''' <summary>
    ''' Same signature and finishing step as the Oracle audit function, but the SQL is a single
    ''' fixed sequence of fragments. The result varies only with gcKSINSQL and the Rnd() draw.
    ''' </summary>
    Function getComRptutiProfileAudit(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, _
                ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                ByVal p_cFromDate As String, ByVal p_cTodate As String, _
                ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, _
                ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                ByVal p_cUdsstr As String, ByVal p_cUdscond As String, _
                ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, _
                ByVal p_cServeroutput As String, ByVal p_cUserId As String, _
                ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String,
                Optional ByVal gcKSINSQL As String = Nothing) As String


        Dim gstrSQL As String = ""
        Dim strOnClause As String = ""
        Dim IsToAppend As Boolean


        ' No argument is spliced into this block, so every call without the flag returns identical
        ' text.
        gstrSQL &= StringResources.ReadString(797198)
        gstrSQL &= StringResources.ReadString(797269)
        gstrSQL &= StringResources.ReadString(797362)
        gstrSQL &= StringResources.ReadString(797455)
        gstrSQL &= StringResources.ReadString(797536)
        gstrSQL &= StringResources.ReadString(797617)
        gstrSQL &= StringResources.ReadString(797712)
        gstrSQL &= StringResources.ReadString(797807)
        gstrSQL &= StringResources.ReadString(797898)
        gstrSQL &= StringResources.ReadString(797989)
        gstrSQL &= StringResources.ReadString(798080)
        gstrSQL &= StringResources.ReadString(798171)
        gstrSQL &= StringResources.ReadString(798266)
        gstrSQL &= StringResources.ReadString(798361)
        gstrSQL &= StringResources.ReadString(798456)
        gstrSQL &= StringResources.ReadString(798551)
        gstrSQL &= StringResources.ReadString(798654)
        gstrSQL &= StringResources.ReadString(798757)
        gstrSQL &= StringResources.ReadString(798832)
        gstrSQL &= StringResources.ReadString(798907)
        gstrSQL &= StringResources.ReadString(798978)
        gstrSQL &= StringResources.ReadString(799049)
        gstrSQL &= StringResources.ReadString(799124)
        gstrSQL &= StringResources.ReadString(799199)
        gstrSQL &= StringResources.ReadString(799248)
        gstrSQL &= StringResources.ReadString(799305)
        gstrSQL &= StringResources.ReadString(799358)
        gstrSQL &= StringResources.ReadString(799570)
        gstrSQL &= StringResources.ReadString(799625)
        gstrSQL &= StringResources.ReadString(799646)
        gstrSQL &= StringResources.ReadString(799709)
        gstrSQL &= StringResources.ReadString(799764)
        gstrSQL &= StringResources.ReadString(799819)
        gstrSQL &= StringResources.ReadString(799868)
        gstrSQL &= StringResources.ReadString(799917)
        gstrSQL &= StringResources.ReadString(799968)
        gstrSQL &= StringResources.ReadString(800019)
        gstrSQL &= StringResources.ReadString(800068)
        gstrSQL &= StringResources.ReadString(800117)
        gstrSQL &= StringResources.ReadString(800166)
        gstrSQL &= StringResources.ReadString(800215)
        gstrSQL &= StringResources.ReadString(800266)
        gstrSQL &= StringResources.ReadString(800317)
        gstrSQL &= StringResources.ReadString(800364)
        gstrSQL &= StringResources.ReadString(800411)
        gstrSQL &= StringResources.ReadString(800472)
        gstrSQL &= StringResources.ReadString(800533)
        gstrSQL &= StringResources.ReadString(800570)
        gstrSQL &= StringResources.ReadString(800607)
        gstrSQL &= StringResources.ReadString(800648)
        gstrSQL &= StringResources.ReadString(800689)
        gstrSQL &= StringResources.ReadString(800732)
        gstrSQL &= StringResources.ReadString(800775)
        gstrSQL &= StringResources.ReadString(800796)
        gstrSQL &= StringResources.ReadString(800821)
        gstrSQL &= StringResources.ReadString(800846)
        gstrSQL &= StringResources.ReadString(800933)
        gstrSQL &= StringResources.ReadString(800986)
        gstrSQL &= StringResources.ReadString(801083)
        gstrSQL &= StringResources.ReadString(801166)
        gstrSQL &= StringResources.ReadString(801253)
        gstrSQL &= StringResources.ReadString(801340)
        gstrSQL &= StringResources.ReadString(801429)

        ' Same gated suffix, logging and encryption as in the other functions. The suffix is
        ' appended after the last fragment, 801429.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            gstrSQL = gstrSQL & StringResources.ReadString(2146) & _randomSuffix
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2151) & gstrSQL)
            gstrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(gstrSQL, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2217) & gstrSQL)
        End If

        Return gstrSQL

    End Function

    ''' <summary>
    ''' Builds the inward rejection log query from three fragments, with the two dates in between.
    ''' </summary>
    Function getInwardRejectionLog(ByVal p_cFromDate As String, _
                ByVal p_cTodate As String, _
                ByVal p_cUserId As String, _
                ByVal p_cUserPassword As String, _
                ByVal p_cDatabaseString As String, _
                Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim IsToAppend As Boolean

        Dim gstrSQL As String
        ' Fragment 801514 opens the query and fragment 802364 separates the two dates. Fragment
        ' 638031 ends the query and is also the closing piece in the action audit and UCC batch
        ' queries. Both dates have their single quotes doubled before insertion.
        gstrSQL = StringResources.ReadString(801514) & Replace(p_cFromDate, "'", "''") & _
            StringResources.ReadString(802364) & Replace(p_cTodate, "'", "''") & _
            StringResources.ReadString(638031)

        ' The suffix and encryption are applied to the complete date-filtered text, so the dates
        ' end up inside the encrypted form.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            gstrSQL = gstrSQL & StringResources.ReadString(2146) & _randomSuffix
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2151) & gstrSQL)
            gstrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(gstrSQL, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2217) & gstrSQL)
        End If

        Return gstrSQL

    End Function


    ''' <summary>
    ''' Builds the action audit query for a date range, optionally narrowed to a single user when
    ''' p_User is given.
    ''' </summary>
    Function getActionAuditReport(ByVal p_cFromDate As String, _
                ByVal p_cTodate As String, _
                ByVal p_cUserId As String, _
                ByVal p_cUserPassword As String, _
                ByVal p_cDatabaseString As String, _
                ByVal p_User As String, _
                Optional ByVal gcKSINSQL As String = Nothing) As String


        Dim IsToAppend As Boolean

        Dim gstrSQL As String

        ' The date range uses fragments 802580 and 803480, and the query ends with the shared
        ' closing fragment 638031. Any user condition is therefore appended after that closing
        ' text.
        gstrSQL = StringResources.ReadString(802580) & Replace(p_cFromDate, "'", "''") & _
            StringResources.ReadString(803480) & Replace(p_cTodate, "'", "''") & _
            StringResources.ReadString(638031)

        ' VB string comparison treats Nothing as equal to "", so a missing or empty p_User both
        ' skip the user filter.
        If p_User <> "" Then

            ' The user value is quote-doubled like the dates and wrapped between fragments 803686
            ' and 751. For example, a user named D'A is inserted as D''A.
            gstrSQL = gstrSQL & StringResources.ReadString(803686) & Replace(p_User, "'", "''") & StringResources.ReadString(751)

        End If

        ' This runs after the optional user filter, so the random suffix always comes last, with
        ' or without that filter.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            gstrSQL = gstrSQL & StringResources.ReadString(2146) & _randomSuffix
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2151) & gstrSQL)
            gstrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(gstrSQL, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2217) & gstrSQL)
        End If

        Return gstrSQL

    End Function


    ''' <summary>
    ''' Builds the UCC batch-wise log query for a date range. It has the same three-part shape as
    ''' the rejection log but uses its own opening and separator fragments.
    ''' </summary>
    Function getUCCBatchWiseLog(ByVal p_cFromDate As String, _
                ByVal p_cTodate As String, _
                ByVal p_cUserId As String, _
                ByVal p_cUserPassword As String, _
                ByVal p_cDatabaseString As String, _
                Optional ByVal gcKSINSQL As String = Nothing) As String


        Dim IsToAppend As Boolean

        Dim gstrSQL As String

        ' Fragments 803721 and 804335 surround the quote-doubled from-date, and the to-date
        ' follows 804335. The query ends with the shared fragment 638031.
        gstrSQL = StringResources.ReadString(803721) & Replace(p_cFromDate, "'", "''") & _
            StringResources.ReadString(804335) & Replace(p_cTodate, "'", "''") & _
            StringResources.ReadString(638031)

        ' The suffix and encryption behave as in the other functions, including overwriting
        ' _randomSuffix.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            gstrSQL = gstrSQL & StringResources.ReadString(2146) & _randomSuffix
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2151) & gstrSQL)
            gstrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(gstrSQL, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2217) & gstrSQL)
        End If

        Return gstrSQL

    End Function


    ''' <summary>
    ''' Builds the department-wise closing stage query. None of the arguments are spliced into the
    ''' text.
    ''' </summary>
    Function getDeptWiseClosingStage(ByVal p_cUserId As String, _
                ByVal p_cUserPassword As String, _
                ByVal p_cDatabaseString As String, _
                Optional ByVal gcKSINSQL As String = Nothing) As String


        Dim IsToAppend As Boolean

        Dim gstrSQL As String

        ' The text comes from a fixed chain of eighteen fragments, including 195475, which falls
        ' outside this report's otherwise contiguous id range. Without the flag, every call
        ' returns the same string.
        gstrSQL = StringResources.ReadString(804547)
        gstrSQL &= StringResources.ReadString(804699)
        gstrSQL &= StringResources.ReadString(804867)
        gstrSQL &= StringResources.ReadString(805041)
        gstrSQL &= StringResources.ReadString(195475)
        gstrSQL &= StringResources.ReadString(805054)
        gstrSQL &= StringResources.ReadString(805075)
        gstrSQL &= StringResources.ReadString(805194)
        gstrSQL &= StringResources.ReadString(805295)
        gstrSQL &= StringResources.ReadString(805354)
        gstrSQL &= StringResources.ReadString(805369)
        gstrSQL &= StringResources.ReadString(805398)
        gstrSQL &= StringResources.ReadString(805451)
        gstrSQL &= StringResources.ReadString(805585)
        gstrSQL &= StringResources.ReadString(805895)
        gstrSQL &= StringResources.ReadString(805912)
        gstrSQL &= StringResources.ReadString(806039)
        gstrSQL &= StringResources.ReadString(806205)


        ' Only gcKSINSQL changes the result here. When it matches resource 2143, the fixed text
        ' gets the random suffix and is encrypted.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            _randomSuffix = Rnd()
            gstrSQL = gstrSQL & StringResources.ReadString(2146) & _randomSuffix
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2151) & gstrSQL)
            gstrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(gstrSQL, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(LogCategory.Verbose, StringResources.ReadString(2217) & gstrSQL)
        End If

        ' Returns the plain fixed text or its encrypted form.
        Return gstrSQL

    End Function


#End Region


End Class
