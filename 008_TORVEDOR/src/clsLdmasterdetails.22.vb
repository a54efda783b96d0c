' Builds SQL text for reference, region and relationship lookups by joining fragments read from
' StringResources by numeric ID, with an integer selector choosing which fragment sequence is
' used. Codes supplied by the caller are inlined as single-quoted literals after their embedded
' quotes are doubled, and only the reference builder also filters on operating unit from tcFirm.
' Each builder finishes the same way: when gcksinsql is "0" it appends an " and 0=" tail with a
' Rnd value, logs the text, encrypts it with EncryptSql using a key from resource 2184, logs the
' result and returns it. The builders share the RandomNum member, which each one assigns, and none
' of them runs the statement; the caller receives only the string.
Imports Resources

Partial Public Class clsLdmasterdetails


    ''' <summary>
    ''' Returns SQL for the selector in tnAngleselection, where values 1 to 4 each pick a fixed
    ''' fragment sequence. tcReferencecode and tcFirm are read only in case 1, and there they are
    ''' trimmed, so neither may be Nothing on that path.
    ''' </summary>
    Public Function getLDReferenceMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcReferencecode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        ' Starts empty, so a selector outside 1 to 4 produces no statement and leaves only the
        ' optional tail.
        Dim lcSelectstmt As String = String.Empty
        ' Logs the method name and selector through the passed connection, which is the only use
        ' of loclsconnect in this method.
        loclsconnect.WriteLog("Inside " & System.Reflection.MethodBase.GetCurrentMethod().Name & ":Angle Selection:" & tnAngleselection)
        Select Case tnAngleselection
            Case 1
                ' Fragments are concatenated strictly in this order to form one statement, so
                ' reordering or dropping a read changes the SQL. Several of them (1987614, 1988127
                ' to 1988382, 1989273, 1990334, 1990451) are reused by case 2, so editing one of
                ' those resources affects both selectors.
                lcSelectstmt = StringResources.ReadString(1987513)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1987614)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1987707)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1987812)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1987917)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988022)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988127)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988204)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988293)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988382)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988463)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988578)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988714)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988821)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988930)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989041)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989156)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989273)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989374)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989459)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989574)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989677)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989800)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989932)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990045)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990146)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990243)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990334)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990451)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990578)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990681)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990784)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990891)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1991010)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1991129)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1991491)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1991616)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1991725)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1991863)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1991946)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1992037)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1992148)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1992267)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1992405)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1992543)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1992668)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1992798)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1992936)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1993074)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1993204)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1993334)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1993476)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1993618)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1993739)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1993869)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1994011)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1994153)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1994274)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1994404)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1994546)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1994688)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1994805)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1994922)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1995039)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1995128)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1995229)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1995330)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1995423)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1995553)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1995683)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1995808)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1995933)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996067)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996180)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996289)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996419)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996536)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996645)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996718)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996815)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996896)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1996999)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1997100)
                ' The RefID filter is added only when the trimmed code is non-empty, so a blank
                ' code leaves the statement unfiltered apart from the operating-unit clause. WHERE
                ' is joined directly onto the last fragment, so that fragment's ending decides the
                ' spacing.
                If tcReferencecode.Trim <> String.Empty Then
                    ' Single quotes in the code are doubled, so an input of AB'C becomes the
                    ' literal 'AB''C'. The trailing space separates the literal from the "and"
                    ' clause that may follow.
                    lcSelectstmt = lcSelectstmt & "WHERE RefID='" & tcReferencecode.Replace("'", "''") & "' "
                End If
                ' This filter starts with "and" after the RefID clause above, or with "WHERE" when
                ' no RefID clause was added.
                ' Both sides go through upper, so the unit matches regardless of case. Trim is
                ' called, so tcFirm must not be Nothing.
                If tcFirm.Trim <> String.Empty Then
                    ' With tcReferencecode "R1" and tcFirm "North", the text added by these two
                    ' steps reads WHERE RefID='R1' and upper(operating_unit)=upper('North').
                    lcSelectstmt = lcSelectstmt & If(tcReferencecode.Trim <> String.Empty, "and ", "WHERE ") & "upper(operating_unit)=upper('" & tcFirm.Replace("'", "''") & "')"
                End If
            ' Case 2 mixes fragments reused from case 1 with its own, and it takes no filter from
            ' tcReferencecode or tcFirm.
            Case 2
                lcSelectstmt = StringResources.ReadString(1997307)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1987614)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1997410)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1997533)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988127)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988204)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988293)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1988382)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1989273)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990334)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1990451)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1997638)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1997741)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1997864)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1997973)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1998084)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1998171)
            ' Cases 3 and 4 are built purely from resources and ignore both code arguments.
            Case 3
                lcSelectstmt = StringResources.ReadString(1998232)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1998323)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1998382)
            Case 4
                lcSelectstmt = StringResources.ReadString(1998505)
        End Select

        ' Only the exact string "0", which is also the default, triggers the tail and encryption.
        ' Any other value returns the statement as built, in plain text and with no tail.
        If gcksinsql = "0" Then
            ' Rnd returns a Single that is at least 0 and below 1, and it advances the shared
            ' generator, so successive calls usually give different tails.
            RandomNum = Rnd()
            ' The tail is joined without checking what came before it. It follows the last filter
            ' when one was added, or comes straight after the fragments otherwise; for example, "
            ' and 0=0.7055475".
            lcSelectstmt = lcSelectstmt & " and 0=" & RandomNum
            ' The plaintext statement, including any inlined codes, is written to the debug log
            ' before it is encrypted.
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query before Encryption " & lcSelectstmt)
            ' The key comes from resource 2184, which all three builders read, so changing that
            ' resource affects every encrypted statement produced here.
            lcSelectstmt = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSelectstmt, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query after Encryption " & lcSelectstmt)
        End If
        ' Returns ciphertext when gcksinsql is "0" and plain SQL otherwise. With an unrecognised
        ' selector and a non-"0" flag, the result is an empty string.
        Return lcSelectstmt
    End Function


    ''' <summary>
    ''' Follows the same pattern as getLDReferenceMaster, but nothing is logged on entry,
    ''' loclsconnect and tcFirm are never read, and only selectors 1 and 2 produce a statement.
    ''' </summary>
    Public Function getLDRegionMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcROcode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSelectstmt As String = String.Empty
        Select Case tnAngleselection
            Case 1
                ' Twelve fragments, appended in order, make the case 1 statement, and none of them
                ' is shared with the other builders.
                lcSelectstmt = StringResources.ReadString(1999127)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1999224)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1999317)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1999422)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1999517)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1999624)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1999727)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1999830)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(1999931)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2000018)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2000121)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2000218)
                ' The filter is added only for a non-blank code, and tcROcode must not be Nothing
                ' on this path. The text before the escaped code comes from resource 2000329, and
                ' only the closing quote and space are written literally here.
                If tcROcode.Trim <> String.Empty Then
                    lcSelectstmt = lcSelectstmt & StringResources.ReadString(2000329) & tcROcode.Replace("'", "''") & "' "
                End If
            Case 2
                ' Case 2 counts every row of LD_REGION_MASTER and ignores tcROcode.
                lcSelectstmt = "select count(*)  from LD_REGION_MASTER "
        End Select
        ' This tail-and-encrypt block repeats the one in getLDReferenceMaster line for line, so
        ' any change to the tail format or key has to be made in each builder.
        If gcksinsql = "0" Then
            RandomNum = Rnd()
            lcSelectstmt = lcSelectstmt & " and 0=" & RandomNum
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query before Encryption " & lcSelectstmt)
            lcSelectstmt = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSelectstmt, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query after Encryption " & lcSelectstmt)
        End If
        ' A selector other than 1 or 2 with a non-"0" flag returns an empty string.
        Return lcSelectstmt
    End Function
    ''' <summary>
    ''' Builds relationship-master SQL for four selectors. loclsconnect and tcFirm are never read,
    ''' and tcRelationshipcode is used only by selector 1, where it is trimmed and therefore must
    ''' not be Nothing.
    ''' </summary>
    Public Function getLDRelationshipMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcRelationshipcode As String, ByVal tcFirm As String, Optional ByVal gcksinsql As String = "0") As String
        Dim lcSelectstmt As String = String.Empty
        Select Case tnAngleselection
            Case 1
                ' Twenty fragments, appended in order, make the case 1 statement, with any WHERE
                ' clause joined directly onto the last one.
                lcSelectstmt = StringResources.ReadString(2000562)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2000659)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2000742)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2000821)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2000910)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2000999)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001088)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001169)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001256)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001343)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001426)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001517)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001606)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001717)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001832)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2001935)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2002020)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2002119)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2002226)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2002323)
                ' A blank or whitespace-only code adds no WHERE. Otherwise quotes are doubled, so
                ' X'Y becomes Relationid='X''Y' followed by a space.
                If tcRelationshipcode.Trim <> String.Empty Then
                    lcSelectstmt = lcSelectstmt & "WHERE Relationid='" & tcRelationshipcode.Replace("'", "''") & "' "
                End If
            Case 2
                ' Case 2 is literal text with resource 2002617 appended after the FROM clause, and
                ' it uses no code argument.
                lcSelectstmt = "SELECT count(*) "
                lcSelectstmt = lcSelectstmt & " FROM LD_RELATIONSHIP_MASTER "
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2002617)
            Case 3
                ' Case 3 selects ROWID and then six resource fragments, which come before the
                ' literal FROM clause.
                lcSelectstmt = "SELECT ROWID "
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2002728)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2002815)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2002878)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2002957)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2003020)
                lcSelectstmt = lcSelectstmt & StringResources.ReadString(2003087)
                lcSelectstmt = lcSelectstmt & " FROM LD_RELATIONSHIP_MASTER "
            Case 4
                ' Case 4 yields only the column list of an INSERT into CCM_TEMP_TABLES, naming
                ' TEMPNUM and CHAR1; no code argument is used.
                lcSelectstmt = "INSERT INTO CCM_TEMP_TABLES(TEMPNUM "
                lcSelectstmt = lcSelectstmt & ",CHAR1 )"
        End Select
        ' Same tail step as the other builders. For case 4 the " and 0=" text is appended straight
        ' after the closing parenthesis of the column list.
        If gcksinsql = "0" Then
            RandomNum = Rnd()
            lcSelectstmt = lcSelectstmt & " and 0=" & RandomNum
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query before Encryption " & lcSelectstmt)
            lcSelectstmt = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSelectstmt, StringResources.ReadString(2184))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query after Encryption " & lcSelectstmt)
        End If
        ' Returns ciphertext when the flag is "0" and plain SQL otherwise, matching the other two
        ' builders.
        Return lcSelectstmt
    End Function

End Class
