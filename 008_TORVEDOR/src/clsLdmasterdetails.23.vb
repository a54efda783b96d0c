' Builds Oracle SQL text for four separate lookups, one public function each, and returns it to
' the caller without running it. Each function chooses a query shape from tnAngleselection, joins
' fixed fragments read from StringResources by numeric id, and adds filter clauses only for the
' arguments that shape uses. All four end with the same optional step. When gcksinsql matches
' resource 2143, the function appends a random suffix, logs the plain text, encrypts it with
' CommonCryptoEngine.EncryptSql and logs the encrypted result, which is what it returns.
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports TORVEDOR.commonFunctions
Imports Resources


Partial Public Class clsLdmasterdetails

    ''' <summary>
    ''' Selector 1 builds a ten-fragment query with optional code and firm filters, 2 a fixed query,
    ''' and 3 a query always filtered by code. Any other selector leaves the text empty before the
    ''' encryption step, so the result is either empty or the encrypted suffix alone.
    ''' </summary>
    Public Function getLDRiskprofileMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcRiskprofilecode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSql As String
        lcSql = String.Empty
        Select Case tnAngleselection
            Case 1
                lcSql = StringResources.ReadString(2003379)
                lcSql = lcSql & StringResources.ReadString(2003460)
                lcSql = lcSql & StringResources.ReadString(2003517)
                lcSql = lcSql & StringResources.ReadString(2003584)
                lcSql = lcSql & StringResources.ReadString(2003651)
                lcSql = lcSql & StringResources.ReadString(2003720)
                lcSql = lcSql & StringResources.ReadString(2003787)
                lcSql = lcSql & StringResources.ReadString(2003854)
                lcSql = lcSql & StringResources.ReadString(2003919)
                lcSql = lcSql & StringResources.ReadString(2003980)

                ' A blank or whitespace-only code adds no filter, but the code must not be
                ' Nothing, because calling Trim on Nothing throws NullReferenceException.
                If tcRiskprofilecode.Trim <> String.Empty Then
                    lcSql = lcSql & StringResources.ReadString(2004063) & EscapeSqlLiteral(tcRiskprofilecode) & StringResources.ReadString(751)
                End If
                ' tcFirm, unlike the code, is tested for Nothing before Trim, so either Nothing or
                ' a blank value skips the firm clause.
                If tcFirm IsNot Nothing Then
                    If tcFirm.Trim <> String.Empty Then
                        lcSql = lcSql & StringResources.ReadString(2004140) & tcFirm & StringResources.ReadString(13870)
                    End If
                End If

            Case 2
                ' Selector 2 reads no argument values at all; its text is the same on every call.
                lcSql = StringResources.ReadString(2004211)
                lcSql = lcSql & StringResources.ReadString(2004349)
                lcSql = lcSql & StringResources.ReadString(2004410)

            Case 3
                lcSql = StringResources.ReadString(2004489)
                lcSql = lcSql & StringResources.ReadString(2004558)
                ' Here the code filter is unconditional, so a blank code still produces a clause
                ' with an empty literal between fragment 2004619 and fragment 751.
                lcSql = lcSql & StringResources.ReadString(2004619) & EscapeSqlLiteral(tcRiskprofilecode) & StringResources.ReadString(751)
        End Select
        ' The encryption step runs only when the optional flag equals resource 2143; with the
        ' default "0" the plain text is returned unchanged unless that resource holds "0".
        If gcksinsql = StringResources.ReadString(2143) Then
            ' RandomNum is a class member assigned here, so it keeps the value from the most
            ' recent call that took this branch. Rnd returns a Single in [0,1), for example
            ' 0.7055475, so consecutive calls produce different text and therefore different
            ' ciphertext.
            RandomNum = CStr(Rnd())
            lcSql = lcSql & StringResources.ReadString(2146) & RandomNum
            ' The plain text is logged before encryption because after the next line only the
            ' ciphertext remains; the second log records what is returned.
            Logger.WriteLog(LogCategory.Diagnostic, StringResources.ReadString(2151) & lcSql)
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Diagnostic, StringResources.ReadString(2217) & lcSql)
        End If
        Return lcSql
    End Function
    ''' <summary>
    ''' Selector 1 is a fixed six-fragment query and 4 a single fragment with an optional firm
    ''' filter. Selectors 2 and 3 take book filters, and any other selector leaves the text empty
    ''' before the encryption step.
    ''' </summary>
    Public Function getLDSlipBookdetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcBooktype As String, ByVal tcSlipBook As String, ByVal tcBookNo As String, ByVal tcExchange As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSql As String
        lcSql = String.Empty
        Select Case tnAngleselection
            Case 1
                lcSql = StringResources.ReadString(2004702)
                lcSql = lcSql & StringResources.ReadString(2004763)
                lcSql = lcSql & StringResources.ReadString(2004812)
                lcSql = lcSql & StringResources.ReadString(2004865)
                lcSql = lcSql & StringResources.ReadString(2004914)
                lcSql = lcSql & StringResources.ReadString(2004965)
            Case 2
                lcSql = StringResources.ReadString(2005018)
                lcSql = lcSql & StringResources.ReadString(2005111)
                lcSql = lcSql & StringResources.ReadString(2005190)
                lcSql = lcSql & StringResources.ReadString(2005277)
                lcSql = lcSql & StringResources.ReadString(2005354)
                lcSql = lcSql & StringResources.ReadString(2005441)
                lcSql = lcSql & StringResources.ReadString(2005550)
                lcSql = lcSql & StringResources.ReadString(2005651)
                lcSql = lcSql & StringResources.ReadString(2005754)
                lcSql = lcSql & StringResources.ReadString(2005815)
                lcSql = lcSql & StringResources.ReadString(2005902)
                ' Fragment 2004965 is also the last piece of selector 1, so editing that resource
                ' changes both query shapes.
                lcSql = lcSql & StringResources.ReadString(2004965)
                ' Only the book type is tested. When it is not blank, the slip book, book number
                ' and exchange clauses are added with it even if those values are blank.
                ' tcBooktype must not be Nothing.
                If tcBooktype.Trim <> "" Then
                    lcSql = lcSql & StringResources.ReadString(2005971) & EscapeSqlLiteral(tcBooktype) & StringResources.ReadString(751)
                    lcSql = lcSql & StringResources.ReadString(2006032) & EscapeSqlLiteral(tcSlipBook) & StringResources.ReadString(751)
                    lcSql = lcSql & StringResources.ReadString(2006091) & EscapeSqlLiteral(tcBookNo) & StringResources.ReadString(751)
                    lcSql = lcSql & StringResources.ReadString(2006152) & EscapeSqlLiteral(tcExchange) & StringResources.ReadString(751)
                End If

            Case 3
                lcSql = StringResources.ReadString(1965977)
                lcSql = lcSql & StringResources.ReadString(2006209)
                lcSql = lcSql & StringResources.ReadString(1983658)
                lcSql = lcSql & StringResources.ReadString(2006298)
                lcSql = lcSql & StringResources.ReadString(2006415)
                ' Selector 3 adds all four book filters without testing any of them, so blank
                ' values become empty literals.
                lcSql = lcSql & StringResources.ReadString(2006542) & EscapeSqlLiteral(tcBooktype) & StringResources.ReadString(751)
                lcSql = lcSql & StringResources.ReadString(2006601) & EscapeSqlLiteral(tcSlipBook) & StringResources.ReadString(751)
                lcSql = lcSql & StringResources.ReadString(2006662) & EscapeSqlLiteral(tcBookNo) & StringResources.ReadString(751)
                lcSql = lcSql & StringResources.ReadString(2006725) & EscapeSqlLiteral(tcExchange) & StringResources.ReadString(751)
                ' The firm filter is optional here and in selector 4, and in both places tcFirm
                ' must not be Nothing because Trim is called on it.
                If tcFirm.Trim <> String.Empty Then
                    lcSql = lcSql & StringResources.ReadString(2006784) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(751)
                End If

            Case 4
                lcSql = StringResources.ReadString(2006845)
                If tcFirm.Trim <> String.Empty Then
                    lcSql = lcSql & StringResources.ReadString(2006960) & EscapeSqlLiteral(tcFirm) & StringResources.ReadString(751)
                End If
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSql = lcSql & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Diagnostic, StringResources.ReadString(2151) & lcSql)
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Diagnostic, StringResources.ReadString(2217) & lcSql)
        End If
        Return lcSql
    End Function
    ''' <summary>
    ''' Selectors 3 and 5 accept a comma-separated firm list and add a clause carrying the number of
    ''' firms. Selector 4 is fixed text, and selectors 1 and 2 differ mainly by the optional
    ''' subgroup filter.
    ''' </summary>
    Public Function getLDSubgroupmaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcSubgroupcode As String, ByVal tcFirm As String, ByVal tcBranchcode As String, ByVal tcInterestAc As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSql As String
        lcSql = String.Empty
        Select Case tnAngleselection
            Case 1
                lcSql = StringResources.ReadString(2007021)
                lcSql = lcSql & StringResources.ReadString(2007094)
                lcSql = lcSql & StringResources.ReadString(2007151)
                lcSql = lcSql & StringResources.ReadString(2007236)
                lcSql = lcSql & StringResources.ReadString(2007307)
                lcSql = lcSql & StringResources.ReadString(2007386)
            Case 2
                ' Selectors 1 and 2 begin with the same two fragments and also share 2007236 and
                ' 2007307, so a change to any of these resources affects both shapes.
                lcSql = StringResources.ReadString(2007021)
                lcSql = lcSql & StringResources.ReadString(2007094)
                lcSql = lcSql & StringResources.ReadString(2007441)
                lcSql = lcSql & StringResources.ReadString(2007518)
                lcSql = lcSql & StringResources.ReadString(2007595)
                lcSql = lcSql & StringResources.ReadString(2007674)
                lcSql = lcSql & StringResources.ReadString(2007753)
                lcSql = lcSql & StringResources.ReadString(2007802)
                lcSql = lcSql & StringResources.ReadString(2007863)
                lcSql = lcSql & StringResources.ReadString(2007236)
                lcSql = lcSql & StringResources.ReadString(2007924)
                lcSql = lcSql & StringResources.ReadString(2007307)
                lcSql = lcSql & StringResources.ReadString(2007979)
                If tcSubgroupcode.Trim <> String.Empty Then
                    lcSql = lcSql & StringResources.ReadString(2008032) & EscapeSqlLiteral(tcSubgroupcode) & StringResources.ReadString(751)
                End If
            Case 3
                lcSql = StringResources.ReadString(2008077)
                lcSql = lcSql & StringResources.ReadString(2008146)
                lcSql = lcSql & StringResources.ReadString(2008229)
                lcSql = lcSql & StringResources.ReadString(2008274)
                If tcFirm.Trim <> String.Empty Then
                    ' tcFirm is inserted whole between fragments 1823990 and 41541, so a
                    ' comma-separated list of several firms stays in one clause.
                    lcSql = lcSql & StringResources.ReadString(1823990) & tcFirm & StringResources.ReadString(41541)
                End If
                ' The branch and interest-account filters are each optional and independent, and
                ' both values must be non-Nothing because Trim is called on them.
                If tcBranchcode.Trim <> String.Empty Then
                    lcSql = lcSql & StringResources.ReadString(2008355) & EscapeSqlLiteral(tcBranchcode) & StringResources.ReadString(751)
                End If
                If tcInterestAc.Trim <> String.Empty Then
                    lcSql = lcSql & StringResources.ReadString(2008386) & EscapeSqlLiteral(tcInterestAc) & StringResources.ReadString(751)
                End If
                ' Fragment 1790163 must follow every optional filter and come before the
                ' firm-count clause, and fragment 2008421 closes the text after both.
                lcSql = lcSql & StringResources.ReadString(1790163)
                If tcFirm.Trim <> String.Empty Then
                    ' The count is the number of comma-separated pieces in tcFirm. For example,
                    ' "01,02,03" gives 3 and "01" gives 1, while "01,02," gives 3 because Split
                    ' keeps the empty last piece. The same blank test guards the list clause
                    ' above, so both clauses appear together or not at all.
                    lcSql = lcSql & StringResources.ReadString(41360) & tcFirm.Split(","c).Count().ToString
                End If
                lcSql = lcSql & StringResources.ReadString(2008421)
            Case 4
                lcSql = StringResources.ReadString(2008474)
                ' Fragment 2007979 is shared with selector 2, where it precedes the optional
                ' subgroup filter.
                lcSql = lcSql & StringResources.ReadString(2007979)
                lcSql = lcSql & StringResources.ReadString(2008529)
            Case 5
                lcSql = StringResources.ReadString(2008604)
                lcSql = lcSql & StringResources.ReadString(2008677)
                lcSql = lcSql & StringResources.ReadString(2008760)
                ' This test uses Equals without Trim, so a whitespace-only firm still adds the
                ' clause, unlike selector 3. A Nothing firm throws NullReferenceException here.
                If Not tcFirm.Equals(String.Empty) Then
                    lcSql = lcSql & StringResources.ReadString(1823990) & tcFirm & StringResources.ReadString(41541)
                End If
                ' In Visual Basic a String compared with Nothing is treated as an empty string, so
                ' both Nothing and "" skip the branch filter, while whitespace does not.
                If tcBranchcode <> Nothing Then
                    lcSql = lcSql & StringResources.ReadString(1823951) & EscapeSqlLiteral(tcBranchcode) & StringResources.ReadString(751)
                End If

                lcSql = lcSql & StringResources.ReadString(2008825)
                If Not tcFirm.Equals(String.Empty) Then
                    ' This uses the same comma count as selector 3 and is paired with the firm
                    ' test above, for example "A,B" yields 2.
                    lcSql = lcSql & StringResources.ReadString(41360) & tcFirm.Split(","c).Count().ToString
                End If
                lcSql = lcSql & StringResources.ReadString(2008892)
        End Select
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSql = lcSql & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Diagnostic, StringResources.ReadString(2151) & lcSql)
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Diagnostic, StringResources.ReadString(2217) & lcSql)
        End If
        Return lcSql
    End Function
    ''' <summary>
    ''' Selector 1 is fixed text, selector 2 adds an optional team-leader filter, and selector 3 is
    ''' fixed text that ignores both the code and the firm. tcFirm is accepted but not read in any
    ''' case.
    ''' </summary>
    Public Function getLDTeamleadermaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcTeamLeadercode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSql As String
        lcSql = String.Empty
        Select Case tnAngleselection
            Case 1
                lcSql = StringResources.ReadString(2008949)
                lcSql = lcSql & StringResources.ReadString(2009028)
                lcSql = lcSql & StringResources.ReadString(2009087)
                lcSql = lcSql & StringResources.ReadString(2009158)
                lcSql = lcSql & StringResources.ReadString(2009217)
                lcSql = lcSql & StringResources.ReadString(2009288)
                lcSql = lcSql & StringResources.ReadString(2009359)
                lcSql = lcSql & StringResources.ReadString(2009420)
            Case 2
                lcSql = StringResources.ReadString(2009491)
                lcSql = lcSql & StringResources.ReadString(2009568)
                ' Fragments 2009087, 2009158 and 2009420 also appear in selector 1, and 2009420
                ' closes both shapes, so the two shapes must stay consistent when those resources
                ' change.
                lcSql = lcSql & StringResources.ReadString(2009087)
                lcSql = lcSql & StringResources.ReadString(2009627)
                lcSql = lcSql & StringResources.ReadString(2009716)
                lcSql = lcSql & StringResources.ReadString(2009805)
                lcSql = lcSql & StringResources.ReadString(2009158)
                lcSql = lcSql & StringResources.ReadString(2009892)
                lcSql = lcSql & StringResources.ReadString(2009957)
                lcSql = lcSql & StringResources.ReadString(2010028)
                lcSql = lcSql & StringResources.ReadString(2009420)
                ' A blank code returns the unfiltered selector 2 query. The code must not be
                ' Nothing because Trim is called on it.
                If tcTeamLeadercode.Trim <> String.Empty Then
                    lcSql = lcSql & StringResources.ReadString(2010097) & EscapeSqlLiteral(tcTeamLeadercode) & StringResources.ReadString(751)
                End If
            Case 3
                lcSql = StringResources.ReadString(2010154)
                lcSql = lcSql & StringResources.ReadString(2010223)
                lcSql = lcSql & StringResources.ReadString(2010292)
                lcSql = lcSql & StringResources.ReadString(2010349)
        End Select
        ' This is the same flag-driven suffix, logging and encryption step as in the other three
        ' builders, run after whichever selector was taken.
        If gcksinsql = StringResources.ReadString(2143) Then
            RandomNum = CStr(Rnd())
            lcSql = lcSql & StringResources.ReadString(2146) & RandomNum
            Logger.WriteLog(LogCategory.Diagnostic, StringResources.ReadString(2151) & lcSql)
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Diagnostic, StringResources.ReadString(2217) & lcSql)
        End If
        Return lcSql
    End Function
End Class
