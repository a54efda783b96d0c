' Builds a SQL text for document-upload lookups by choosing one of seventeen query shapes with the
' integer selector and splicing caller values into fragments read from StringResources by numeric
' key. The connection argument is never used here, so the method only builds and returns text.
' Client code, transaction number and the two dates pass through EscapeSqlText first, while
' account type, the KYC document value and the condition string are appended exactly as received.
' When the optional flag matches a resource value, the finished text is tagged with a random
' number, logged, encrypted by CommonCryptoEngine.EncryptSql and logged again, so callers then
' receive encrypted text rather than plain SQL.
Imports CCMService.Common
Imports Resources

Partial Public Class clsUtility

#Region "Documents"

    ''' <summary>
    ''' Returns the assembled text for the selector in tnAngleselection. A selector outside 1 to 17
    ''' matches no Case, so the result is the empty starting string, and it still goes through the
    ''' encryption step when the flag matches. Parameters that a given Case does not read are
    ''' ignored, so callers may pass empty strings for them.
    ''' </summary>
    Public Function getuploaddocument(ByVal loclsconnect As clsconnection, _
                                     ByVal tnAngleselection As Integer, _
                                     ByVal tclogintype As String, _
                                     ByVal tcactype As String, ByVal tcval As String, _
                                     ByVal tcckycdoc As String, _
                                     ByVal tccondition As String, _
                                     ByVal tcclientcode As String, _
                                     ByVal tctransnumber As String, _
                                     ByVal tddatefrom As String, _
                                     ByVal tcdateto As String, _
                                     Optional ByVal gcKSINSQL As String = "0") As String
        ' Starts empty so that the Cases which append with "lcSqlStrSub &" and never reset first
        ' (1, 3, 15 and 16) build from nothing.
        Dim lcSqlStrSub As String = String.Empty
        ' Each Case writes the whole text on its own; no fragment carries over from one Case to
        ' another, even where several Cases reuse the same resource keys.
        Select Case tnAngleselection
            Case 1
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2883919)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2884125)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2646407)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2884319)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2309026)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(401381)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(401553)
                ' The account-type clause is added only for a non-empty value; the value is placed
                ' between its two fragments without escaping.
                If tcactype <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2884485) & tcactype & StringResources.ReadString(53021)
                End If
                ' The caller's condition is added only when the login type equals the comparison
                ' value, for example "B" and "B"; with "C" against "B" the text ends after the
                ' earlier clauses.
                If tclogintype = tcval Then
                    lcSqlStrSub = lcSqlStrSub & tccondition
                End If
            Case 2
                ' Chooses between two four-fragment variants by comparing the KYC document
                ' argument with a resource value. Both variants embed tccondition unchanged and
                ' close it with the same fragment.
                If tcckycdoc = StringResources.ReadString(223294) Then
                    lcSqlStrSub = ""
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2884552)
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2884724)
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2884813) & tccondition & StringResources.ReadString(20273)
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2884912)
                Else
                    lcSqlStrSub = ""
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885007)
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885155)
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885212) & tccondition & StringResources.ReadString(20273)
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885295)
                End If
            Case 3
                ' Case 3 is a single fixed fragment and uses none of the caller's values.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885378)
            Case 4
                lcSqlStrSub = ""
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885491)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885592)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885683)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885772)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885867)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885946)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2886094)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2886226)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2886329)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2886426)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2886533)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2886693)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(1670318)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2886865)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887019)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887157)
                ' The KYC document value is embedded unescaped and closed by the same fragment
                ' that follows the other filter values in this Case.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887246) & tcckycdoc & StringResources.ReadString(751)
                If tcactype <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887331) & tcactype & StringResources.ReadString(751)
                End If
                ' An empty client code leaves out the clause entirely instead of matching an empty
                ' value.
                If tcclientcode <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887400) & EscapeSqlText(tcclientcode) & StringResources.ReadString(751)
                End If
                If tctransnumber <> "" Then
                    ' The transaction number is wrapped in literal quotes here rather than in
                    ' resource fragments. With "AB'1" the text receives 'AB''1'.
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887479) & "'" & EscapeSqlText(tctransnumber) & "'"
                End If
                ' Joins the first block to the second block; the second block reuses several of
                ' the first block's fragment keys.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(867574)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887562)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885592)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887667)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885772)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885867)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887710)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887860)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888002)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2886329)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888129)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888256)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888349)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888525)
                ' Repeats the first block's optional filters so that both blocks narrow the rows
                ' in the same way.
                If tcactype <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887331) & tcactype & StringResources.ReadString(751)
                End If
                If tcclientcode <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887400) & EscapeSqlText(tcclientcode) & StringResources.ReadString(751)
                End If
                If tctransnumber <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887479) & "'" & EscapeSqlText(tctransnumber) & "'"
                End If
            Case 5
                ' Case 5 follows the same two-block pattern as Case 4, but the KYC document value
                ' and the login-gated condition appear in both blocks and there is no
                ' transaction-number filter.
                lcSqlStrSub = ""
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885491)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888614)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885683)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888715)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888798)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888865)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889001)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889120)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889213)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889298)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889391)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889541)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889709)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889867)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887019)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887157)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890023) & tcckycdoc & StringResources.ReadString(751)
                If tcactype <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887331) & tcactype & StringResources.ReadString(751)
                End If
                If tcclientcode <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887400) & EscapeSqlText(tcclientcode) & StringResources.ReadString(751)
                End If
                If tclogintype = tcval Then
                    lcSqlStrSub = lcSqlStrSub & tccondition
                End If
                ' Uses the same joining fragment as Case 4.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(867574)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890096)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2885592)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887667)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888715)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2888798)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890199)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890337)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890467)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889213)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2889298)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890582)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890663)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890825)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890023) & tcckycdoc & StringResources.ReadString(751)
                If tcactype <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887331) & tcactype & StringResources.ReadString(751)
                End If
                If tcclientcode <> "" Then
                    lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2887400) & EscapeSqlText(tcclientcode) & StringResources.ReadString(751)
                End If
                If tclogintype = tcval Then
                    lcSqlStrSub = lcSqlStrSub & tccondition
                End If
            Case 6
                ' The client code is always embedded, even when empty. A Nothing client code comes
                ' back from EscapeSqlText as Nothing, and the & operator then adds nothing for it.
                lcSqlStrSub = ""
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2890912)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2891082)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2891127) & EscapeSqlText(tcclientcode) & StringResources.ReadString(751)
            Case 7
                lcSqlStrSub = ""
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2891212)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2891416)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2891612)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2891677)
                ' The client code is closed by a different fragment from the one in Case 6,
                ' followed by three more fixed fragments before the optional condition.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2891790) & EscapeSqlText(tcclientcode) & StringResources.ReadString(253554)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2891857)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2891984)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2892142)
                If tclogintype = tcval Then
                    lcSqlStrSub = lcSqlStrSub & tccondition
                End If
            Case 8
                ' Case 8 is a single expression with the escaped client code between two
                ' fragments.
                lcSqlStrSub = StringResources.ReadString(2892209) & EscapeSqlText(tcclientcode) & StringResources.ReadString(384601)
            Case 9
                ' Cases 9 to 12, 14 and 17 begin with the same fragment that closes the
                ' account-type value in Case 1.
                lcSqlStrSub = StringResources.ReadString(53021)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2892499)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2892562) & EscapeSqlText(tcclientcode) & StringResources.ReadString(2892850)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(788754)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2892919) & EscapeSqlText(tcclientcode) & StringResources.ReadString(2893205)
            Case 10
                lcSqlStrSub = StringResources.ReadString(53021)
                ' Case 10 uses the same two-part shape as Case 9, with other fragments around the
                ' client code.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2893276) & EscapeSqlText(tcclientcode) & StringResources.ReadString(20273)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(788754)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2893652) & EscapeSqlText(tcclientcode) & StringResources.ReadString(20273)
            Case 11
                lcSqlStrSub = StringResources.ReadString(53021)
                ' Cases 11, 12, 14 and 17 differ only in the fragment that comes before the client
                ' code, and all of them share the closing fragment.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2894028) & EscapeSqlText(tcclientcode) & StringResources.ReadString(20273)
            Case 12
                lcSqlStrSub = StringResources.ReadString(53021)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2894306) & EscapeSqlText(tcclientcode) & StringResources.ReadString(20273)
            Case 13
                ' Case 13 has no leading fragment and closes the client code with its own
                ' fragment.
                lcSqlStrSub = StringResources.ReadString(2894580) & EscapeSqlText(tcclientcode) & StringResources.ReadString(13870)
            Case 14
                lcSqlStrSub = StringResources.ReadString(53021)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2894762) & EscapeSqlText(tcclientcode) & StringResources.ReadString(20273)
            Case 15
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2895084)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2895736)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(639303)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(639527)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(639634)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(639755)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(639887)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(640023)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(640161)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2896136)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2896266)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2896500)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2896658)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(640779)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2896820)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(401381)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(401553)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2896986)
                ' Both dates are strings that get quote doubling only. No date format is checked,
                ' so the text passed in is placed between the fragments as it is.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(637988) & EscapeSqlText(tddatefrom) & StringResources.ReadString(638031)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(638064)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(638222) & EscapeSqlText(tcdateto) & StringResources.ReadString(638031)
            Case 16
                ' Case 16 shares most of its middle fragments with Case 15 but filters on the
                ' transaction number alone.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2897144)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2897271)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2897398)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2897530)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2897643)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2897833)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(639527)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(639634)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(639755)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(639887)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(640023)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(640161)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2897958)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2898088)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2898167)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2896500)
                ' The escaped transaction number is closed by the same fragment that Case 7 uses
                ' after the client code.
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2898309) & EscapeSqlText(tctransnumber) & StringResources.ReadString(253554)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2896658)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(640779)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2898390)
            Case 17
                ' Same shape as Cases 11, 12 and 14, with its own fragment before the client code.
                lcSqlStrSub = StringResources.ReadString(53021)
                lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2898477) & EscapeSqlText(tcclientcode) & StringResources.ReadString(20273)
        End Select
        ' The encryption path runs only when the optional argument equals a resource value. Its
        ' default of "0" is used whenever callers omit the argument.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' CStr(Rnd()) gives text such as "0.7055475". The value is stored in RandomNum, which
            ' is not a local, so it persists beyond this call.
            RandomNum = CStr(Rnd())
            lcSqlStrSub = lcSqlStrSub & StringResources.ReadString(2146) & RandomNum
            ' Logs the plain text before encryption, so the DEBUG log holds the full query
            ' including the client values that were spliced in.
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2151) & lcSqlStrSub)
            ' From this point lcSqlStrSub holds the output of EncryptSql with a key read from
            ' resources, and that output is what the method returns.
            lcSqlStrSub = CommonCryptoEngine.EncryptSql(lcSqlStrSub, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.DEBUG, StringResources.ReadString(2217) & lcSqlStrSub)
        End If
        Return lcSqlStrSub
    End Function

    ''' <summary>
    ''' Doubles every single quote so that a value can sit inside a quoted SQL literal. For example,
    ''' "O'Brien" becomes "O''Brien" and "''" becomes "''''".
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal tcValue As String) As String
        ' A Nothing input is returned as Nothing instead of calling Replace on it. An empty string
        ' passes through Replace and comes back empty.
        If tcValue Is Nothing Then
            Return tcValue
        End If
        Return tcValue.Replace("'", "''")
    End Function

#End Region

End Class
