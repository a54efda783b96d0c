' Assembles SQL query text from numbered StringResources fragments and returns it to the caller,
' without executing it. Each public function picks a template by the tnAngleselection number and
' inserts the caller's values. Each value passes through EscapeLdSqlLiteral so its quotes are
' doubled before it is placed inside a quoted literal. All five functions end with the same
' optional step: when gcksinsql matches resource 2143, a random suffix is appended, the text is
' logged, encrypted with EncryptSql, and logged again. That step writes the class-level RandomNum
' field, so each call overwrites the value left by the previous one.
Imports System.Data.Common
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports Resources

Partial Public Class clsLdmasterdetails
#Region "LDMaster -Angular"


    ''' <summary>
    ''' Returns query text for selections 1 to 5; any other number leaves lcquery empty, so the
    ''' caller gets an empty string or, in encrypted mode, only the random suffix encrypted.
    ''' </summary>
    Public Function getLdInstrumentMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcInstrument As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty

        ' Select Case does not fall through in VB, so exactly one branch (or none) contributes to
        ' lcquery.
        Select Case tnAngleselection

            Case 1
                lcquery = StringResources.ReadString(1959863)
                lcquery &= StringResources.ReadString(1959930)
                ' Selection 1 always adds the instrument filter, even for a blank value, because
                ' it has no Trim check as selection 2 does.
                lcquery &= StringResources.ReadString(1959989) & EscapeLdSqlLiteral(tcInstrument) & StringResources.ReadString(751)


            Case 2
                lcquery = StringResources.ReadString(1960058)
                lcquery &= StringResources.ReadString(1960161)
                lcquery &= StringResources.ReadString(1960250)
                lcquery &= StringResources.ReadString(1960335)
                lcquery &= StringResources.ReadString(1959930)

                ' tcInstrument and tcFirm must not be Nothing here, since Trim is called on them
                ' directly. For example, instrument "  " and firm "F1" skip the instrument clause
                ' and add only the firm clause with F1.
                If tcInstrument.Trim <> String.Empty Then lcquery &= StringResources.ReadString(1959989) & EscapeLdSqlLiteral(tcInstrument) & StringResources.ReadString(751)
                If tcFirm.Trim <> String.Empty Then lcquery &= StringResources.ReadString(1960422) & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(751)


            Case 3
                lcquery = StringResources.ReadString(1960487)
                lcquery &= StringResources.ReadString(1960538)
                lcquery &= StringResources.ReadString(1960625)
                lcquery &= StringResources.ReadString(1959930)
                lcquery &= StringResources.ReadString(1960704)
                lcquery &= StringResources.ReadString(1960787)
                ' Unlike selection 2, the instrument clause here is unconditional and is closed
                ' with resource 13870 rather than 751, so a blank instrument still produces an
                ' empty-literal comparison.
                lcquery &= StringResources.ReadString(1960912) & EscapeLdSqlLiteral(tcInstrument) & StringResources.ReadString(13870)
                If tcFirm.Trim <> String.Empty Then lcquery &= StringResources.ReadString(1960422) & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(751)

            ' Selection 4 takes no caller values, so the result is the same for every call apart
            ' from the optional encrypted suffix.
            Case 4
                lcquery = StringResources.ReadString(1960985)
                lcquery &= StringResources.ReadString(1961054)
                lcquery &= StringResources.ReadString(1961115)

            Case 5
                lcquery = StringResources.ReadString(1961190) & EscapeLdSqlLiteral(tcInstrument) & StringResources.ReadString(751)

        End Select
        ' Runs only when gcksinsql equals the text held at resource 2143. The suffix is built from
        ' Rnd(), a Single in the range 0 to below 1, so repeated calls with identical inputs give
        ' different plain text before encryption.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcquery = lcquery & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) & lcquery)
            ' The plain query is logged at DEBUG before this line and the encrypted form after it,
            ' so both versions reach the log.
            lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) & lcquery)
        End If

        Return lcquery

    End Function


    ''' <summary>
    ''' Builds investor-group query text for selections 1 to 4; an unmatched selection returns an
    ''' empty string, or only the random suffix when encryption is requested.
    ''' </summary>
    Public Function getLdInvestorGroupMast(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcInvestorGroupid As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty

        Select Case tnAngleselection

            Case 1

                lcquery = ""

                lcquery &= StringResources.ReadString(1961380)
                lcquery &= StringResources.ReadString(1961526)


            ' Unlike the other branches, this one does not reset lcquery first; it relies on
            ' lcquery still holding String.Empty from its declaration.
            Case 2

                lcquery &= StringResources.ReadString(1961591)
                lcquery &= StringResources.ReadString(1961700)
                lcquery &= StringResources.ReadString(1961830)
                lcquery &= StringResources.ReadString(1961968)
                lcquery &= StringResources.ReadString(1962065)
                lcquery &= StringResources.ReadString(1962150)
                lcquery &= StringResources.ReadString(1962247)
                lcquery &= StringResources.ReadString(1962336)
                lcquery &= StringResources.ReadString(1962433)
                lcquery &= StringResources.ReadString(1962538)
                lcquery &= StringResources.ReadString(1962619)
                lcquery &= StringResources.ReadString(1962714)
                lcquery &= StringResources.ReadString(1962807)
                lcquery &= StringResources.ReadString(1962900)


                ' Each filter is added only when its trimmed value is non-blank, so passing blank
                ' for both returns the unfiltered list. Neither argument may be Nothing, because
                ' Trim is called on it.
                If tcInvestorGroupid.Trim <> String.Empty Then lcquery &= StringResources.ReadString(1962969) & EscapeLdSqlLiteral(tcInvestorGroupid) & StringResources.ReadString(751)
                If tcFirm.Trim <> String.Empty Then lcquery &= StringResources.ReadString(1963054) & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(751)


            Case 3
                lcquery = ""


                lcquery &= StringResources.ReadString(1845797)
                lcquery &= StringResources.ReadString(1963127)

                ' Selection 3 always filters by group id, with no blank check.
                lcquery &= StringResources.ReadString(1962969) & EscapeLdSqlLiteral(tcInvestorGroupid) & StringResources.ReadString(751)

            Case 4
                lcquery = ""

                lcquery &= StringResources.ReadString(1963192)
                lcquery &= StringResources.ReadString(1963338) & EscapeLdSqlLiteral(tcInvestorGroupid) & StringResources.ReadString(751)
                ' Both the group id and the firm are inserted unconditionally, and the firm
                ' literal is closed with resource 20273 instead of 751.
                lcquery &= StringResources.ReadString(1963427) & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(20273)

        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcquery = lcquery & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) & lcquery)
            lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) & lcquery)
        End If

        Return lcquery

    End Function


    ''' <summary>
    ''' Selection 1 builds a fixed query with no caller values. Selection 2 optionally narrows by
    ''' IP, branch and firm. Other numbers leave lcquery empty.
    ''' </summary>
    Public Function getLdIpAndBranchMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCTCLIpAddress As String, ByVal tcCTCLBranch As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty

        Select Case tnAngleselection

            Case 1

                lcquery = ""
                lcquery &= StringResources.ReadString(1963506)
                lcquery &= StringResources.ReadString(1963595)
                lcquery &= StringResources.ReadString(1963658)
                lcquery &= StringResources.ReadString(1963739)
                lcquery &= StringResources.ReadString(1963806)


                Exit Select
            Case 2

                lcquery = ""
                lcquery &= StringResources.ReadString(1963887)
                ' Resource 1963739 is shared with selection 1, so editing that fragment changes
                ' both queries.
                lcquery &= StringResources.ReadString(1963739)
                lcquery &= StringResources.ReadString(1963988)

                ' The IP value alone decides whether any filter is added. When it is non-blank,
                ' the branch and firm clauses follow even if those values are blank; when it is
                ' blank, branch and firm are ignored entirely.
                If tcCTCLIpAddress.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(1964071) & EscapeLdSqlLiteral(tcCTCLIpAddress) & StringResources.ReadString(13870)
                    lcquery &= StringResources.ReadString(1964154) & EscapeLdSqlLiteral(tcCTCLBranch) & StringResources.ReadString(13870)
                    lcquery &= StringResources.ReadString(1964201) & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(751)
                End If

                ' This trailing fragment is appended whether or not the filters were added, so it
                ' must stay valid both directly after 1963988 and after the firm clause.
                lcquery &= StringResources.ReadString(1964274)

                Exit Select
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcquery = lcquery & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) & lcquery)
            lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) & lcquery)
        End If

        Return lcquery

    End Function

    ''' <summary>
    ''' Shares fragments 1963506, 1963806, 1963988 and 1964274 with getLdIpAndBranchMaster, so
    ''' changing those resources affects both functions.
    ''' </summary>
    Public Function getLdIpMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcCTCLIpAddress As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty

        Select Case tnAngleselection

            Case 1

                lcquery = ""
                lcquery &= StringResources.ReadString(1963506)
                lcquery &= StringResources.ReadString(1964321)
                lcquery &= StringResources.ReadString(1964384)
                lcquery &= StringResources.ReadString(1963806)


                Exit Select
            Case 2

                lcquery = ""
                lcquery &= StringResources.ReadString(1964445)
                lcquery &= StringResources.ReadString(1964384)
                lcquery &= StringResources.ReadString(1963988)

                ' As in the IP-and-branch builder, a blank IP suppresses the firm filter too;
                ' tcCTCLIpAddress must not be Nothing because of the Trim call.
                If tcCTCLIpAddress.Trim <> String.Empty Then
                    lcquery &= StringResources.ReadString(1964514) & EscapeLdSqlLiteral(tcCTCLIpAddress) & StringResources.ReadString(13870)
                    lcquery &= StringResources.ReadString(1964587) & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(751)
                End If

                lcquery &= StringResources.ReadString(1964274)


                Exit Select
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcquery = lcquery & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) & lcquery)
            lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) & lcquery)
        End If

        Return lcquery

    End Function

    ''' <summary>
    ''' Supports selections 1 to 8; any other number leaves lcquery empty.
    ''' </summary>
    Public Function getLdISINMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcSecuritycode As String, ByVal tcISINcode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String

        Dim lcquery As String = String.Empty
        Select Case tnAngleselection
            Case 1
                ' The security code is inserted without a blank check, so an empty code still
                ' yields an empty-literal comparison.
                lcquery = StringResources.ReadString(1964654) & EscapeLdSqlLiteral(tcSecuritycode) & StringResources.ReadString(751)
                If tcFirm.Trim <> String.Empty Then lcquery &= StringResources.ReadString(1964798) & "'" & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(751)

                Exit Select
            Case 2
                lcquery = StringResources.ReadString(1964853)
                lcquery &= StringResources.ReadString(1964938) & EscapeLdSqlLiteral(tcISINcode) & StringResources.ReadString(13870)
                lcquery &= StringResources.ReadString(1964983)
                Exit Select
            Case 3

                ' lcquery still holds String.Empty here, so the &= chain starts the query from
                ' nothing.
                lcquery &= StringResources.ReadString(1965030)
                lcquery &= StringResources.ReadString(1965101)
                lcquery &= StringResources.ReadString(1965172)
                lcquery &= StringResources.ReadString(1965249)
                lcquery &= StringResources.ReadString(1965312)
                lcquery &= StringResources.ReadString(1965379)
                lcquery &= StringResources.ReadString(1965442)
                lcquery &= StringResources.ReadString(1965517)
                lcquery &= StringResources.ReadString(1965606)
                lcquery &= StringResources.ReadString(1965681) & EscapeLdSqlLiteral(tcISINcode) & StringResources.ReadString(751)
                lcquery &= StringResources.ReadString(1965728)
                ' This uses a plain <> "" test without Trim. In VB, Nothing compares equal to "",
                ' so a Nothing code is skipped, while "  " counts as present and is inserted.
                If tcSecuritycode <> "" Then lcquery &= StringResources.ReadString(1965809) & EscapeLdSqlLiteral(tcSecuritycode) & StringResources.ReadString(751)


            ' Selection 4 returns one fixed fragment with no caller values.
            Case 4
                lcquery = StringResources.ReadString(1965850)
                Exit Select


            Case 5
                lcquery = StringResources.ReadString(1965977)
                lcquery &= StringResources.ReadString(1966044)
                lcquery &= StringResources.ReadString(1966121)
                lcquery &= StringResources.ReadString(1966202)
                lcquery &= StringResources.ReadString(1966307)
                lcquery &= StringResources.ReadString(1966422) & EscapeLdSqlLiteral(tcISINcode) & StringResources.ReadString(751)
                ' The ISIN filter is unconditional, but the firm filter is added only for a
                ' non-empty firm, tested without Trim.
                If tcFirm <> "" Then lcquery &= StringResources.ReadString(1966469) & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(751)
                Exit Select
            Case 6
                lcquery &= StringResources.ReadString(1966516)
                lcquery &= StringResources.ReadString(1966599)
                lcquery &= StringResources.ReadString(1966660)
                lcquery &= StringResources.ReadString(1966735)
                lcquery &= StringResources.ReadString(1966798)
                lcquery &= StringResources.ReadString(1966859)
                ' Fragment 1965517 also appears in selection 3, so it is shared between the two
                ' query shapes.
                lcquery &= StringResources.ReadString(1965517)
                lcquery &= StringResources.ReadString(1966932)
                lcquery &= StringResources.ReadString(1967005)
                lcquery &= StringResources.ReadString(1967092)
                Exit Select
            ' Selections 7 and 8 start from the same fragment, 1967163. Selection 7 can narrow by
            ' security code and firm, while selection 8 narrows only by firm.
            Case 7
                lcquery &= StringResources.ReadString(1967163)
                If tcSecuritycode <> "" Then lcquery &= StringResources.ReadString(1967357) & EscapeLdSqlLiteral(tcSecuritycode) & StringResources.ReadString(751)
                If tcFirm.Trim <> String.Empty Then lcquery &= StringResources.ReadString(1964798) & "'" & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(751)
                Exit Select
            Case 8
                lcquery &= StringResources.ReadString(1967163)
                ' The firm clause here uses prefix 1874391 rather than the 1964798 used by
                ' selections 1 and 7, so the two firm filters can differ.
                If tcFirm.Trim <> String.Empty Then lcquery &= StringResources.ReadString(1874391) & "'" & EscapeLdSqlLiteral(tcFirm) & StringResources.ReadString(751)
                Exit Select
        End Select

        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcquery = lcquery & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) & lcquery)
            lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) & lcquery)
        End If

        Return lcquery

    End Function

    ''' <summary>
    ''' Doubles every single quote, so a value placed between quotes stays one SQL literal; for
    ''' example, O'Brien becomes O''Brien.
    ''' </summary>
    Private Shared Function EscapeLdSqlLiteral(ByVal tcValue As String) As String
        ' Nothing is returned unchanged. When concatenated with & in the callers, it contributes
        ' an empty string.
        If tcValue Is Nothing Then Return tcValue
        Return tcValue.Replace("'", "''")
    End Function

#End Region

End Class
