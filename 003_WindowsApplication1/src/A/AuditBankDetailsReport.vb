' Builds a query text for the audit bank details grid from numbered fragments returned by
' LanguageTb.vbLanguageText, runs it through CCMADO.PopulateDataSet, and shows the rows in
' grAuditBankDetails. The fragments are chosen from frmReport's controls: the report-on-all check
' box, the report-type combo, the two date pickers and the optional operator name. DisplayData
' follows one fixed order: clear the grid and the form's table field, assemble the text, encrypt
' it when modGlobal.gSqlEncryptMode matches the configured key, fetch, bind, configure the
' columns, then clear the field again. Shared state is the form's controls, the form field
' dtgAuditBankDetails and the modGlobal connection and crypto settings, including gSqlNonce, which
' this code writes. Option Compare Text makes every string = in this code compare
' case-insensitively, including the encrypt-mode and app-rights checks.
Option Compare Text

Imports WindowsApplication1
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraVerticalGrid
Imports Oracle.ManagedDataAccess.Client

Namespace Global.A
    Partial Friend Class AuditBankDetailsReport
        Implements IDisposable

#Region "Function"

        ''' <summary>
        ''' Returns True only when the query yields at least one row and the grid has been bound and
        ''' configured. It returns False when the result is empty, after showing a message, or when
        ''' any step throws. If PopulateDataSet returns Nothing, no Return statement runs and
        ''' execution reaches End Function, which in VB yields the Boolean default False.
        ''' </summary>
        Public Function DisplayData() As Boolean
            ' Every step runs inside this Try, including control reads, query assembly, the fetch
            ' and grid column indexing. Any exception therefore ends in the Catch below, which
            ' reports it and returns False.
            Try
                ' collectText accumulates the whole query text, and every branch below appends to
                ' it.
                Dim collectText As String = ""
                ' strErrorMsg is handed to PopulateDataSet as its error-message argument.
                Dim strErrorMsg As String = ""
                ' strOperator is refilled from ctxtOperatorname in each filter block rather than
                ' read once for the whole method.
                Dim strOperator As String = ""
                Dim strCollector As String = ""
                Dim RemoveColumn As Boolean = False

                ' The grid is unbound before anything else, so a failed or empty run leaves no
                ' rows from an earlier call on screen.
                frmReport.grAuditBankDetails.DataSource = ""
                ' Dropping the form's reference to the previous table means that, if query
                ' assembly throws, the field does not still hold an earlier result.
                frmReport.dtgAuditBankDetails = Nothing

                ' When the box is Unchecked, one report type is picked by ccboReportType. Checked
                ' and Indeterminate both go to the Else branch, which builds ten segments covering
                ' all five types, each with its own date and operator conditions.
                If frmReport.nchkReportonAll.CheckState = CheckState.Unchecked Then

                    ' Cases 0 to 4 each rebuild the text from one shared fragment sequence with a
                    ' few keys swapped. Any other index, such as -1 when nothing is selected,
                    ' matches no case and leaves collectText empty, so the text would begin with
                    ' the date fragment alone.
                    Select Case frmReport.ccboReportType.SelectedIndex
                        Case 0
                            collectText = ""
                            ' Fragments are joined with no separator added here, so any spacing or
                            ' punctuation between them must come from the fragment texts
                            ' themselves.
                            collectText = collectText & LanguageTb.vbLanguageText(186755)
                            collectText = collectText & LanguageTb.vbLanguageText(186905)
                            collectText = collectText & LanguageTb.vbLanguageText(187030)
                            collectText = collectText & LanguageTb.vbLanguageText(187192)
                            collectText = collectText & LanguageTb.vbLanguageText(187432)
                            collectText = collectText & LanguageTb.vbLanguageText(187656)
                            collectText = collectText & LanguageTb.vbLanguageText(187779)
                            collectText = collectText & LanguageTb.vbLanguageText(188047)
                            collectText = collectText & LanguageTb.vbLanguageText(188183)
                            collectText = collectText & LanguageTb.vbLanguageText(188351)
                            collectText = collectText & LanguageTb.vbLanguageText(188436)
                            collectText = collectText & LanguageTb.vbLanguageText(188553)
                            collectText = collectText & LanguageTb.vbLanguageText(188717)
                            collectText = collectText & LanguageTb.vbLanguageText(188881)
                            collectText = collectText & LanguageTb.vbLanguageText(189073)
                            collectText = collectText & LanguageTb.vbLanguageText(189148)
                            collectText = collectText & LanguageTb.vbLanguageText(189314)
                            ' Key 189486 sits mid-sequence here and also joins the segments of the
                            ' Else branch. In this single-type path, however, the date and
                            ' operator conditions are appended only once, after the full sequence.
                            collectText = collectText & LanguageTb.vbLanguageText(189486)
                            collectText = collectText & LanguageTb.vbLanguageText(189499)
                            collectText = collectText & LanguageTb.vbLanguageText(189647)
                            collectText = collectText & LanguageTb.vbLanguageText(189865)
                            collectText = collectText & LanguageTb.vbLanguageText(190089)
                            collectText = collectText & LanguageTb.vbLanguageText(190325)
                            collectText = collectText & LanguageTb.vbLanguageText(190457)
                            collectText = collectText & LanguageTb.vbLanguageText(190673)
                            collectText = collectText & LanguageTb.vbLanguageText(190811)
                            collectText = collectText & LanguageTb.vbLanguageText(191009)
                            collectText = collectText & LanguageTb.vbLanguageText(191141)
                            collectText = collectText & LanguageTb.vbLanguageText(191224)
                            collectText = collectText & LanguageTb.vbLanguageText(191287)
                            collectText = collectText & LanguageTb.vbLanguageText(191374)

                        ' Case 1 differs from case 0 at five positions: 191459 replaces 187192,
                        ' 191705 replaces 188183, 191877 replaces 188553, 192047 replaces 189865,
                        ' and 192283 replaces 190811. Every other key and its order match case 0.
                        Case 1
                            collectText = ""
                            collectText = collectText & LanguageTb.vbLanguageText(186755)
                            collectText = collectText & LanguageTb.vbLanguageText(186905)
                            collectText = collectText & LanguageTb.vbLanguageText(187030)
                            collectText = collectText & LanguageTb.vbLanguageText(191459)
                            collectText = collectText & LanguageTb.vbLanguageText(187432)
                            collectText = collectText & LanguageTb.vbLanguageText(187656)
                            collectText = collectText & LanguageTb.vbLanguageText(187779)
                            collectText = collectText & LanguageTb.vbLanguageText(188047)
                            collectText = collectText & LanguageTb.vbLanguageText(191705)
                            collectText = collectText & LanguageTb.vbLanguageText(188351)
                            collectText = collectText & LanguageTb.vbLanguageText(188436)
                            collectText = collectText & LanguageTb.vbLanguageText(191877)
                            collectText = collectText & LanguageTb.vbLanguageText(188717)
                            collectText = collectText & LanguageTb.vbLanguageText(188881)
                            collectText = collectText & LanguageTb.vbLanguageText(189073)
                            collectText = collectText & LanguageTb.vbLanguageText(189148)
                            collectText = collectText & LanguageTb.vbLanguageText(189314)
                            collectText = collectText & LanguageTb.vbLanguageText(189486)
                            collectText = collectText & LanguageTb.vbLanguageText(189499)
                            collectText = collectText & LanguageTb.vbLanguageText(189647)
                            collectText = collectText & LanguageTb.vbLanguageText(192047)
                            collectText = collectText & LanguageTb.vbLanguageText(190089)
                            collectText = collectText & LanguageTb.vbLanguageText(190325)
                            collectText = collectText & LanguageTb.vbLanguageText(190457)
                            collectText = collectText & LanguageTb.vbLanguageText(190673)
                            collectText = collectText & LanguageTb.vbLanguageText(192283)
                            collectText = collectText & LanguageTb.vbLanguageText(191009)
                            collectText = collectText & LanguageTb.vbLanguageText(191141)
                            collectText = collectText & LanguageTb.vbLanguageText(191224)
                            collectText = collectText & LanguageTb.vbLanguageText(191287)
                            collectText = collectText & LanguageTb.vbLanguageText(191374)

                        ' Case 2 differs from case 0 at six positions: 192487 replaces 187192,
                        ' 192733 replaces 187656, 192858 replaces 188183, 193052 replaces 188553,
                        ' 193222 replaces 189865, and 193458 replaces 190811.
                        Case 2
                            collectText = ""
                            collectText = collectText & LanguageTb.vbLanguageText(186755)
                            collectText = collectText & LanguageTb.vbLanguageText(186905)
                            collectText = collectText & LanguageTb.vbLanguageText(187030)
                            collectText = collectText & LanguageTb.vbLanguageText(192487)
                            collectText = collectText & LanguageTb.vbLanguageText(187432)
                            collectText = collectText & LanguageTb.vbLanguageText(192733)
                            collectText = collectText & LanguageTb.vbLanguageText(187779)
                            collectText = collectText & LanguageTb.vbLanguageText(188047)
                            collectText = collectText & LanguageTb.vbLanguageText(192858)
                            collectText = collectText & LanguageTb.vbLanguageText(188351)
                            collectText = collectText & LanguageTb.vbLanguageText(188436)
                            collectText = collectText & LanguageTb.vbLanguageText(193052)
                            collectText = collectText & LanguageTb.vbLanguageText(188717)
                            collectText = collectText & LanguageTb.vbLanguageText(188881)
                            collectText = collectText & LanguageTb.vbLanguageText(189073)
                            collectText = collectText & LanguageTb.vbLanguageText(189148)
                            collectText = collectText & LanguageTb.vbLanguageText(189314)
                            collectText = collectText & LanguageTb.vbLanguageText(189486)
                            collectText = collectText & LanguageTb.vbLanguageText(189499)
                            collectText = collectText & LanguageTb.vbLanguageText(189647)
                            collectText = collectText & LanguageTb.vbLanguageText(193222)
                            collectText = collectText & LanguageTb.vbLanguageText(190089)
                            collectText = collectText & LanguageTb.vbLanguageText(190325)
                            collectText = collectText & LanguageTb.vbLanguageText(190457)
                            collectText = collectText & LanguageTb.vbLanguageText(190673)
                            collectText = collectText & LanguageTb.vbLanguageText(193458)
                            collectText = collectText & LanguageTb.vbLanguageText(191009)
                            collectText = collectText & LanguageTb.vbLanguageText(191141)
                            collectText = collectText & LanguageTb.vbLanguageText(191224)
                            collectText = collectText & LanguageTb.vbLanguageText(191287)
                            collectText = collectText & LanguageTb.vbLanguageText(191374)

                        ' Case 3 uses 193662, 193906 and 194176 in place of 187192, 187779 and
                        ' 188183, and has nothing at case 0's 188553 position. It inserts 194344
                        ' before 189486 and uses 194512 and 194744 in place of 189865 and 190811,
                        ' so it still totals 31 fragments.
                        Case 3
                            collectText = ""
                            collectText = collectText & LanguageTb.vbLanguageText(186755)
                            collectText = collectText & LanguageTb.vbLanguageText(186905)
                            collectText = collectText & LanguageTb.vbLanguageText(187030)
                            collectText = collectText & LanguageTb.vbLanguageText(193662)
                            collectText = collectText & LanguageTb.vbLanguageText(187432)
                            collectText = collectText & LanguageTb.vbLanguageText(187656)
                            collectText = collectText & LanguageTb.vbLanguageText(193906)
                            collectText = collectText & LanguageTb.vbLanguageText(188047)
                            collectText = collectText & LanguageTb.vbLanguageText(194176)
                            collectText = collectText & LanguageTb.vbLanguageText(188351)
                            collectText = collectText & LanguageTb.vbLanguageText(188436)
                            collectText = collectText & LanguageTb.vbLanguageText(188717)
                            collectText = collectText & LanguageTb.vbLanguageText(188881)
                            collectText = collectText & LanguageTb.vbLanguageText(189073)
                            collectText = collectText & LanguageTb.vbLanguageText(189148)
                            collectText = collectText & LanguageTb.vbLanguageText(189314)
                            collectText = collectText & LanguageTb.vbLanguageText(194344)
                            collectText = collectText & LanguageTb.vbLanguageText(189486)
                            collectText = collectText & LanguageTb.vbLanguageText(189499)
                            collectText = collectText & LanguageTb.vbLanguageText(189647)
                            collectText = collectText & LanguageTb.vbLanguageText(194512)
                            collectText = collectText & LanguageTb.vbLanguageText(190089)
                            collectText = collectText & LanguageTb.vbLanguageText(190325)
                            collectText = collectText & LanguageTb.vbLanguageText(190457)
                            collectText = collectText & LanguageTb.vbLanguageText(190673)
                            collectText = collectText & LanguageTb.vbLanguageText(194744)
                            collectText = collectText & LanguageTb.vbLanguageText(191009)
                            collectText = collectText & LanguageTb.vbLanguageText(191141)
                            collectText = collectText & LanguageTb.vbLanguageText(191224)
                            collectText = collectText & LanguageTb.vbLanguageText(191287)
                            collectText = collectText & LanguageTb.vbLanguageText(191374)

                        ' Case 4 swaps the same five positions as case 1, using 194946, 195192,
                        ' 195352, 195522 and 195758. It is the only case whose closing keys also
                        ' differ: 195954, 196081, 196160 and 196243 replace 191009, 191141, 191287
                        ' and 191374.
                        Case 4
                            collectText = ""
                            collectText = collectText & LanguageTb.vbLanguageText(186755)
                            collectText = collectText & LanguageTb.vbLanguageText(186905)
                            collectText = collectText & LanguageTb.vbLanguageText(187030)
                            collectText = collectText & LanguageTb.vbLanguageText(194946)
                            collectText = collectText & LanguageTb.vbLanguageText(187432)
                            collectText = collectText & LanguageTb.vbLanguageText(187656)
                            collectText = collectText & LanguageTb.vbLanguageText(187779)
                            collectText = collectText & LanguageTb.vbLanguageText(188047)
                            collectText = collectText & LanguageTb.vbLanguageText(195192)
                            collectText = collectText & LanguageTb.vbLanguageText(188351)
                            collectText = collectText & LanguageTb.vbLanguageText(188436)
                            collectText = collectText & LanguageTb.vbLanguageText(195352)
                            collectText = collectText & LanguageTb.vbLanguageText(188717)
                            collectText = collectText & LanguageTb.vbLanguageText(188881)
                            collectText = collectText & LanguageTb.vbLanguageText(189073)
                            collectText = collectText & LanguageTb.vbLanguageText(189148)
                            collectText = collectText & LanguageTb.vbLanguageText(189314)
                            collectText = collectText & LanguageTb.vbLanguageText(189486)
                            collectText = collectText & LanguageTb.vbLanguageText(189499)
                            collectText = collectText & LanguageTb.vbLanguageText(189647)
                            collectText = collectText & LanguageTb.vbLanguageText(195522)
                            collectText = collectText & LanguageTb.vbLanguageText(190089)
                            collectText = collectText & LanguageTb.vbLanguageText(190325)
                            collectText = collectText & LanguageTb.vbLanguageText(190457)
                            collectText = collectText & LanguageTb.vbLanguageText(190673)
                            collectText = collectText & LanguageTb.vbLanguageText(195758)
                            collectText = collectText & LanguageTb.vbLanguageText(195954)
                            collectText = collectText & LanguageTb.vbLanguageText(196081)
                            collectText = collectText & LanguageTb.vbLanguageText(191224)
                            collectText = collectText & LanguageTb.vbLanguageText(196160)
                            collectText = collectText & LanguageTb.vbLanguageText(196243)

                    End Select

                    ' Both pickers are compared by calendar date only, so the time of day never
                    ' matters. With both on the same day the text gets one condition (196324, the
                    ' date, 196482); with different days it gets a from part (196515 … 196482) and
                    ' a to part (196675 … 196482). The pickers' order is not checked here, so a
                    ' from date later than the to date is written into the text as given.
                    If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                        collectText = collectText & LanguageTb.vbLanguageText(196324)
                        ' Appending a Date with & converts it the way CStr does: it uses the
                        ' current culture's date format and omits the time for a midnight value.
                        ' The resulting text therefore depends on the machine's regional settings.
                        collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                        collectText = collectText & LanguageTb.vbLanguageText(196482)
                    Else
                        collectText = collectText & LanguageTb.vbLanguageText(196515)
                        collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                        collectText = collectText & LanguageTb.vbLanguageText(196482)
                        collectText = collectText & LanguageTb.vbLanguageText(196675)
                        collectText = collectText & frmReport.dteDateTo.DateTime.Date
                        collectText = collectText & LanguageTb.vbLanguageText(196482)
                    End If
                    ' Only a Checked operator box adds the operator condition; Unchecked or
                    ' Indeterminate leaves it out. When checked, the name is appended even if the
                    ' text box is empty, which puts key 196835 directly before key 14452.
                    If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                        strOperator = frmReport.ctxtOperatorname.Text()
                        collectText = collectText & LanguageTb.vbLanguageText(196835)
                        ' Trim removes surrounding spaces, and each single quote is doubled, the
                        ' usual escape for a quote inside an SQL string literal. For example, an
                        ' input of " ab'c " becomes ab''c before key 14452 is appended.
                        collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                    End If


                Else

                ' The report-on-all text is ten segments, two per report type in the order 0 to 4.
                ' This first segment opens with key 196888 where single-type case 0 opens with
                ' 186755, then matches case 0 from 186905 through 189314 before its filters.
                collectText = ""
                collectText = collectText & LanguageTb.vbLanguageText(196888)
                collectText = collectText & LanguageTb.vbLanguageText(186905)
                collectText = collectText & LanguageTb.vbLanguageText(187030)
                collectText = collectText & LanguageTb.vbLanguageText(187192)
                collectText = collectText & LanguageTb.vbLanguageText(187432)
                collectText = collectText & LanguageTb.vbLanguageText(187656)
                collectText = collectText & LanguageTb.vbLanguageText(187779)
                collectText = collectText & LanguageTb.vbLanguageText(188047)
                collectText = collectText & LanguageTb.vbLanguageText(188183)
                collectText = collectText & LanguageTb.vbLanguageText(188351)
                collectText = collectText & LanguageTb.vbLanguageText(188436)
                collectText = collectText & LanguageTb.vbLanguageText(188553)
                collectText = collectText & LanguageTb.vbLanguageText(188717)
                collectText = collectText & LanguageTb.vbLanguageText(188881)
                collectText = collectText & LanguageTb.vbLanguageText(189073)
                collectText = collectText & LanguageTb.vbLanguageText(189148)
                collectText = collectText & LanguageTb.vbLanguageText(189314)
                ' Each of the ten segments carries its own copy of the date and operator
                ' conditions. A change to either condition therefore has to be repeated in all ten
                ' blocks here and once in the single-type path above.
                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(196324)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(196515)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(196675)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                End If
                ' Key 189486 followed by an opening key starts every later segment; the opening
                ' keys are 197100, 197444, 197646, 197846, 198058, 198268, 198583, 198911 and
                ' 199599. This second type 0 segment then continues like case 0 from 189647, but
                ' with 197310 in place of 191009.
                collectText = collectText & LanguageTb.vbLanguageText(189486)
                collectText = collectText & LanguageTb.vbLanguageText(197100)
                collectText = collectText & LanguageTb.vbLanguageText(189647)
                collectText = collectText & LanguageTb.vbLanguageText(189865)
                collectText = collectText & LanguageTb.vbLanguageText(190089)
                collectText = collectText & LanguageTb.vbLanguageText(190325)
                collectText = collectText & LanguageTb.vbLanguageText(190457)
                collectText = collectText & LanguageTb.vbLanguageText(190673)
                collectText = collectText & LanguageTb.vbLanguageText(190811)
                collectText = collectText & LanguageTb.vbLanguageText(197310)
                collectText = collectText & LanguageTb.vbLanguageText(191141)
                collectText = collectText & LanguageTb.vbLanguageText(191224)
                collectText = collectText & LanguageTb.vbLanguageText(191287)
                collectText = collectText & LanguageTb.vbLanguageText(191374)
                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(196324)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(196515)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(196675)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                End If

                ' The third segment is type 1's first half, opened by 197444 and then matching
                ' case 1's keys from 186905 through 189314.
                collectText = collectText & LanguageTb.vbLanguageText(189486)
                collectText = collectText & LanguageTb.vbLanguageText(197444)
                collectText = collectText & LanguageTb.vbLanguageText(186905)
                collectText = collectText & LanguageTb.vbLanguageText(187030)
                collectText = collectText & LanguageTb.vbLanguageText(191459)
                collectText = collectText & LanguageTb.vbLanguageText(187432)
                collectText = collectText & LanguageTb.vbLanguageText(187656)
                collectText = collectText & LanguageTb.vbLanguageText(187779)
                collectText = collectText & LanguageTb.vbLanguageText(188047)
                collectText = collectText & LanguageTb.vbLanguageText(191705)
                collectText = collectText & LanguageTb.vbLanguageText(188351)
                collectText = collectText & LanguageTb.vbLanguageText(188436)
                collectText = collectText & LanguageTb.vbLanguageText(191877)
                collectText = collectText & LanguageTb.vbLanguageText(188717)
                collectText = collectText & LanguageTb.vbLanguageText(188881)
                collectText = collectText & LanguageTb.vbLanguageText(189073)
                collectText = collectText & LanguageTb.vbLanguageText(189148)
                collectText = collectText & LanguageTb.vbLanguageText(189314)
                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(196324)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(196515)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(196675)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                End If
                ' The fourth segment is type 1's second half, opened by 197646 and then matching
                ' case 1's keys from 189647 through 191374.
                collectText = collectText & LanguageTb.vbLanguageText(189486)
                collectText = collectText & LanguageTb.vbLanguageText(197646)
                collectText = collectText & LanguageTb.vbLanguageText(189647)
                collectText = collectText & LanguageTb.vbLanguageText(192047)
                collectText = collectText & LanguageTb.vbLanguageText(190089)
                collectText = collectText & LanguageTb.vbLanguageText(190325)
                collectText = collectText & LanguageTb.vbLanguageText(190457)
                collectText = collectText & LanguageTb.vbLanguageText(190673)
                collectText = collectText & LanguageTb.vbLanguageText(192283)
                collectText = collectText & LanguageTb.vbLanguageText(191009)
                collectText = collectText & LanguageTb.vbLanguageText(191141)
                collectText = collectText & LanguageTb.vbLanguageText(191224)
                collectText = collectText & LanguageTb.vbLanguageText(191287)
                collectText = collectText & LanguageTb.vbLanguageText(191374)
                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(196324)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(196515)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(196675)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                End If
                ' The fifth segment is type 2's first half, opened by 197846. Unlike case 2, it
                ' keeps 187656 rather than 192733 at the sixth position.
                collectText = collectText & LanguageTb.vbLanguageText(189486)
                collectText = collectText & LanguageTb.vbLanguageText(197846)
                collectText = collectText & LanguageTb.vbLanguageText(186905)
                collectText = collectText & LanguageTb.vbLanguageText(187030)
                collectText = collectText & LanguageTb.vbLanguageText(192487)
                collectText = collectText & LanguageTb.vbLanguageText(187432)
                collectText = collectText & LanguageTb.vbLanguageText(187656)
                collectText = collectText & LanguageTb.vbLanguageText(187779)
                collectText = collectText & LanguageTb.vbLanguageText(188047)
                collectText = collectText & LanguageTb.vbLanguageText(192858)
                collectText = collectText & LanguageTb.vbLanguageText(188351)
                collectText = collectText & LanguageTb.vbLanguageText(188436)
                collectText = collectText & LanguageTb.vbLanguageText(193052)
                collectText = collectText & LanguageTb.vbLanguageText(188717)
                collectText = collectText & LanguageTb.vbLanguageText(188881)
                collectText = collectText & LanguageTb.vbLanguageText(189073)
                collectText = collectText & LanguageTb.vbLanguageText(189148)
                collectText = collectText & LanguageTb.vbLanguageText(189314)
                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(196324)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(196515)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(196675)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                End If
                ' The sixth segment is type 2's second half, opened by 198058, with the same keys
                ' as case 2 from 189647 onward.
                collectText = collectText & LanguageTb.vbLanguageText(189486)
                collectText = collectText & LanguageTb.vbLanguageText(198058)
                collectText = collectText & LanguageTb.vbLanguageText(189647)
                collectText = collectText & LanguageTb.vbLanguageText(193222)
                collectText = collectText & LanguageTb.vbLanguageText(190089)
                collectText = collectText & LanguageTb.vbLanguageText(190325)
                collectText = collectText & LanguageTb.vbLanguageText(190457)
                collectText = collectText & LanguageTb.vbLanguageText(190673)
                collectText = collectText & LanguageTb.vbLanguageText(193458)
                collectText = collectText & LanguageTb.vbLanguageText(191009)
                collectText = collectText & LanguageTb.vbLanguageText(191141)
                collectText = collectText & LanguageTb.vbLanguageText(191224)
                collectText = collectText & LanguageTb.vbLanguageText(191287)
                collectText = collectText & LanguageTb.vbLanguageText(191374)
                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(196324)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(196515)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(196675)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                End If
                ' The seventh segment is type 3's first half, opened by 198268. Compared with case
                ' 3 it uses 187779 instead of 193906 and 198468 instead of 188436, and it still
                ' ends with 194344 before the filters.
                collectText = collectText & LanguageTb.vbLanguageText(189486)
                collectText = collectText & LanguageTb.vbLanguageText(198268)
                collectText = collectText & LanguageTb.vbLanguageText(186905)
                collectText = collectText & LanguageTb.vbLanguageText(187030)
                collectText = collectText & LanguageTb.vbLanguageText(193662)
                collectText = collectText & LanguageTb.vbLanguageText(187432)
                collectText = collectText & LanguageTb.vbLanguageText(187656)
                collectText = collectText & LanguageTb.vbLanguageText(187779)
                collectText = collectText & LanguageTb.vbLanguageText(188047)
                collectText = collectText & LanguageTb.vbLanguageText(194176)
                collectText = collectText & LanguageTb.vbLanguageText(188351)
                collectText = collectText & LanguageTb.vbLanguageText(198468)
                collectText = collectText & LanguageTb.vbLanguageText(188717)
                collectText = collectText & LanguageTb.vbLanguageText(188881)
                collectText = collectText & LanguageTb.vbLanguageText(189073)
                collectText = collectText & LanguageTb.vbLanguageText(189148)
                collectText = collectText & LanguageTb.vbLanguageText(189314)
                collectText = collectText & LanguageTb.vbLanguageText(194344)
                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(196324)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(196515)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(196675)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)
                End If

                ' The eighth segment is type 3's second half, opened by 198583. It matches case
                ' 3's tail except that 198781 stands in place of 191009.
                collectText = collectText & LanguageTb.vbLanguageText(189486)
                collectText = collectText & LanguageTb.vbLanguageText(198583)
                collectText = collectText & LanguageTb.vbLanguageText(189647)
                collectText = collectText & LanguageTb.vbLanguageText(194512)
                collectText = collectText & LanguageTb.vbLanguageText(190089)
                collectText = collectText & LanguageTb.vbLanguageText(190325)
                collectText = collectText & LanguageTb.vbLanguageText(190457)
                collectText = collectText & LanguageTb.vbLanguageText(190673)
                collectText = collectText & LanguageTb.vbLanguageText(194744)
                collectText = collectText & LanguageTb.vbLanguageText(198781)
                collectText = collectText & LanguageTb.vbLanguageText(191141)
                collectText = collectText & LanguageTb.vbLanguageText(191224)
                collectText = collectText & LanguageTb.vbLanguageText(191287)
                collectText = collectText & LanguageTb.vbLanguageText(191374)
                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(196324)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(196515)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(196675)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                End If

                ' The ninth segment is type 4's first half, opened by 198911. It has 198468 after
                ' 188351, where case 4 has 188436.
                collectText = collectText & LanguageTb.vbLanguageText(189486)
                collectText = collectText & LanguageTb.vbLanguageText(198911)
                collectText = collectText & LanguageTb.vbLanguageText(186905)
                collectText = collectText & LanguageTb.vbLanguageText(187030)
                collectText = collectText & LanguageTb.vbLanguageText(194946)
                collectText = collectText & LanguageTb.vbLanguageText(187432)
                collectText = collectText & LanguageTb.vbLanguageText(187656)
                collectText = collectText & LanguageTb.vbLanguageText(187779)
                collectText = collectText & LanguageTb.vbLanguageText(188047)
                collectText = collectText & LanguageTb.vbLanguageText(195192)
                collectText = collectText & LanguageTb.vbLanguageText(188351)
                collectText = collectText & LanguageTb.vbLanguageText(198468)
                collectText = collectText & LanguageTb.vbLanguageText(195352)
                collectText = collectText & LanguageTb.vbLanguageText(188717)
                collectText = collectText & LanguageTb.vbLanguageText(188881)
                collectText = collectText & LanguageTb.vbLanguageText(189073)
                collectText = collectText & LanguageTb.vbLanguageText(189148)
                collectText = collectText & LanguageTb.vbLanguageText(189314)
                ' Both type 4 segments build their date conditions from keys 199115, 199275 and
                ' 199437 instead of 196324, 196515 and 196675. The closing key 196482 and the
                ' same-day test are unchanged.
                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(199115)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(199275)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(199437)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                End If
                ' The last segment is type 4's second half, opened by 199599. It follows case 4's
                ' tail except that 199801 stands in place of 195954.
                collectText = collectText & LanguageTb.vbLanguageText(189486)
                collectText = collectText & LanguageTb.vbLanguageText(199599)
                collectText = collectText & LanguageTb.vbLanguageText(189647)
                collectText = collectText & LanguageTb.vbLanguageText(195522)
                collectText = collectText & LanguageTb.vbLanguageText(190089)
                collectText = collectText & LanguageTb.vbLanguageText(190325)
                collectText = collectText & LanguageTb.vbLanguageText(190457)
                collectText = collectText & LanguageTb.vbLanguageText(190673)
                collectText = collectText & LanguageTb.vbLanguageText(195758)
                collectText = collectText & LanguageTb.vbLanguageText(199801)
                collectText = collectText & LanguageTb.vbLanguageText(196081)
                collectText = collectText & LanguageTb.vbLanguageText(191224)
                collectText = collectText & LanguageTb.vbLanguageText(196160)
                collectText = collectText & LanguageTb.vbLanguageText(196243)

                If frmReport.dteDateFrom.DateTime.Date = frmReport.dteDateTo.DateTime.Date Then
                    collectText = collectText & LanguageTb.vbLanguageText(199115)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                Else
                    collectText = collectText & LanguageTb.vbLanguageText(199275)
                    collectText = collectText & frmReport.dteDateFrom.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                    collectText = collectText & LanguageTb.vbLanguageText(199437)
                    collectText = collectText & frmReport.dteDateTo.DateTime.Date
                    collectText = collectText & LanguageTb.vbLanguageText(196482)
                End If
                If (frmReport.nchkOperator.CheckState = CheckState.Checked) Then
                    strOperator = frmReport.ctxtOperatorname.Text()
                    collectText = collectText & LanguageTb.vbLanguageText(196835)
                    collectText = collectText & strOperator.Trim.Replace("'", "''") & LanguageTb.vbLanguageText(14452)

                End If
                End If

                ' Encryption applies only when the global mode equals the text at key 38015,
                ' compared case-insensitively under Option Compare Text. Otherwise the plain text
                ' goes straight to PopulateDataSet, which still receives the same mode value.
                If modGlobal.gSqlEncryptMode = LanguageTb.vbLanguageText(38015) Then
                    ' Rnd returns a Single in the range [0, 1), so the nonce is its string form,
                    ' for example 0.7055475. It is kept in modGlobal.gSqlNonce as well as appended
                    ' to the text, so it stays available globally after this call.
                    modGlobal.gSqlNonce = CStr(Rnd())
                    ' The nonce goes after key 38018 and before encryption. As long as Rnd returns
                    ' a new value, repeated runs with identical settings produce different plain
                    ' and encrypted text.
                    collectText = collectText & LanguageTb.vbLanguageText(38018) & modGlobal.gSqlNonce
                    ' The complete plain text, nonce included, is logged under the debugger
                    ' category before encryption, and the encrypted result is logged after it.
                    Logger.WriteLog(LogCategory.debugger, LanguageTb.vbLanguageText(38023) & collectText)
                    ' EncryptSql receives the assembled text and the value at key 38056, and its
                    ' result replaces collectText, so only the encrypted form reaches
                    ' PopulateDataSet.
                    collectText = CommonCryptoEngine.EncryptSql(collectText, LanguageTb.vbLanguageText(38056))
                    Logger.WriteLog(LogCategory.debugger, LanguageTb.vbLanguageText(38089) & collectText)
                End If
                ' The table is fetched using the connection string, provider, first database
                ' setting and encrypt mode from modGlobal, and it is stored on the form so the
                ' binding code below can reach it.
                frmReport.dtgAuditBankDetails = CCMADO.PopulateDataSet(collectText, modGlobal.gConnectionString, modGlobal.gDbProvider, modGlobal.gDbSettings(0), strErrorMsg, modGlobal.gSqlEncryptMode)
                ' With a Nothing result, neither the grid nor the message box is touched. The grid
                ' stays unbound, as it was set at the start of the method.
                If Not frmReport.dtgAuditBankDetails Is Nothing Then
                    If frmReport.dtgAuditBankDetails.Rows.Count > 0 Then
                        ' Clearing the view's columns before binding lets the grid create a fresh
                        ' column set from the new table's schema, instead of keeping columns from
                        ' an earlier result.
                        frmReport.grvwAuditBankDetails.Columns.Clear()
                        frmReport.grAuditBankDetails.DataSource = frmReport.dtgAuditBankDetails.DefaultView
                        frmReport.grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False
                    Else
                        ' An empty table leaves the grid with no columns and no data source. The
                        ' second check below then shows the no-data message.
                        frmReport.grvwAuditBankDetails.Columns.Clear()
                        frmReport.grAuditBankDetails.DataSource = Nothing
                    End If

                    ' This second row-count check is where the method splits between configuring
                    ' the grid and returning True, or showing the no-data message and returning
                    ' False. In the non-empty case the binding is applied a second time.
                    If frmReport.dtgAuditBankDetails.Rows.Count <> 0 Then
                        frmReport.grAuditBankDetails.DataSource = frmReport.dtgAuditBankDetails.DefaultView
                        frmReport.grvwAuditBankDetails.OptionsView.ColumnAutoWidth = False

                        ' strAppRights is compared with the text at key 183876,
                        ' case-insensitively. A match gives the first three columns a width of 70
                        ' each; any other rights value gives them 150, 90 and 300.
                        If (frmReport.strAppRights = LanguageTb.vbLanguageText(183876)) Then

                            ' Setting widths on Columns(0) through Columns(2) requires the result
                            ' to have at least three columns. With fewer, the indexer throws and
                            ' the Catch returns False, even though the grid is already bound.
                            frmReport.grvwAuditBankDetails.Columns(0).Width = 70
                            frmReport.grvwAuditBankDetails.Columns(1).Width = 70
                            frmReport.grvwAuditBankDetails.Columns(2).Width = 70
                        Else

                            frmReport.grvwAuditBankDetails.Columns(0).Width = 150
                            frmReport.grvwAuditBankDetails.Columns(1).Width = 90
                            frmReport.grvwAuditBankDetails.Columns(2).Width = 300

                        End If
                        Dim colIndex As Integer = 0
                        ' The loop runs over the grid's columns; because they were generated from
                        ' the table just bound, index i in the grid matches index i in
                        ' dtgAuditBankDetails.Columns.
                        For colIndex = 0 To frmReport.grvwAuditBankDetails.Columns.Count - 1
                            ' Every column is set both read-only and non-editable, so the grid
                            ' only displays this report's rows.
                            frmReport.grvwAuditBankDetails.Columns(colIndex).OptionsColumn.ReadOnly = True
                            frmReport.grvwAuditBankDetails.Columns(colIndex).OptionsColumn.AllowEdit = False

                            ' CheckedList makes each column's filter popup a list of values with
                            ' check boxes, so several values can be selected at once.
                            frmReport.grvwAuditBankDetails.Columns(colIndex).OptionsFilter.FilterPopupMode = FilterPopupMode.CheckedList

                            ' Each table column's string form is trimmed and appended to
                            ' chkCboFreezeColumn in column order, so the picker's item positions
                            ' follow the grid's column positions.
                            Dim itemIndex As Integer = frmReport.chkCboFreezeColumn.Properties.Items.Add(frmReport.dtgAuditBankDetails.Columns(colIndex).ToString.Trim)
                        Next

                        ' The first column's summary counts the rows in the view and is formatted
                        ' with the string at key 199926.
                        frmReport.grvwAuditBankDetails.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                        frmReport.grvwAuditBankDetails.Columns(0).SummaryItem.DisplayFormat = LanguageTb.vbLanguageText(199926)
                        ' The grid keeps its own reference through the DefaultView, so dropping
                        ' the form field does not unbind the rows.
                        frmReport.dtgAuditBankDetails = Nothing
                        Return True
                    Else
                        ' Any open splash form is closed before the message box appears. Passing
                        ' False means no exception is raised if none is open.
                        SplashScreenManager.CloseForm(False)
                        Dim intRes As DialogResult
                        ' The message uses key 199965 for its text and key 200060 for its caption,
                        ' with an OK button, and frmReport as its owner. The returned DialogResult
                        ' does not change the outcome.
                        intRes = XtraMessageBox.Show(frmReport, LanguageTb.vbLanguageText(199965), LanguageTb.vbLanguageText(200060), MessageBoxButtons.OK)
                        ' The empty table is released before returning, matching the True path, so
                        ' neither normal return path leaves a table on the form.
                        frmReport.dtgAuditBankDetails = Nothing
                        Return False
                    End If
                End If
            Catch ex As Exception
                ' The exception is passed to modGlobal.HandleException as an Object together with
                ' frmReport, and ex is then reassigned from o with a cast back to Exception.
                Dim o As Object = ex
                modGlobal.HandleException(o, frmReport)
                ex = CType(o, Exception)
                ' Whatever step threw, whether query assembly, the fetch, the encryption call or
                ' the grid setup, the result is False. By then the grid may already be unbound or
                ' partly configured.
                Return False
            End Try
        End Function

#End Region

    End Class
End Namespace
