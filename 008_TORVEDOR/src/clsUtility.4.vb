' Builds one text string by joining fixed fragments read from StringResources with caller-supplied
' values, then optionally tags, logs and encrypts it. getReinitbatch picks a fragment set first by
' the numeric selector tnAngleselection. For selector 7 it then picks by the account type string
' tcacctype, comparing it against other resource entries. Caller values such as tcdpid, tcbatchno
' and tcekycdate are placed verbatim between fixed fragments, so the order of the fragments
' defines the result. The final step writes RandomNum, which lives outside the method, and relies
' on Logger and CommonCryptoEngine.
Imports CCMService.Common
Imports Resources

Partial Public Class clsUtility

    ''' <summary>
    ''' Returns the built string. tnAngleselection picks the fragment set, tccompanyinfo and tcpoa
    ''' only toggle extra trailing fragments, and gcKSINSQL (default "0") controls the tagging and
    ''' encryption tail.
    ''' </summary>
    Public Function getReinitbatch(loclsconnect As clsconnection, tnAngleselection As Integer, tcdpid As String, tcbatchno As String, tccompanyinfo As String, tcekycdate As String, tcacctype As String, tcpoa As String, Optional ByVal gcKSINSQL As String = "0") As String
        ' Starts empty, so a selector outside 1 to 7 falls through the Select Case and yields an
        ' empty string, or its tagged and encrypted form when the flag matches.
        Dim strSQL As String = String.Empty

        Select Case tnAngleselection
            Case 1
                ' Selectors 1 and 2 share their first three fragments and the same clauses around
                ' tcdpid and tcbatchno. They differ only in the two middle fragments and in the
                ' optional company fragment of case 2.
                strSQL = StringResources.ReadString(2831031)
                strSQL = strSQL & StringResources.ReadString(2831307)
                strSQL = strSQL & StringResources.ReadString(2831579)
                strSQL = strSQL & StringResources.ReadString(2831817)
                strSQL = strSQL & StringResources.ReadString(2832025)
                ' Each caller value is wrapped between an opening and a closing fragment. For
                ' example, with tcdpid "A1" and tcbatchno "42" these two lines append entry
                ' 2832361, A1, entry 384601, then entry 2832450, 42, entry 20273.
                strSQL = strSQL & StringResources.ReadString(2832361) & tcdpid & StringResources.ReadString(384601)
                strSQL = strSQL & StringResources.ReadString(2832450) & tcbatchno & StringResources.ReadString(20273)
            Case 2
                strSQL = StringResources.ReadString(2831031)
                strSQL = strSQL & StringResources.ReadString(2831307)
                strSQL = strSQL & StringResources.ReadString(2831579)
                strSQL = strSQL & StringResources.ReadString(2832539)
                strSQL = strSQL & StringResources.ReadString(2832701)
                strSQL = strSQL & StringResources.ReadString(2832361) & tcdpid & StringResources.ReadString(384601)
                strSQL = strSQL & StringResources.ReadString(2832450) & tcbatchno & StringResources.ReadString(20273)
                ' Appended last, and only when tccompanyinfo equals resource entry 223294 exactly.
                ' The same entry is tested against tcpoa under selector 7, so changing that
                ' resource affects both checks.
                If tccompanyinfo = StringResources.ReadString(223294) Then
                    strSQL = strSQL & StringResources.ReadString(2832869)
                End If
            Case 3
                ' Selectors 3 to 6 use a different family of fragments. Their tcdpid clause closes
                ' with entry 13870 instead of 384601, and their batch clause prefix is 2834007 or
                ' 2836189 depending on the case.
                strSQL = StringResources.ReadString(2832942)
                strSQL = strSQL & StringResources.ReadString(2833216)
                strSQL = strSQL & StringResources.ReadString(2833576)
                strSQL = strSQL & StringResources.ReadString(2833734)
                strSQL = strSQL & StringResources.ReadString(2833942) & tcdpid & StringResources.ReadString(13870)
                strSQL = strSQL & StringResources.ReadString(2834007) & tcbatchno & StringResources.ReadString(20273)
            Case 4
                strSQL = StringResources.ReadString(2834096)
                strSQL = strSQL & StringResources.ReadString(2834370)
                strSQL = strSQL & StringResources.ReadString(2833576)
                strSQL = strSQL & StringResources.ReadString(2834690)
                strSQL = strSQL & StringResources.ReadString(2834852)
                strSQL = strSQL & StringResources.ReadString(2833942) & tcdpid & StringResources.ReadString(13870)
                strSQL = strSQL & StringResources.ReadString(2834007) & tcbatchno & StringResources.ReadString(20273)
                ' Same optional company fragment as selector 2, so cases 2 and 4 end with
                ' identical text when tccompanyinfo matches.
                If tccompanyinfo = StringResources.ReadString(223294) Then
                    strSQL = strSQL & StringResources.ReadString(2832869)
                End If
            ' Selector 5 reuses the opening of selector 4 and the middle fragments 2833576 and
            ' 2834690. Editing those entries therefore changes several selectors at once.
            Case 5
                strSQL = StringResources.ReadString(2834096)
                strSQL = strSQL & StringResources.ReadString(2835000)
                strSQL = strSQL & StringResources.ReadString(2835280)
                strSQL = strSQL & StringResources.ReadString(2833576)
                strSQL = strSQL & StringResources.ReadString(2834690)
                strSQL = strSQL & StringResources.ReadString(2835460)
                strSQL = strSQL & StringResources.ReadString(2835608)
                strSQL = strSQL & StringResources.ReadString(2835800)
                strSQL = strSQL & StringResources.ReadString(2835956)
                strSQL = strSQL & StringResources.ReadString(2836120) & tcdpid & StringResources.ReadString(13870)
                strSQL = strSQL & StringResources.ReadString(2836189) & tcbatchno & StringResources.ReadString(20273)
            Case 6
                ' Selector 6 has its own opening but still shares 2834690, 2835460 and 2835956
                ' with selector 5, as well as the batch clause prefix 2836189.
                strSQL = StringResources.ReadString(2836270)
                strSQL = strSQL & StringResources.ReadString(2836452)
                strSQL = strSQL & StringResources.ReadString(2836698)
                strSQL = strSQL & StringResources.ReadString(2836968)
                strSQL = strSQL & StringResources.ReadString(2834690)
                strSQL = strSQL & StringResources.ReadString(2837170)
                strSQL = strSQL & StringResources.ReadString(2835460)
                strSQL = strSQL & StringResources.ReadString(2837338)
                strSQL = strSQL & StringResources.ReadString(2835956)
                strSQL = strSQL & StringResources.ReadString(2837522) & tcdpid & StringResources.ReadString(13870)
                strSQL = strSQL & StringResources.ReadString(2836189) & tcbatchno & StringResources.ReadString(20273)
            Case 7
                ' Selector 7 ignores the fixed structure above and dispatches on tcacctype through
                ' an ElseIf chain. The first matching resource entry wins, and if none match,
                ' strSQL stays empty.
                If tcacctype = StringResources.ReadString(2837591) Then
                    ' Account types in this group share the same opening pair and the closing
                    ' fragment 2837889. They vary only in the prefix placed before tcbatchno.
                    strSQL = StringResources.ReadString(2837622)
                    strSQL = strSQL & StringResources.ReadString(185321)
                    strSQL = strSQL & StringResources.ReadString(2837800) & tcbatchno & StringResources.ReadString(20273)
                    strSQL = strSQL & StringResources.ReadString(2837889)
                ElseIf tcacctype = StringResources.ReadString(2837962) Then
                    strSQL = StringResources.ReadString(2837622)
                    strSQL = strSQL & StringResources.ReadString(185321)
                    strSQL = strSQL & StringResources.ReadString(2837993) & tcbatchno & StringResources.ReadString(20273)
                    strSQL = strSQL & StringResources.ReadString(2837889)
                ElseIf tcacctype = StringResources.ReadString(2838090) Then
                    ' This branch shares fragments 2838220, 2838333, 2838410 and 1617998 with
                    ' other account-type branches. Here the ending depends on tcpoa.
                    strSQL = StringResources.ReadString(2838105)
                    strSQL = strSQL & StringResources.ReadString(2838220)
                    strSQL = strSQL & StringResources.ReadString(2838333)
                    strSQL = strSQL & StringResources.ReadString(2838410)
                    strSQL = strSQL & StringResources.ReadString(1617998)
                    strSQL = strSQL & StringResources.ReadString(2838453) & tcbatchno & StringResources.ReadString(20273)
                    ' Exactly one of two endings is appended: entry 2838518 when tcpoa matches
                    ' entry 223294, otherwise 2838605. Every path through this branch therefore
                    ' ends with one of them.
                    If tcpoa = StringResources.ReadString(223294) Then
                        strSQL = strSQL & StringResources.ReadString(2838518)
                    Else
                        strSQL = strSQL & StringResources.ReadString(2838605)
                    End If
                ElseIf tcacctype = StringResources.ReadString(2838712) Then
                    strSQL = StringResources.ReadString(2837622)
                    strSQL = strSQL & StringResources.ReadString(185321)
                    strSQL = strSQL & StringResources.ReadString(2838745) & tcbatchno & StringResources.ReadString(20273)
                    strSQL = strSQL & StringResources.ReadString(2837889)
                ElseIf tcacctype = StringResources.ReadString(2838838) Then
                    strSQL = StringResources.ReadString(2838105)
                    strSQL = strSQL & StringResources.ReadString(2838220)
                    strSQL = strSQL & StringResources.ReadString(2838861)
                    strSQL = strSQL & StringResources.ReadString(2838410)
                    strSQL = strSQL & StringResources.ReadString(2838942)
                    strSQL = strSQL & StringResources.ReadString(2839100) & tcbatchno & StringResources.ReadString(20273)
                ElseIf tcacctype = StringResources.ReadString(2839189) Or tcacctype = StringResources.ReadString(2839234) Then
                    ' Two account types share the base fragment 2839279 and differ only in the
                    ' prefix placed before tcbatchno.
                    strSQL = StringResources.ReadString(2839279)
                    If tcacctype = StringResources.ReadString(2839189) Then
                        strSQL = strSQL & StringResources.ReadString(2839779) & tcbatchno & StringResources.ReadString(20273)
                    Else
                        strSQL = strSQL & StringResources.ReadString(2839870) & tcbatchno & StringResources.ReadString(20273)
                    End If
                ElseIf tcacctype = StringResources.ReadString(2839961) Then
                    ' A single-expression branch in which the batch value is closed by entry
                    ' 2840310 rather than the usual 20273.
                    strSQL = StringResources.ReadString(2840002) & tcbatchno & StringResources.ReadString(2840310)
                ElseIf tcacctype = StringResources.ReadString(2840379) Then
                    strSQL = StringResources.ReadString(2840422) & tcbatchno & StringResources.ReadString(20273)
                ElseIf tcacctype = StringResources.ReadString(1682984) Then
                    ' Builds a text in which tcbatchno and tcekycdate each appear twice, each time
                    ' between their own prefix and closing fragments. The second date closes with
                    ' entry 596662 instead of 213618.
                    strSQL = ""
                    strSQL = strSQL & StringResources.ReadString(2840740)
                    strSQL = strSQL & StringResources.ReadString(2841030)
                    strSQL = strSQL & StringResources.ReadString(2841107)
                    strSQL = strSQL & StringResources.ReadString(2841269) & tcbatchno & StringResources.ReadString(20273)
                    strSQL = strSQL & StringResources.ReadString(2841372) & tcekycdate & StringResources.ReadString(213618)
                    strSQL = strSQL & StringResources.ReadString(2841475)
                    strSQL = strSQL & StringResources.ReadString(2841691)
                    strSQL = strSQL & StringResources.ReadString(2841758)
                    strSQL = strSQL & StringResources.ReadString(2841910) & tcbatchno & StringResources.ReadString(20273)
                    strSQL = strSQL & StringResources.ReadString(2842003) & tcekycdate & StringResources.ReadString(596662)
                ElseIf tcacctype = StringResources.ReadString(2842096) Then
                    strSQL = ""
                    strSQL = strSQL & StringResources.ReadString(2837622)
                    strSQL = strSQL & StringResources.ReadString(185321)
                    strSQL = strSQL & StringResources.ReadString(2842133) & tcbatchno & StringResources.ReadString(20273)
                    strSQL = strSQL & StringResources.ReadString(2842238) & tcekycdate & StringResources.ReadString(213618)
                ElseIf tcacctype = StringResources.ReadString(2842335) Then
                    ' This branch and the next also insert tcdpid. This one uses the clause pair
                    ' from selector 1, and the next one uses the pair from selector 3.
                    strSQL = StringResources.ReadString(2837622)
                    strSQL = strSQL & StringResources.ReadString(2842378)
                    strSQL = strSQL & StringResources.ReadString(2842457)
                    strSQL = strSQL & StringResources.ReadString(2842619) & tcbatchno & StringResources.ReadString(20273)
                    strSQL = strSQL & StringResources.ReadString(2832361) & tcdpid & StringResources.ReadString(384601)
                    strSQL = strSQL & StringResources.ReadString(2842722)
                ElseIf tcacctype = StringResources.ReadString(2842803) Then
                    strSQL = StringResources.ReadString(2837622)
                    strSQL = strSQL & StringResources.ReadString(2842846)
                    strSQL = strSQL & StringResources.ReadString(2842925)
                    strSQL = strSQL & StringResources.ReadString(2843087) & tcbatchno & StringResources.ReadString(20273)
                    strSQL = strSQL & StringResources.ReadString(2833942) & tcdpid & StringResources.ReadString(13870)
                    strSQL = strSQL & StringResources.ReadString(2843190)
                ElseIf tcacctype = StringResources.ReadString(2843271) Or tcacctype = StringResources.ReadString(2843300) Then
                    ' Two account types share these five fragments. The inner If then appends a
                    ' trailing fragment that depends on which account type matched.
                    strSQL = StringResources.ReadString(2843329)
                    strSQL = strSQL & StringResources.ReadString(2843430)
                    strSQL = strSQL & StringResources.ReadString(2843525)
                    strSQL = strSQL & StringResources.ReadString(2838410)
                    strSQL = strSQL & StringResources.ReadString(2843610)
                    If tcacctype = StringResources.ReadString(2843271) Then
                        strSQL = strSQL & StringResources.ReadString(2843772)
                    ElseIf tcacctype = StringResources.ReadString(2843300) Then
                        strSQL = strSQL & StringResources.ReadString(2843859)
                    ElseIf tcacctype = StringResources.ReadString(2843946) Then
                        strSQL = strSQL & StringResources.ReadString(2843981)
                    End If
                ElseIf tcacctype = StringResources.ReadString(2844074) Then
                    ' Unlike most branches, this one inserts no caller value, so its text is fixed
                    ' for this account type.
                    strSQL = StringResources.ReadString(2843329)
                    strSQL = strSQL & StringResources.ReadString(2843430)
                    strSQL = strSQL & StringResources.ReadString(2838333)
                    strSQL = strSQL & StringResources.ReadString(2838410)
                    strSQL = strSQL & StringResources.ReadString(1617998)
                    strSQL = strSQL & StringResources.ReadString(2844113)
                ElseIf tcacctype = StringResources.ReadString(2844190) Then
                    strSQL = ""
                    ' Uses tcbatchno and tcekycdate once each, closing the date with entry 213618
                    ' like most date-bearing branches.
                    strSQL = strSQL & StringResources.ReadString(2844227)
                    strSQL = strSQL & StringResources.ReadString(2844425)
                    strSQL = strSQL & StringResources.ReadString(2844494)
                    strSQL = strSQL & StringResources.ReadString(2844648) & tcbatchno & StringResources.ReadString(20273)
                    strSQL = strSQL & StringResources.ReadString(2844735) & tcekycdate & StringResources.ReadString(213618)
                ElseIf tcacctype = StringResources.ReadString(2844915) Then
                    strSQL = ""
                    ' Inserts tcdpid and tcbatchno in one expression, with tcdpid closed by entry
                    ' 2846142, which also leads into the batch value.
                    strSQL = StringResources.ReadString(2844952) & tcdpid & StringResources.ReadString(2846142) & tcbatchno & StringResources.ReadString(20273)
                ElseIf tcacctype = StringResources.ReadString(2846243) Then
                    strSQL = ""
                    ' Appends five fixed fragments and then the usual batch clause.
                    strSQL = strSQL & StringResources.ReadString(2846280)
                    strSQL = strSQL & StringResources.ReadString(2846405)
                    strSQL = strSQL & StringResources.ReadString(2846510)
                    strSQL = strSQL & StringResources.ReadString(2846613)
                    strSQL = strSQL & StringResources.ReadString(2846692)
                    strSQL = strSQL & StringResources.ReadString(2846854) & tcbatchno & StringResources.ReadString(20273)
                ElseIf tcacctype = StringResources.ReadString(2846941) Then
                    ' The last account type in the chain. Any tcacctype not matched above leaves
                    ' strSQL empty.
                    strSQL = StringResources.ReadString(2847002) & tcbatchno & StringResources.ReadString(20273)
                End If
        End Select

        ' Post-processing runs only when gcKSINSQL equals resource entry 2143, and it applies to
        ' every selector, including an empty result. The steps must stay in this order: tag, log,
        ' encrypt, log.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a Single from 0 up to but not including 1, which CStr turns into text
            ' such as 0.3745401. RandomNum is declared outside this method, so the last value
            ' stays visible to other members afterwards.
            RandomNum = CStr(Rnd())
            ' The random value follows separator entry 2146, so repeated calls with the same
            ' inputs normally produce different text before encryption.
            strSQL = strSQL & StringResources.ReadString(2146) & RandomNum
            ' The plain text is logged at Debug level before encryption, and the second log entry
            ' records the encrypted form.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & strSQL)
            ' EncryptSql receives resource entry 2184 as its second argument. Its result replaces
            ' strSQL, so on this path callers get only the encrypted text.
            strSQL = CommonCryptoEngine.EncryptSql(strSQL, StringResources.ReadString(2184))
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & strSQL)
        End If

        ' Returns either the plain text or, when the flag matched, the encrypted text. Callers
        ' choose which form they receive through gcKSINSQL.
        Return strSQL
    End Function
End Class
