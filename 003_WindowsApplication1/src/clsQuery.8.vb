' Builds the SELECT, FROM and WHERE fragments of a report query in three class fields, using rows
' of field metadata that a database lookup returns for a letter and sub-letter pair.
' setQueryCondition first resets mc_selectquery and mc_fromquery to fixed headers and appends a
' header to mc_wherequery. It then fetches the metadata and, row by row, adds select cells, table
' references and per-category filter pieces to local accumulators. Only at its end are the
' accumulators merged into the three fields, so callers read those fields after the call returns.
' Option Compare Text makes every =, <> and Select Case string test in this file case-insensitive,
' but not the .NET Contains and IndexOf calls.
Option Compare Text

Partial Public Class clsquery
    ''' <summary>
    ''' lclettername and lcsublettername only shape the metadata lookup, while lcoptiontablelist is
    ''' consulted only when deciding whether a table still needs adding to the FROM fragment; none
    ''' of them is validated for Nothing or empty.
    ''' </summary>
    Public Sub setQueryCondition(ByVal lcoptiontablelist As String, ByVal lclettername As String, ByVal lcsublettername As String)
        Try 'MARK FOR TRACING ERROR

            ' mc_selectquery and mc_fromquery are overwritten here, so each call starts them fresh
            ' from their fixed headers.
            mc_selectquery = StringTable.Text(5872385)
            mc_selectquery = mc_selectquery & StringTable.Text(5873379)
            mc_selectquery = mc_selectquery & StringTable.Text(5873967)
            mc_fromquery = StringTable.Text(5874611)
            ' Unlike the select and from fields, mc_wherequery is appended to, so its header and
            ' later conditions are added after whatever the field already held before this call.
            mc_wherequery = mc_wherequery & StringTable.Text(5874867)
            mc_wherequery = mc_wherequery & StringTable.Text(1044111)
            mc_wherequery = mc_wherequery & StringTable.Text(5875011)
            mc_wherequery = mc_wherequery & StringTable.Text(5875181)
            mc_wherequery = mc_wherequery & StringTable.Text(5875319)
            mc_wherequery = mc_wherequery & StringTable.Text(703213)

            Dim ldt As New DataTable
            Dim lc_selectcell As String = String.Empty
            Dim lc_fulltable_wherecondition As String = String.Empty
            Dim lc_querystring As String = String.Empty
            Dim lc_wheretable As String = String.Empty
            Dim lc_whereamount As String = String.Empty
            Dim lc_wherecheckbox As String = String.Empty
            Dim lc_whereinteger As String = String.Empty
            Dim lc_wheredate As String = String.Empty
            Dim lc_wheredatetime As String = String.Empty
            Dim lc_wherestring As String = String.Empty
            Dim lc_wheredopdowncheck As String = String.Empty
            Dim lc_wheredoubledropdown As String = String.Empty
            Dim lc_whereradiobutton As String = String.Empty
            Dim lc_whereother As String = String.Empty
            Dim lc_groupquery As String = String.Empty
            Dim lc_accumulatedquery As String = String.Empty
            Dim lc_exceptionaccumulatedquery As String = String.Empty
            Dim lc_exceptionquery As String = String.Empty
            Dim lc_exceptionquerylist As String = ""
            Dim li_initindex, li_lastindex As Integer
            li_initindex = 0
            li_lastindex = 0

            ' One closing text per filter category; each is appended after every fragment of its
            ' category inside the loop.
            Dim lc_endamount As String = StringTable.Text(5875485)
            Dim lc_endcheckbox As String = StringTable.Text(5875608)
            Dim lc_endinteger As String = StringTable.Text(5875731)
            Dim lc_enddate As String = StringTable.Text(5875854)
            Dim lc_enddatetime As String = StringTable.Text(5875977)
            Dim lc_endstring As String = StringTable.Text(5876100)
            Dim lc_enddopdowncheck As String = StringTable.Text(5876223)
            Dim lc_enddoubledropdown As String = StringTable.Text(5876346)
            Dim lc_endradiobutton As String = StringTable.Text(5876469)
            Dim lc_endother As String = StringTable.Text(5876592)
            ' lc_groupquery starts with a fixed header and so is never empty, which is why the
            ' test that later wraps it checks the ten category strings rather than lc_groupquery
            ' itself.
            lc_groupquery = StringTable.Text(5876683)
            ' Header placed in front of lc_exceptionquerylist when the exception clause is
            ' assembled after the loop.
            lc_exceptionquery = StringTable.Text(5876839)

            ' Cleared first so that a command left from an earlier call is not carried into this
            ' lookup.
            mc_sqlcommand = ""
            mc_sqlcommand = mc_sqlcommand & StringTable.Text(5739884)
            ' Both names are upper-cased and every single quote is doubled, so a name such as
            ' O'NEIL stays inside its SQL string literal as O''NEIL.
            mc_sqlcommand = mc_sqlcommand & StringTable.Text(5645749) & UCase(lclettername).Replace("'", "''") & StringTable.Text(4414)
            mc_sqlcommand = mc_sqlcommand & StringTable.Text(5643429) & UCase(lcsublettername).Replace("'", "''") & StringTable.Text(4414)
            mc_sqlcommand = mc_sqlcommand & StringTable.Text(5645822)
            ' For one database type, a fresh random request key is appended and the command text
            ' is encrypted before it is sent; for every other type the plain text is sent.
            If modGlobal.gc_databasetype = StringTable.Text(38015) Then
                ' Rnd returns a Single in the range 0 to just under 1, and its string form is
                ' stored in the shared global gc_requestkey, replacing the value from any earlier
                ' call.
                modGlobal.gc_requestkey = CStr(Rnd())
                mc_sqlcommand = mc_sqlcommand & StringTable.Text(38018) & modGlobal.gc_requestkey
                ' The Debug log receives the command before encryption, and the next log line
                ' records the encrypted form.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.Text(5876991) & mc_sqlcommand)
                mc_sqlcommand = CCMService.Common.CommonCryptoEngine.EncryptSql(mc_sqlcommand, StringTable.Text(38056))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.Text(38089) & mc_sqlcommand)
            Else
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.Text(5876991) & mc_sqlcommand)
            End If

            ' The command, encrypted or not, is handed to I_GetData together with the database
            ' type; when no rows come back, every accumulator stays empty and only the headers
            ' reach the fields.
            ldt = modGlobal.I_GetData(mc_sqlcommand, modGlobal.gc_databasetype)
            If ldt.Rows.Count > 0 Then
                ' Each row is read through three fields, looked up by the keys 4714498, 4714475
                ' and 4893718; below they are called the first, second and third field.
                For i As Integer = 0 To ldt.Rows.Count - 1
                    ' Rows whose upper-cased first field equals one fixed value are sorted into
                    ' ten filter categories by the third field. The ElseIf chain tests its markers
                    ' in order, so a third field containing two markers lands only in the earlier
                    ' category.
                    If UCase(ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim) = StringTable.Text(5877032) Then
                        If ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(1791585)) Then
                            ' Every category branch makes three appends: a filter fragment naming
                            ' the second field twice and ending in the category's closing text, a
                            ' select cell pairing the second and third fields, and an entry in
                            ' lc_accumulatedquery that also ends with the 1948490 text.
                            lc_whereamount = lc_whereamount & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877124) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            lc_whereamount = lc_whereamount & lc_endamount
                            lc_selectcell = lc_selectcell & StringTable.Text(5877135) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            ' Because every category branch also appends here, lc_accumulatedquery
                            ' is non-empty whenever any category string is non-empty, and the
                            ' Substring that drops its last character after the loop never sees an
                            ' empty string.
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877140) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877147) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)

                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(2683990)) Then
                            lc_wherecheckbox = lc_wherecheckbox & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877164) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            lc_wherecheckbox = lc_wherecheckbox & lc_endcheckbox
                            lc_selectcell = lc_selectcell & StringTable.Text(5877175) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877180) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877187) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)

                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(2684464)) Then
                            lc_whereinteger = lc_whereinteger & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877204) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            lc_whereinteger = lc_whereinteger & lc_endinteger
                            lc_selectcell = lc_selectcell & StringTable.Text(5877215) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877220) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877227) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)

                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(5877244)) Then
                            lc_wheredate = lc_wheredate & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877257) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            ' From this category onward, each fragment also gets the 5877270 text
                            ' after its closing text. These eight categories are trimmed by 17
                            ' characters after the loop, whereas the amount and checkbox
                            ' categories are trimmed by only one.
                            lc_wheredate = lc_wheredate & lc_enddate & StringTable.Text(5877270)
                            lc_selectcell = lc_selectcell & StringTable.Text(5877307) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877314) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877323) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)

                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(5877342)) Then
                            lc_wheredatetime = lc_wheredatetime & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877353) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            lc_wheredatetime = lc_wheredatetime & lc_enddatetime & StringTable.Text(5877270)
                            lc_selectcell = lc_selectcell & StringTable.Text(5877366) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877373) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877382) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)

                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(5877401)) Then
                            lc_wherestring = lc_wherestring & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877412) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            lc_wherestring = lc_wherestring & lc_endstring & StringTable.Text(5877270)
                            lc_selectcell = lc_selectcell & StringTable.Text(5877425) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877432) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877441) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)

                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(5877460)) Then
                            lc_wheredopdowncheck = lc_wheredopdowncheck & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877475) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            lc_wheredopdowncheck = lc_wheredopdowncheck & lc_enddopdowncheck & StringTable.Text(5877270)
                            lc_selectcell = lc_selectcell & StringTable.Text(5877488) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877495) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877504) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)

                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(5877523)) Then
                            lc_wheredoubledropdown = lc_wheredoubledropdown & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877536) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            lc_wheredoubledropdown = lc_wheredoubledropdown & lc_enddoubledropdown & StringTable.Text(5877270)
                            lc_selectcell = lc_selectcell & StringTable.Text(5877549) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877556) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877565) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)

                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(5877584)) Then
                            lc_whereradiobutton = lc_whereradiobutton & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877597) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            lc_whereradiobutton = lc_whereradiobutton & lc_endradiobutton & StringTable.Text(5877270)
                            lc_selectcell = lc_selectcell & StringTable.Text(5877610) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877617) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877626) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)

                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Contains(StringTable.Text(5877645)) Then
                            lc_whereother = lc_whereother & StringTable.Text(5877065) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877656) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4414)
                            lc_whereother = lc_whereother & lc_endother & StringTable.Text(5877270)
                            lc_selectcell = lc_selectcell & StringTable.Text(5877671) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            lc_accumulatedquery = lc_accumulatedquery & StringTable.Text(5877680) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877691) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(1948490)
                        End If
                    End If

                    ' This test does not depend on the category chain, so a row can add a select
                    ' cell here as well as in one of the branches above.
                    If ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim.Contains(StringTable.Text(5877712)) And ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim.Contains(StringTable.Text(1539143)) Then
                        lc_selectcell = lc_selectcell & StringTable.Text(5877749) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                    End If

                    ' Rows whose first field contains this marker feed the exception clause, and
                    ' their select cells are built here rather than by the duplicate check in the
                    ' Else branch.
                    If ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim.Contains(StringTable.Text(5877933)) Then
                        ' The separator goes in front of every exception entry except the first,
                        ' so for three rows the list reads entry, separator, entry, separator,
                        ' entry.
                        If lc_exceptionquerylist <> "" Then
                            lc_exceptionquerylist = lc_exceptionquerylist & StringTable.Text(2908108)
                        End If
                        ' The third field is split at the first occurrence of the 65673 text. If
                        ' that text is absent, IndexOf returns -1 and the Substring(0, -1) calls
                        ' below throw ArgumentOutOfRangeException, which the Catch reports and
                        ' rethrows.
                        li_initindex = ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.IndexOf(StringTable.Text(65673))
                        li_lastindex = ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Length - 1
                        lc_selectcell = lc_selectcell & StringTable.Text(5877968) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5877983) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                        ' Two exact third-field values share one prefix and one replacement pair;
                        ' every other value uses a different prefix and strips and replaces
                        ' different texts. Both halves are upper-cased before they are wrapped in
                        ' the 4414 text.
                        If ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim = StringTable.Text(5878026) Then
                            lc_exceptionquerylist = lc_exceptionquerylist & StringTable.Text(5878079) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Substring(0, li_initindex).ToUpper & StringTable.Text(4414)
                            lc_exceptionquerylist = lc_exceptionquerylist & StringTable.Text(5878413) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Substring(li_initindex).Replace(StringTable.Text(5878488), "").Replace(StringTable.Text(5878499), StringTable.Text(5878536)).Trim.ToUpper & StringTable.Text(4414)
                        ElseIf ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim = StringTable.Text(5878571) Then
                            lc_exceptionquerylist = lc_exceptionquerylist & StringTable.Text(5878079) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Substring(0, li_initindex).ToUpper & StringTable.Text(4414)
                            lc_exceptionquerylist = lc_exceptionquerylist & StringTable.Text(5878413) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Substring(li_initindex).Replace(StringTable.Text(5878488), "").Replace(StringTable.Text(5878499), StringTable.Text(5878536)).Trim.ToUpper & StringTable.Text(4414)
                        Else
                            lc_exceptionquerylist = lc_exceptionquerylist & StringTable.Text(5878624) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Substring(0, li_initindex).ToUpper & StringTable.Text(4414)
                            lc_exceptionquerylist = lc_exceptionquerylist & StringTable.Text(5878413) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim.Substring(li_initindex).Replace(StringTable.Text(1294439), "").Replace(StringTable.Text(65673), StringTable.Text(5403)).Trim.ToUpper & StringTable.Text(4414)
                        End If
                        ' The exception accumulator is filled in the same block as the list, so it
                        ' is non-empty whenever lc_exceptionquerylist is, and trimming its last
                        ' character after the loop is always applied to a non-empty string.
                        lc_exceptionaccumulatedquery = lc_exceptionaccumulatedquery & StringTable.Text(4414) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5878958) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim.Replace(StringTable.Text(5403), "") & StringTable.Text(1948490)
                    Else
                        ' The check looks for the first and second fields joined by the 70626 text
                        ' inside mc_selectquery. That field still holds only its header at this
                        ' point, because lc_selectcell is not merged until the end, so earlier
                        ' cells from this call are not part of the search.
                        If UCase(mc_selectquery).IndexOf(UCase(ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(70626) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim)) < 0 And UCase(ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim) <> StringTable.Text(5877032) Then
                            ' The second field equal to one fixed value gets a wrapped cell form;
                            ' any other value gets the plain first-field, separator, second-field,
                            ' 4897723 text, third-field form.
                            If ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim = StringTable.Text(5878971) Then
                                lc_selectcell = lc_selectcell & StringTable.Text(5879004) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(70626) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5879023) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            Else
                                lc_selectcell = lc_selectcell & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(70626) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                            End If
                        End If
                    End If

                    ' This repeats the header-only duplicate check for every row, including
                    ' exception rows. Two special second-field values always get their own cells,
                    ' and the plain cell is added only while no exception entry has been collected
                    ' yet.
                    If UCase(mc_selectquery).IndexOf(UCase(ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(70626) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim)) < 0 And UCase(ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim) <> StringTable.Text(5877032) Then
                        If ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim = StringTable.Text(2311322) Then
                            lc_selectcell = lc_selectcell & StringTable.Text(5879064) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                        ElseIf ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim = StringTable.Text(2311252) Then
                            lc_selectcell = lc_selectcell & StringTable.Text(5879185) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                        ElseIf lc_exceptionquerylist = "" Then
                            lc_selectcell = lc_selectcell & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(70626) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(4897723) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                        End If
                    End If

                    ' A second field equal to this fixed value adds one more select cell on top of
                    ' any added above, built from both fields with a different joining text.
                    If ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim = StringTable.Text(1297292) Then
                        lc_selectcell = lc_selectcell & StringTable.Text(5877968) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(70626) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5879300) & ldt.Rows(i)(StringTable.Text(4893718)).ToString.Trim & StringTable.Text(1948490)
                    End If

                    ' A table is added to the FROM accumulator only when its name is not found in
                    ' the FROM header, in the tables already added, or in lcoptiontablelist.
                    ' Because this is a case-insensitive substring search, a name contained within
                    ' any of those texts counts as already present.
                    If UCase(mc_fromquery & lc_fulltable_wherecondition & lcoptiontablelist).IndexOf(UCase(ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim)) < 0 And UCase(ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim) <> StringTable.Text(5877032) Then
                        lc_fulltable_wherecondition = lc_fulltable_wherecondition & StringTable.Text(4386) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.Text(5879566))
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.Text(5879629) & lc_fulltable_wherecondition)
                    End If
                    ' These two appends run for every row carrying the special second-field
                    ' values, whether or not the table was just added above.
                    If ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim = StringTable.Text(2311322) Then
                        lc_fulltable_wherecondition = lc_fulltable_wherecondition & StringTable.Text(5879654)
                    ElseIf ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim = StringTable.Text(2311252) Then
                        lc_fulltable_wherecondition = lc_fulltable_wherecondition & StringTable.Text(5879808)
                    End If

                    ' Per-table WHERE fragments are added once per table name, again by substring
                    ' search in the text built so far, and the table matching 4897802 is skipped.
                    If UCase(lc_querystring).IndexOf(UCase(ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim)) < 0 Then
                        If UCase(ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim) <> StringTable.Text(4897802) Then
                            ' The first Case lists 16 table names, the second lists 3 and the
                            ' third lists 1, each adding a second fragment after the common one.
                            ' Option Compare Text makes these matches case-insensitive, and Case
                            ' Else adds the common fragment only.
                            Select Case ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim
                                Case StringTable.Text(5877712), StringTable.Text(5879952), StringTable.Text(5879991), StringTable.Text(5880022), StringTable.Text(5880059), StringTable.Text(5880104), StringTable.Text(5880137), StringTable.Text(5880176), StringTable.Text(5880221), StringTable.Text(5880262), StringTable.Text(5880305), StringTable.Text(5880352), StringTable.Text(5880387), StringTable.Text(5877933), StringTable.Text(5880426), StringTable.Text(5880463)
                                    lc_querystring = lc_querystring & StringTable.Text(5880498) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(4798662)
                                    lc_querystring = lc_querystring & StringTable.Text(5880587) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(5880660)
                                Case StringTable.Text(5880691), StringTable.Text(5880728), StringTable.Text(5880765)
                                    lc_querystring = lc_querystring & StringTable.Text(5880804) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(4798662)
                                    lc_querystring = lc_querystring & StringTable.Text(764818) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(5880883)
                                Case StringTable.Text(5880910)
                                    lc_querystring = lc_querystring & StringTable.Text(5880804) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(4798662)
                                    lc_querystring = lc_querystring & StringTable.Text(764818) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(5880939)
                                Case Else
                                    lc_querystring = lc_querystring & StringTable.Text(5880804) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(4798662)
                            End Select
                        End If
                    End If

                    ' These conditions depend on the second field and sit outside the
                    ' once-per-table guard, so each row carrying one of these values adds them
                    ' again.
                    If ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim = StringTable.Text(2311252) Then
                        lc_querystring = lc_querystring & StringTable.Text(764818) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(70626) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5880972)
                    ElseIf ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim = StringTable.Text(2311322) Then
                        lc_querystring = lc_querystring & StringTable.Text(764818) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(70626) & ldt.Rows(i)(StringTable.Text(4714475)).ToString.Trim & StringTable.Text(5881089)
                        lc_querystring = lc_querystring & StringTable.Text(764818) & ldt.Rows(i)(StringTable.Text(4714498)).ToString.Trim & StringTable.Text(5881200)
                    End If

                Next

            End If

            If lc_whereamount <> "" Then
                ' The amount and checkbox strings drop only their final character before being
                ' added to the group clause.
                lc_whereamount = lc_whereamount.ToString.Substring(0, lc_whereamount.Length - 1)
                lc_groupquery = lc_groupquery & lc_whereamount
            End If
            If lc_wherecheckbox <> "" Then
                lc_wherecheckbox = lc_wherecheckbox.ToString.Substring(0, lc_wherecheckbox.Length - 1)
                lc_groupquery = lc_groupquery & lc_wherecheckbox
            End If
            If lc_whereinteger <> "" Then
                ' The other eight category strings drop their last 17 characters, cutting the tail
                ' added after the final fragment. A string shorter than 17 characters would make
                ' Substring throw into the Catch.
                lc_whereinteger = lc_whereinteger.ToString.Substring(0, lc_whereinteger.Length - 17)
                lc_groupquery = lc_groupquery & lc_whereinteger
            End If
            If lc_wheredate <> "" Then
                lc_wheredate = lc_wheredate.ToString.Substring(0, lc_wheredate.Length - 17)
                lc_groupquery = lc_groupquery & lc_wheredate
            End If
            If lc_wheredatetime <> "" Then
                lc_wheredatetime = lc_wheredatetime.ToString.Substring(0, lc_wheredatetime.Length - 17)
                lc_groupquery = lc_groupquery & lc_wheredatetime
            End If
            If lc_wherestring <> "" Then
                lc_wherestring = lc_wherestring.ToString.Substring(0, lc_wherestring.Length - 17)
                lc_groupquery = lc_groupquery & lc_wherestring
            End If
            If lc_wheredopdowncheck <> "" Then
                lc_wheredopdowncheck = lc_wheredopdowncheck.ToString.Substring(0, lc_wheredopdowncheck.Length - 17)
                lc_groupquery = lc_groupquery & lc_wheredopdowncheck
            End If
            If lc_wheredoubledropdown <> "" Then
                lc_wheredoubledropdown = lc_wheredoubledropdown.ToString.Substring(0, lc_wheredoubledropdown.Length - 17)
                lc_groupquery = lc_groupquery & lc_wheredoubledropdown
            End If
            If lc_whereradiobutton <> "" Then
                lc_whereradiobutton = lc_whereradiobutton.ToString.Substring(0, lc_whereradiobutton.Length - 17)
                lc_groupquery = lc_groupquery & lc_whereradiobutton
            End If
            If lc_whereother <> "" Then
                lc_whereother = lc_whereother.ToString.Substring(0, lc_whereother.Length - 17)
                lc_groupquery = lc_groupquery & lc_whereother
            End If

            ' The group clause is added only when at least one category collected a fragment,
            ' using the accumulated list minus its final character. With no categories,
            ' lc_groupquery's header alone is never emitted.
            If lc_whereamount <> "" Or lc_wherecheckbox <> "" Or lc_whereinteger <> "" Or lc_wheredate <> "" Or lc_wheredatetime <> "" Or lc_wherestring <> "" Or lc_wheredopdowncheck <> "" Or lc_wheredoubledropdown <> "" Or lc_whereradiobutton <> "" Or lc_whereother <> "" Then
                lc_fulltable_wherecondition = lc_fulltable_wherecondition & StringTable.Text(5881346) & lc_groupquery & StringTable.Text(5881351) & lc_accumulatedquery.Substring(0, lc_accumulatedquery.Length - 1) & StringTable.Text(5881579)
            End If

            If lc_exceptionquerylist <> "" Then
                ' The exception clause combines the header, the entry list and the exception
                ' accumulator minus its final character; two more fixed WHERE fragments are added
                ' only in this case.
                lc_fulltable_wherecondition = lc_fulltable_wherecondition & StringTable.Text(5881346) & lc_exceptionquery & lc_exceptionquerylist & StringTable.Text(5881620) & lc_exceptionaccumulatedquery.Substring(0, lc_exceptionaccumulatedquery.Length - 1) & StringTable.Text(5881834)
                lc_querystring = lc_querystring & StringTable.Text(5881863)
                lc_querystring = lc_querystring & StringTable.Text(5882011)
            End If

            ' Only here do the local results reach the class fields, so an exception anywhere
            ' above leaves the select and from fields at their headers and mc_wherequery with only
            ' its newly appended header.
            mc_selectquery = mc_selectquery & lc_selectcell
            mc_fromquery = mc_fromquery & lc_fulltable_wherecondition
            mc_wherequery = mc_wherequery & lc_querystring


        Catch ex As Exception 'MARK FOR TRACING ERROR
            ' The exception is passed to ErrorHandler and then rethrown, so the caller knows
            ' that the fragments are incomplete.
            Call modGlobal.ErrorHandler(ex, Me)
            ' Throw with no argument rethrows the same exception with its original stack trace
            ' once ErrorHandler has seen it.
            Throw

        End Try


    End Sub

End Class
