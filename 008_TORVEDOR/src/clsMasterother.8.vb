' Builds a query text for client and firm brokerage handling by joining fixed fragments read from
' StringResources in a set order, with caller values spliced in between them. The integer
' tnAngleselection picks one of nine layouts. Layouts 7, 8 and 9 also branch on tcAcType or
' tcBrokerage. Client codes and firm values have their apostrophes doubled before insertion, and
' the common client number is inserted as plain digits. As a last step, an optional flag logs the
' finished text, tags it with a random number and replaces it with the output of
' CommonCryptoEngine.EncryptSql.
Imports CCMService.Common
Imports Resources

Partial Public Class clsMasterother
#Region "Function for updationing query in product brokerage"
    ''' <summary>
    ''' Returns the assembled text and does not execute it. tnAngleselection chooses the layout.
    ''' tcClientcode feeds layouts 2 to 5, firm and tcNewCommonClientnumber feed layouts 8 and 9,
    ''' and tcProductBrokerage only adds one optional fragment inside layout 9. Any argument that
    ''' the chosen branch does not read has no effect on the result.
    ''' </summary>
    Public Function getClientBrokUpdation(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tcAcType As String, ByVal firm As String, ByVal tcProductBrokerage As String, ByVal tcNewCommonClientnumber As Integer, ByVal tcBrokerage As String, Optional ByVal gcKSINSQL As String = Nothing) As String
        ' The function name is the result variable, so this is the default. A tnAngleselection
        ' value outside 1 to 9 falls through every case and returns an empty string, or an
        ' encrypted empty-plus-suffix text if the flag at the end matches.
        getClientBrokUpdation = String.Empty

        ' Each branch starts by resetting the result and then appends fragments strictly in source
        ' order. Reordering any two appends changes the produced text, because the fragments are
        ' pieces of one statement.
        Select Case tnAngleselection
            ' Layout 1 is ten fixed fragments with no caller values, so every call with selector 1
            ' gives the same text before the optional encryption step. Its second to fourth
            ' fragments are the same three that layout 7 uses after its own first fragment.
            Case 1
                getClientBrokUpdation = ""
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2304064)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(78075)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(78299)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(78487)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2304252)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2304386)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2304858)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2305070)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2305392)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2305560)
            ' Layout 2 uses four fragments and ends by placing the client code between the fourth
            ' fragment and resource 13870. That closing resource follows every inserted client or
            ' firm value in this method.
            Case 2
                getClientBrokUpdation = ""
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2305728)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2306038)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2306113)
                ' Replace doubles each apostrophe so the value stays inside a quoted literal, for
                ' example O'Neil becomes O''Neil. An empty client code leaves nothing between the
                ' two fragments.
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2306240) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(13870)
            ' Layout 3 is a single fragment followed by the escaped client code and the usual
            ' closing resource.
            Case 3
                getClientBrokUpdation = ""
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2306301) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(13870)
            ' Layout 4 puts the escaped client code in its fifth piece. Here it is followed by
            ' resource 384601 rather than 13870, and one more fixed fragment closes the text.
            Case 4
                getClientBrokUpdation = ""
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2306459)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2306693)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2306845)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2306960)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2307114) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(384601)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2307356)
            ' Layout 5 is two near-identical blocks. Each block inserts the escaped client code
            ' once, so the same code appears twice in the result.
            Case 5
                getClientBrokUpdation = ""
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2307429)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2307615)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2307893)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308217)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308294)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308430)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308555)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308757)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308792)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308911)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309026)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(401381)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(401553)
                ' This is the first insertion of the client code in layout 5. The three fragments
                ' that follow, together with 1632983 and the next few, join the first block to the
                ' second.
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309196) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(13870)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309265)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309427)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309563)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(1632983)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309711)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309798)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309821)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2310007)
                ' The second block repeats the first block's fragments from 2307893 onward. The
                ' one difference is resource 2310267 in place of 2308555. Keep the two blocks in
                ' step when editing either one.
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2307893)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308217)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308294)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308430)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2310267)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308757)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308792)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2308911)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309026)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(401381)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(401553)
                ' This is the second insertion of the same escaped client code, with the same
                ' surrounding resources as the first.
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309196) & Replace(tcClientcode, "'", "''") & StringResources.ReadString(13870)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309265)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309427)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2309563)
                ' Resource 2310431 ends layout 5, taking the place of the last fragment of the
                ' first block's sequence.
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2310431)
            ' Unlike the other layouts, this one does not reset the result first. It still starts
            ' from the empty value set at the top, so the output is just these two fixed
            ' fragments.
            Case 6
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2310514)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(347985)
            ' Layout 7 builds a fixed prefix, then adds one fragment chosen by account type, then
            ' adds a fixed suffix.
            Case 7
                getClientBrokUpdation = ""
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(77913)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(78075)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(78299)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(78487)
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2310646)
                ' tcAcType is a String matched against integer cases, so Visual Basic converts it
                ' to a number for the comparison. For example, "5" selects resource 2310957. A
                ' numeric value other than 3, 5, 6 or 7 adds nothing between prefix and suffix. A
                ' non-numeric string fails the conversion at run time.
                Select Case tcAcType
                    Case 3
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2310878)
                    Case 5
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2310957)
                    Case 6
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2311036)
                    Case 7
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2311115)
                End Select
                ' The suffix is appended whatever the account type was, including when no case
                ' matched.
                getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2311210)

            ' Layout 8 chooses one of four two-fragment texts by tcBrokerage. Each filters on the
            ' escaped firm value. A tcBrokerage outside 1 to 4 leaves the result empty, because no
            ' inner case resets or appends.
            Case 8
                ' tcBrokerage is also a String compared with integer cases, with the same numeric
                ' conversion rule as tcAcType above.
                Select Case tcBrokerage
                    Case 1
                        getClientBrokUpdation = ""
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2311279)
                        ' The firm value is escaped like the client code, so a firm such as A'B is
                        ' inserted as A''B.
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2311437) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                    Case 2
                        getClientBrokUpdation = ""
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2311504)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2311666) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                    Case 3
                        getClientBrokUpdation = ""
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2311733)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2311929) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                    Case 4
                        getClientBrokUpdation = ""
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2312014)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2312240) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                End Select
            ' Layout 9 is the largest group. Sub-cases 1 to 4 share one skeleton. Each has four
            ' leading fragments, then several firm insertions, two insertions of the common client
            ' number and a shared middle run of fragments. An optional fragment, then resource
            ' 2249018, closes the text. Sub-case 5 is a short separate form.
            Case 9
                Select Case tcBrokerage
                    ' Sub-case 1 starts with its own four fragments. After that, most of the
                    ' middle pieces, 2250174, 2250663, 2248580, 2248712, 2248783 and 2250915, are
                    ' reused by the other sub-cases. Only a few pieces differ from one sub-case to
                    ' the next.
                    Case 1
                        getClientBrokUpdation = ""
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2312339)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2312629)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2312961)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2313088)
                        ' The firm value appears four times in this sub-case. Each time it is
                        ' escaped and followed by the same closing resource.
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250174) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2313250) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        ' CStr turns the integer into its decimal digits with no quoting, so 42
                        ' becomes 42 in the text. Here it is followed by resource 53021, and the
                        ' second occurrence is followed by 2313691.
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2313329) & CStr(tcNewCommonClientnumber) & StringResources.ReadString(53021)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250405)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250663)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248354)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248580)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248712) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248783)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250915)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2313426)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2313608) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        ' This is the second use of the common client number. The same prefix
                        ' resource 2313329 is paired with a different closing resource from the
                        ' first use.
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2313329) & CStr(tcNewCommonClientnumber) & StringResources.ReadString(2313691)
                        ' The extra fragment 2248927 is added only when tcProductBrokerage equals
                        ' resource 23648. Otherwise the text goes straight to the closing
                        ' fragment. The same test appears in sub-cases 1 to 4 only.
                        If tcProductBrokerage = StringResources.ReadString(23648) Then getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248927)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2249018)
                    ' Sub-case 2 mirrors sub-case 1 piece for piece. It swaps in its own header,
                    ' prefix and 2252327/2252587 fragments, and uses 2314711 around the client
                    ' number.
                    Case 2
                        getClientBrokUpdation = ""
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2313698)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2313998)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2314336)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2314466)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250174) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2314630) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2314711) & CStr(tcNewCommonClientnumber) & StringResources.ReadString(53021)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2252327)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250663)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2252587)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248580)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248712) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248783)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250915)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2314810)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2314994) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2314711) & CStr(tcNewCommonClientnumber) & StringResources.ReadString(2313691)
                        If tcProductBrokerage = StringResources.ReadString(23648) Then getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248927)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2249018)
                    ' Sub-case 3 follows the same skeleton. It inserts the client number before
                    ' the second firm value rather than after it.
                    Case 3
                        getClientBrokUpdation = ""
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2315079)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2315347)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2315663)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2315784)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250174) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2315944) & CStr(tcNewCommonClientnumber) & StringResources.ReadString(53021)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2316035) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2254053)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250663)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2254313)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248580)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248712) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248783)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250915)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2316108)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2316284) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2315944) & CStr(tcNewCommonClientnumber) & StringResources.ReadString(2313691)
                        If tcProductBrokerage = StringResources.ReadString(23648) Then getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248927)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2249018)
                    ' Sub-case 4 follows the ordering of sub-case 3. It starts with resource
                    ' 2255649 instead of 2250174, and it reuses 2252587 from sub-case 2 in its
                    ' middle run.
                    Case 4
                        getClientBrokUpdation = ""
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2316361)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2316659)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2316999)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2317129)
                        ' This is the only sub-case whose first firm insertion uses a prefix other
                        ' than 2250174.
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2255649) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2317293) & CStr(tcNewCommonClientnumber) & StringResources.ReadString(53021)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2317392) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2255888)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250663)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2252587)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248580)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248712) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248783)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2250915)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2317473)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2317657) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        ' The second client-number insertion here uses prefix 2317742, not the
                        ' 2317293 used at the first insertion, while the closing resource 2313691
                        ' is shared with the other sub-cases.
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2317742) & CStr(tcNewCommonClientnumber) & StringResources.ReadString(2313691)
                        If tcProductBrokerage = StringResources.ReadString(23648) Then getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2248927)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2249018)
                    ' Sub-case 5 is a short form with one client-number insertion and one firm
                    ' insertion. It has no tcProductBrokerage test. A tcBrokerage outside 1 to 5
                    ' in layout 9 leaves the result empty.
                    Case 5
                        getClientBrokUpdation = ""
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2317841)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2317993)
                        ' The number comes before the firm in this form, and 53021 again closes
                        ' the number.
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2318040) & CStr(tcNewCommonClientnumber) & StringResources.ReadString(53021)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2318097) & Replace(firm, "'", "''") & StringResources.ReadString(13870)
                        getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2318168)
                End Select
        End Select
        ' The post-processing runs only when gcKSINSQL equals resource 2143. When the parameter is
        ' omitted it is Nothing, and the comparison follows Visual Basic string equality rules.
        ' Without a match, the plain assembled text is returned unchanged.
        If gcKSINSQL = StringResources.ReadString(2143) Then
            ' Rnd returns a value from 0 up to but not including 1 and advances the runtime's
            ' random sequence. RandomNum is stored in a field of the class, so its value outlives
            ' this call.
            RandomNum = Rnd()
            ' Appending the random value after resource 2146 makes the text sent to encryption
            ' differ between calls with identical inputs. The number is converted to its string
            ' form by the concatenation.
            getClientBrokUpdation = getClientBrokUpdation & StringResources.ReadString(2146) & RandomNum
            ' The full text, including the random suffix, is logged at Debug level before
            ' encryption. The order matters because the result variable is overwritten on the next
            ' line.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2151) & getClientBrokUpdation)
            ' EncryptSql takes the text and the key-like argument from resource 2184, and its
            ' return value replaces the result entirely. Callers with the flag set therefore
            ' receive the encrypted form, not the query text itself.
            getClientBrokUpdation = CommonCryptoEngine.EncryptSql(getClientBrokUpdation, StringResources.ReadString(2184))
            ' The encrypted output is logged as well, so one call with the flag produces two Debug
            ' entries, the text before encryption and the text after.
            Logger.WriteLog(LogCategory.Debug, StringResources.ReadString(2217) & getClientBrokUpdation)
        End If
    End Function
#End Region
End Class
