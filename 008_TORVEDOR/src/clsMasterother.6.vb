' Builds SQL text for brokerage-scheme master lookups by joining text fragments read from
' StringResources by numeric key, with tnAngleselection choosing which set of fragments is used.
' Caller values for scheme code, firm and brokerage go between fragments as quoted literals, with
' each single quote doubled first. When gcKSINSQL matches resource 2143, a random suffix is
' appended and the statement is logged, encrypted with CommonCryptoEngine, logged again and
' returned encrypted. Otherwise the plain text is returned.
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports Resources
Partial Public Class clsMasterother

    ''' <summary>
    ''' Returns the statement text without running it. Only selections 1, 2, 7, 8, 9, 10, 11 and 12
    ''' build anything. Any other value, such as 3, leaves the text empty, and the method returns
    ''' either "" or, when the gcKSINSQL branch runs, only the encrypted random suffix.
    ''' </summary>
    Public Function getBrokerageschemeMaster(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcSchemecode As String, ByVal tcProductBrokerage As String, ByVal Firm As String, ByVal lcbrokerage As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        ' Starts as String.Empty so that Case 12, which appends without first clearing the text,
        ' and unmatched selections both begin from an empty string.
        Dim lcSqlStatement As String = String.Empty
        ' Each branch is self-contained. Fragments and splice points are fixed per case, and cases
        ' 8 to 11 share one layout with different resource keys.
        Select Case tnAngleselection
            Case 1
                ' Cleared before appending, so each branch depends only on its own fragments.
                lcSqlStatement = ""
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2246945)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2247121)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2247331)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2247717)
                ' The scheme filter is added only for a non-blank code, so "  " adds nothing.
                ' Because Trim is called on tcSchemecode, this case needs it to be non-Nothing.
                If Not tcSchemecode.Trim = String.Empty Then
                    ' Doubling quotes keeps the value inside the literal: AB'C is written as
                    ' AB''C. Resource 13870 follows the value and closes that filter.
                    lcSqlStatement = lcSqlStatement & StringResources.ReadString(2247758) & Replace(tcSchemecode, "'", "''") & StringResources.ReadString(13870)
                End If
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2247831)
            ' Splices lcbrokerage once and Firm once. This is the only case that reads
            ' lcbrokerage.
            Case 2
                lcSqlStatement = ""
                ' lcbrokerage ends with resource 500100 rather than the 13870 closer used after
                ' the other values.
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2247904) & Replace(lcbrokerage, "'", "''") & StringResources.ReadString(500100)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248100)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248354)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248580)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248712) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248783)
                ' The optional fragment 2248927 is added only when tcProductBrokerage equals
                ' resource 223294. Cases 8 to 11 compare the same parameter against resource 23648
                ' instead.
                If tcProductBrokerage = StringResources.ReadString(223294) Then
                    lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248927)
                End If
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2249018)
            ' The shortest query. One head fragment plus a single Firm filter, with no scheme or
            ' product condition.
            Case 7
                lcSqlStatement = ""
                lcSqlStatement += StringResources.ReadString(2249123)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2249238) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
            ' Firm is spliced four times and tcSchemecode twice. Each copy is quote-doubled
            ' separately, so every occurrence of the value receives the same escaping.
            Case 8
                lcSqlStatement = ""
                lcSqlStatement += StringResources.ReadString(2249353)
                lcSqlStatement += StringResources.ReadString(2249603)
                lcSqlStatement += StringResources.ReadString(2249905)
                lcSqlStatement += StringResources.ReadString(2250022)
                ' Fragments 2250174 and 2250263 each add a Firm filter, followed by a scheme
                ' filter opened by 2250332. Cases 9 to 11 repeat this pattern with their own keys.
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2250174) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2250263) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2250332) & Replace(tcSchemecode, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement += StringResources.ReadString(2250405)
                ' Fragments 2250663, 2248580, 2248712 with Firm, 2248783 and 2250915 are shared
                ' with cases 9 to 11, and case 2 shares some of them. Editing one of these
                ' resources changes all of those queries.
                lcSqlStatement += StringResources.ReadString(2250663)
                lcSqlStatement += StringResources.ReadString(2248354)
                lcSqlStatement += StringResources.ReadString(2248580)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248712) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement += StringResources.ReadString(2248783)
                lcSqlStatement += StringResources.ReadString(2250915)
                lcSqlStatement += StringResources.ReadString(2251117)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2251289) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                ' This last scheme value is closed by resource 1826257 instead of 13870. Cases 9
                ' to 11 use the same closer for their last scheme filter.
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2250332) & Replace(tcSchemecode, "'", "''") & StringResources.ReadString(1826257)
                ' The optional fragment 2248927 depends on tcProductBrokerage equalling resource
                ' 23648. It is inserted before the closing fragment 2249018.
                If tcProductBrokerage = StringResources.ReadString(23648) Then
                    lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248927)
                End If
                ' The closing fragment 2249018 ends cases 2 and 8 to 11 alike, so it is appended
                ' after any optional product condition.
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2249018)
            ' Same layout as case 8, but with different head keys, a different second Firm opener
            ' (2252185) and scheme opener 2252254. It also uses 2252587 in place of 2248354.
            Case 9
                lcSqlStatement = ""
                lcSqlStatement += StringResources.ReadString(2251362)
                lcSqlStatement += StringResources.ReadString(2251614)
                lcSqlStatement += StringResources.ReadString(2251916)
                lcSqlStatement += StringResources.ReadString(2252033)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2250174) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2252185) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2252254) & Replace(tcSchemecode, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement += StringResources.ReadString(2252327)
                lcSqlStatement += StringResources.ReadString(2250663)
                lcSqlStatement += StringResources.ReadString(2252587)
                lcSqlStatement += StringResources.ReadString(2248580)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248712) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement += StringResources.ReadString(2248783)
                lcSqlStatement += StringResources.ReadString(2250915)
                lcSqlStatement += StringResources.ReadString(2252815)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2252987) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2252254) & Replace(tcSchemecode, "'", "''") & StringResources.ReadString(1826257)
                If tcProductBrokerage = StringResources.ReadString(23648) Then
                    lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248927)
                End If
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2249018)
            ' Same layout as case 8. Here the scheme filter (2253907) comes between the two Firm
            ' filters rather than after them.
            Case 10
                lcSqlStatement = ""
                lcSqlStatement += StringResources.ReadString(2253060)
                lcSqlStatement += StringResources.ReadString(2253320)
                lcSqlStatement += StringResources.ReadString(2253630)
                lcSqlStatement += StringResources.ReadString(2253749)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2250174) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2253907) & Replace(tcSchemecode, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2253982) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement += StringResources.ReadString(2254053)
                lcSqlStatement += StringResources.ReadString(2250663)
                lcSqlStatement += StringResources.ReadString(2254313)
                lcSqlStatement += StringResources.ReadString(2248580)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248712) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement += StringResources.ReadString(2248783)
                lcSqlStatement += StringResources.ReadString(2250915)
                lcSqlStatement += StringResources.ReadString(2254541)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2254715) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2253907) & Replace(tcSchemecode, "'", "''") & StringResources.ReadString(1826257)
                If tcProductBrokerage = StringResources.ReadString(23648) Then
                    lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248927)
                End If
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2249018)
            ' Same order as case 10, with its own head keys. The opening Firm filter uses 2255649
            ' instead of the 2250174 shared by cases 8 to 10.
            Case 11
                lcSqlStatement = ""
                lcSqlStatement += StringResources.ReadString(2254790)
                lcSqlStatement += StringResources.ReadString(2255056)
                lcSqlStatement += StringResources.ReadString(2255372)
                lcSqlStatement += StringResources.ReadString(2255493)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2255649) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2255738) & Replace(tcSchemecode, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2255815) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement += StringResources.ReadString(2255888)
                lcSqlStatement += StringResources.ReadString(2250663)
                lcSqlStatement += StringResources.ReadString(2252587)
                lcSqlStatement += StringResources.ReadString(2248580)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248712) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement += StringResources.ReadString(2248783)
                lcSqlStatement += StringResources.ReadString(2250915)
                lcSqlStatement += StringResources.ReadString(2256148)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2256324) & Replace(Firm, "'", "''") & StringResources.ReadString(13870)
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2256401) & Replace(tcSchemecode, "'", "''") & StringResources.ReadString(1826257)
                If tcProductBrokerage = StringResources.ReadString(23648) Then
                    lcSqlStatement = lcSqlStatement & StringResources.ReadString(2248927)
                End If
                lcSqlStatement = lcSqlStatement & StringResources.ReadString(2249018)
            ' Appends seven fixed fragments with no caller values, so the text does not depend on
            ' any other argument.
            Case 12
                lcSqlStatement += StringResources.ReadString(2256478)
                lcSqlStatement += StringResources.ReadString(2256589)
                lcSqlStatement += StringResources.ReadString(2256735)
                lcSqlStatement += StringResources.ReadString(2256899)
                lcSqlStatement += StringResources.ReadString(2257063)
                lcSqlStatement += StringResources.ReadString(2257229)
                lcSqlStatement += StringResources.ReadString(2257395)
        End Select
        ' The suffix, logging and encryption happen only when gcKSINSQL equals resource 2143.
        ' Leaving the optional argument out returns the plain text.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd gives a Single in [0, 1). Its text form is kept in RandomNum and appended after
            ' resource 2146, so repeated calls for the same query produce differing statements
            ' before encryption.
            RandomNum = CStr(Rnd())
            lcSqlStatement = lcSqlStatement & StringResources.ReadString(2146) & RandomNum
            ' Logged before encryption, so the log entry shows the full statement including the
            ' random suffix.
            Logger.WriteLog(LogCategory.Notice, StringResources.ReadString(2151) & lcSqlStatement)
            ' Encryption comes last, after the suffix is added, so the returned value and the
            ' second log entry are both the encrypted form keyed by resource 2184.
            lcSqlStatement = CommonCryptoEngine.EncryptSql(lcSqlStatement, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Notice, StringResources.ReadString(2217) & lcSqlStatement)
        End If
        ' Returns either the plain SQL or its encrypted form, depending only on the gcKSINSQL
        ' check above.
        Return lcSqlStatement
    End Function

End Class
