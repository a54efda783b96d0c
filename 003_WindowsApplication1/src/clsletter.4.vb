' Builds and runs a set of report queries for one letter and returns their result tables in a
' single DataSet. A shared filter string is built first from the client range or user-defined
' selection, an optional menu-specific condition and the date range, and that same filter is
' appended to every query so all tables cover the same rows. Depending on the class-level
' report-filter setting, each query may get a random number appended and be encrypted before it is
' sent. The first query decides whether anything is found: with no rows the method shows a message
' and returns early, otherwise nine further tables are fetched and added in a fixed order. Option
' Compare Text makes the string comparisons below ignore letter case.
Option Compare Text

Imports WindowsApplication1.modGlobal
Imports WindowsApplication1.StringTable
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class clsletter
    ''' <summary>
    ''' Returns the class-level l_dset, which this method fills but does not create, so it must be
    ''' set before the call; if it is Nothing, any Tables.Add throws and the Catch path runs. The
    ''' connection values p_cUserId, p_cUserPassword and p_cDatabaseString are passed unchanged to
    ''' every fetch.
    ''' </summary>
    Public Function Stock_ClmastModifyLet(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal P_filter As String) As DataSet
        ' l_cStr holds the query currently being built and is cleared before each new query;
        ' l_cSubstr holds the filter shared by all of them.
        Dim l_cStr As String = ""
        Dim l_cSubstr As String = ""
        Try
            ' A zero p_nEntireClient restricts the rows by client; any other value skips the
            ' Select entirely, leaving only the menu and date conditions.
            If p_nEntireClient = 0 Then
                ' The case labels match regardless of letter case; a selection matching none of
                ' the three labels adds no client condition.
                Select Case p_cClientSelection
                    Case GetString(969817)
                        ' Both bounds must be non-blank; with From = "A01" and To = "" nothing is
                        ' added and every client is included. Each apostrophe in a bound is
                        ' doubled, so AB'C is written as AB''C and stays inside its quoted
                        ' literal.
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            l_cSubstr = l_cSubstr & GetString(969834) & p_cClientFrom.Replace("'", "''") & GetString(969909)
                            l_cSubstr = l_cSubstr & GetString(969922) & p_cClientTo.Replace("'", "''") & GetString(969985)
                        End If
                    ' Same two-bound rule and apostrophe doubling as the case above, but with
                    ' different lead-in fragments for the From and To conditions.
                    Case GetString(34742)
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            l_cSubstr = l_cSubstr & GetString(969994) & p_cClientFrom.Replace("'", "''") & GetString(969909)
                            l_cSubstr = l_cSubstr & GetString(970067) & p_cClientTo.Replace("'", "''") & GetString(969985)
                        End If
                    Case GetString(970130)
                        ' The user-defined condition is used only when p_cUdsstr is non-blank. Its
                        ' connector is chosen from p_cUdscond: blank gives one fragment, a value
                        ' equal to a specific table string gives a second, and anything else gives
                        ' the third; a further fragment and the trimmed p_cUdsstr then follow as
                        ' given.
                        If Not p_cUdsstr.Trim = "" Then
                            l_cSubstr = l_cSubstr & IIf(p_cUdscond.Trim = "", GetString(808360), IIf(p_cUdscond.Trim = GetString(970137), GetString(970144), GetString(970205)))
                            l_cSubstr = l_cSubstr & GetString(970276) & p_cUdsstr.Trim
                        End If

                End Select
            End If
            ' Only menu index 24 adds this extra fixed condition, and because it goes into the
            ' shared filter it reaches every query below.
            If p_nMenuindex = 24 Then
                l_cSubstr = l_cSubstr & GetString(995892)
            End If
            ' The date range is always appended, even when a date is blank; each date has its
            ' apostrophes doubled and is wrapped between fixed fragments.
            l_cSubstr = l_cSubstr & GetString(996078) & p_cFromDate.Replace("'", "''") & GetString(970527)
            l_cSubstr = l_cSubstr & GetString(996260) & p_cTodate.Replace("'", "''") & GetString(970722)

            l_cStr = ""
            ' The main query text is assembled from fixed string-table fragments in this exact
            ' order; reordering the appends changes the statement itself.
            l_cStr = l_cStr & GetString(996440)

            l_cStr = l_cStr & GetString(996762)

            l_cStr = l_cStr & GetString(971522)
            l_cStr = l_cStr & GetString(971718)
            l_cStr = l_cStr & GetString(972044)
            l_cStr = l_cStr & GetString(972400)
            l_cStr = l_cStr & GetString(972724)

            l_cStr = l_cStr & GetString(997258)


            l_cStr = l_cStr & GetString(973932)

            l_cStr = l_cStr & GetString(998022)

            l_cStr = l_cStr & GetString(998362)
            l_cStr = l_cStr & GetString(975284)
            l_cStr = l_cStr & GetString(998708)
            l_cStr = l_cStr & GetString(975438)


            l_cStr = l_cStr & GetString(975608)
            l_cStr = l_cStr & GetString(975778)
            l_cStr = l_cStr & GetString(976092)
            l_cStr = l_cStr & GetString(976244)
            l_cStr = l_cStr & GetString(998846)

            l_cStr = l_cStr & GetString(999008)
            l_cStr = l_cStr & GetString(999129)

            ' The shared filter goes after this fragment, followed by the caller's report
            ' condition with every occurrence of one table fragment replaced by another, then a
            ' closing fragment.
            l_cStr = l_cStr & GetString(1024744)
            l_cStr = l_cStr + l_cSubstr
            l_cStr = l_cStr & p_cReportcond.Replace(GetString(970285), GetString(5403))

            l_cStr = l_cStr & GetString(1003917)


            ' When the class-level report-filter setting equals the table value, the query gets a
            ' fragment plus a random number from Rnd appended, is logged, is encrypted with a key
            ' from the string table, and is logged again. Otherwise the plain text is sent.
            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If

            l_dr = New DataTable
            ' The fetch receives the query text together with the same filter setting, so it knows
            ' whether the text arrives encrypted, plus the class-level l_cTrackid.
            l_dr = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            ' l_Flag starts as True and becomes False only on the two early-exit paths below.
            l_Flag = True
            ' A Nothing result shows the not-found message and returns l_dset with no table added
            ' by this call, skipping Write_Log and leaving p_bRecordfound as it was.
            If l_dr Is Nothing Then
                Dim DR As System.Windows.Forms.DialogResult
                DR = XtraMessageBox.Show(GetString(976419), GetString(976456))
                l_Flag = False
                Return l_dset
            End If

            ' An empty result shows the same message, adds the empty table so the caller still
            ' sees one table, and returns before the nine further queries run; Write_Log and
            ' p_bRecordfound are skipped here too.
            If l_dr.Rows.Count <= 0 Then
                Dim DR As System.Windows.Forms.DialogResult
                DR = XtraMessageBox.Show(GetString(976419), GetString(976456))
                l_Flag = False
                l_dset.Tables.Add(l_dr)
                Return l_dset

            End If

            If l_Flag = False Then

                If p_cOutputoption = GetString(976479) Then
                    l_cStr = GetString(976492)
                    l_cStr = l_cStr & GetString(976640)
                    l_cStr = l_cStr & GetString(976770)
                    l_cStr = l_cStr & GetString(976914)
                    l_cStr = l_cStr & GetString(977039)
                    l_cStr = l_cStr & GetString(977187)
                    l_cStr = l_cStr & GetString(977319)
                    l_cStr = l_cStr & GetString(977430)
                    l_cStr = l_cStr & GetString(977838)
                    l_cStr = l_cStr & GetString(977984)
                    l_dr = New DataTable
                    If l_bRepFilter = GetString(38015) Then
                        l_nRandNo = Rnd()
                        l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                        Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                        l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                        Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
                    End If
                    l_dr = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
                End If
            End If

            ' Reaching here means the first query returned rows, so p_bRecordfound becomes True
            ' and that table is added at index 0, the first of ten.
            p_bRecordfound = l_Flag
            l_dset.Tables.Add(l_dr)

            l_cStr = ""
            ' Each following query repeats a common set of fragments, swaps in a few of its own,
            ' and ends with the same lead-in and shared filter, so every table covers the same
            ' clients and dates; the caller's report condition is used only in the first query.
            l_cStr = l_cStr & GetString(1024855)
            l_cStr = l_cStr & GetString(1024993)
            l_cStr = l_cStr & GetString(1025090)
            l_cStr = l_cStr & GetString(1025187)
            l_cStr = l_cStr & GetString(1025282)
            l_cStr = l_cStr & GetString(1025456)
            l_cStr = l_cStr & GetString(1025604)
            l_cStr = l_cStr & GetString(1025780)
            l_cStr = l_cStr & GetString(1025916)
            l_cStr = l_cStr & GetString(1026084)
            l_cStr = l_cStr & GetString(1026207)
            l_cStr = l_cStr & GetString(1026278)
            l_cStr = l_cStr & GetString(1024744) & l_cSubstr

            ' This block is repeated for each query, so each one gets its own Rnd value and is
            ' encrypted separately.
            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If


            Dim l_dr1 As New DataTable
            l_dr1 = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            ' Tables are added in fetch order, so callers read them by index; this one lands at
            ' index 1. If a fetch returns Nothing, Tables.Add throws and the Catch path runs.
            l_dset.Tables.Add(l_dr1)

            l_cStr = ""
            l_cStr = l_cStr & GetString(1024855)
            l_cStr = l_cStr & GetString(1024993)
            ' This query differs from the previous one in these two fragments and in one fragment
            ' near the end; its result becomes table index 2.
            l_cStr = l_cStr & GetString(1026438)
            l_cStr = l_cStr & GetString(1026531)
            l_cStr = l_cStr & GetString(1025282)
            l_cStr = l_cStr & GetString(1025456)
            l_cStr = l_cStr & GetString(1025604)
            l_cStr = l_cStr & GetString(1025780)
            l_cStr = l_cStr & GetString(1025916)
            l_cStr = l_cStr & GetString(1026084)
            l_cStr = l_cStr + GetString(1010372)
            l_cStr = l_cStr + GetString(1026278)
            l_cStr = l_cStr & GetString(1024744) & l_cSubstr

            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If


            Dim l_dr2 As New DataTable
            l_dr2 = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            l_dset.Tables.Add(l_dr2)

            l_cStr = ""
            ' Table index 3 has the same layout as index 2 and differs only in the fragment just
            ' before the common closing fragment.
            l_cStr = l_cStr & GetString(1024855)
            l_cStr = l_cStr & GetString(1024993)
            l_cStr = l_cStr & GetString(1026438)
            l_cStr = l_cStr & GetString(1026531)
            l_cStr = l_cStr & GetString(1025282)
            l_cStr = l_cStr & GetString(1025456)
            l_cStr = l_cStr & GetString(1025604)
            l_cStr = l_cStr & GetString(1025780)
            l_cStr = l_cStr & GetString(1025916)
            l_cStr = l_cStr & GetString(1026084)
            l_cStr = l_cStr & GetString(1012430)
            l_cStr = l_cStr + GetString(1026278)
            l_cStr = l_cStr & GetString(1024744) & l_cSubstr

            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If



            Dim l_dr3 As New DataTable
            l_dr3 = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            l_dset.Tables.Add(l_dr3)


            l_cStr = ""

            ' Table index 4 uses a different set of fragments, and after the shared filter it
            ' appends a trailing fragment, unlike the queries that end with the filter.
            l_cStr = l_cStr & GetString(1005729)
            l_cStr = l_cStr & GetString(1026622)
            l_cStr = l_cStr & GetString(1027184)

            l_cStr = l_cStr & GetString(1008197)
            l_cStr = l_cStr & GetString(1008331)
            l_cStr = l_cStr & GetString(1027299)
            l_cStr = l_cStr & GetString(1008552)

            l_cStr = l_cStr & GetString(1026278)
            l_cStr = l_cStr & GetString(1024744) & l_cSubstr
            l_cStr = l_cStr & GetString(1007461)

            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If

            Dim l_dr4 As New DataTable
            l_dr4 = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            l_dset.Tables.Add(l_dr4)


            l_cStr = ""
            ' Table index 5 follows the same shape as index 4: its own fragments, the common
            ' closing fragment, the shared filter, then the same trailing fragment.
            l_cStr = l_cStr & GetString(1005729)
            l_cStr = l_cStr & GetString(1027380)
            l_cStr = l_cStr & GetString(1027562)
            l_cStr = l_cStr & GetString(1027916)
            l_cStr = l_cStr & GetString(1028150)

            l_cStr = l_cStr & GetString(1007025)
            l_cStr = l_cStr & GetString(1007163)
            l_cStr = l_cStr & GetString(1028269)
            l_cStr = l_cStr & GetString(1007392)

            l_cStr = l_cStr & GetString(1026278)
            l_cStr = l_cStr & GetString(1024744) & l_cSubstr
            l_cStr = l_cStr & GetString(1007461)

            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If

            Dim l_dr5 As New DataTable
            l_dr5 = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            l_dset.Tables.Add(l_dr5)

            l_cStr = ""
            ' Table index 6 repeats the common layout, with its own fragment in place of the fifth
            ' common one and another just before the closing fragment.
            l_cStr = l_cStr & GetString(1024855)
            l_cStr = l_cStr & GetString(1024993)
            l_cStr = l_cStr & GetString(1026438)
            l_cStr = l_cStr & GetString(1026531)
            l_cStr = l_cStr & GetString(1028354)
            l_cStr = l_cStr & GetString(1025456)
            l_cStr = l_cStr & GetString(1025604)
            l_cStr = l_cStr & GetString(1025780)
            l_cStr = l_cStr & GetString(1025916)
            l_cStr = l_cStr & GetString(1026084)
            l_cStr = l_cStr & GetString(1017582)
            l_cStr = l_cStr & GetString(1026278)
            l_cStr = l_cStr & GetString(1024744) & l_cSubstr

            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If


            Dim l_dr6 As New DataTable
            l_dr6 = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            l_dset.Tables.Add(l_dr6)

            l_cStr = ""
            ' Table index 7 replaces three of the common middle fragments, as well as the one
            ' before the closing fragment.
            l_cStr = l_cStr & GetString(1024855)
            l_cStr = l_cStr & GetString(1024993)
            l_cStr = l_cStr & GetString(1026438)
            l_cStr = l_cStr & GetString(1026531)
            l_cStr = l_cStr & GetString(1028528)
            l_cStr = l_cStr & GetString(1028692)
            l_cStr = l_cStr & GetString(1028830)
            l_cStr = l_cStr & GetString(1025780)
            l_cStr = l_cStr & GetString(1025916)
            l_cStr = l_cStr & GetString(1026084)
            l_cStr = l_cStr & GetString(1028996)
            l_cStr = l_cStr & GetString(1026278)
            l_cStr = l_cStr & GetString(1024744) & l_cSubstr

            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If


            Dim l_dr7 As New DataTable
            l_dr7 = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            l_dset.Tables.Add(l_dr7)

            l_cStr = ""
            ' Table index 8 keeps the common layout and differs only in the fragment before the
            ' closing fragment.
            l_cStr = l_cStr & GetString(1024855)
            l_cStr = l_cStr & GetString(1024993)
            l_cStr = l_cStr & GetString(1026438)
            l_cStr = l_cStr & GetString(1026531)
            l_cStr = l_cStr & GetString(1025282)
            l_cStr = l_cStr & GetString(1025456)
            l_cStr = l_cStr & GetString(1025604)
            l_cStr = l_cStr & GetString(1025780)
            l_cStr = l_cStr & GetString(1025916)
            l_cStr = l_cStr & GetString(1026084)
            l_cStr = l_cStr + GetString(1029067)
            l_cStr = l_cStr & GetString(1026278)
            l_cStr = l_cStr & GetString(1024744) & l_cSubstr

            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If

            Dim l_dr8 As New DataTable
            l_dr8 = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            l_dset.Tables.Add(l_dr8)

            l_cStr = ""
            ' Table index 9, the last, is built from its own fragments and adds a trailing
            ' fragment after the shared filter.
            l_cStr = l_cStr & GetString(1014112)
            l_cStr = l_cStr & GetString(1014340)
            l_cStr = l_cStr & GetString(1029233)
            l_cStr = l_cStr & GetString(1029344)
            l_cStr = l_cStr & GetString(1013040)
            l_cStr = l_cStr & GetString(1013161)
            l_cStr = l_cStr & GetString(1014807)
            l_cStr = l_cStr & GetString(1014876)
            l_cStr = l_cStr & GetString(1015006)
            l_cStr = l_cStr & GetString(1015093)
            l_cStr = l_cStr & GetString(1015263)
            l_cStr = l_cStr & GetString(1015405)
            l_cStr = l_cStr & GetString(1015559)
            l_cStr = l_cStr & GetString(1015678)
            l_cStr = l_cStr & GetString(1015830)
            l_cStr = l_cStr & GetString(1026278)
            l_cStr = l_cStr & GetString(1024744) & l_cSubstr
            l_cStr = l_cStr & GetString(1015994)

            If l_bRepFilter = GetString(38015) Then
                l_nRandNo = Rnd()
                l_cStr = l_cStr + GetString(38018) + l_nRandNo.ToString()
                Logger.WriteLog(LogCategory.Debug, GetString(38023) + l_cStr)
                l_cStr = CommonCryptoEngine.EncryptSql(l_cStr, GetString(38056))
                Logger.WriteLog(LogCategory.Debug, GetString(38089) + l_cStr)
            End If

            Dim l_dr9 As New DataTable
            l_dr9 = FS.CMSA.clsCom.GetDataNewTableWithFilter(l_cStr, p_cUserId, p_cUserPassword, p_cDatabaseString, l_cTrackid, l_bRepFilter)
            l_dset.Tables.Add(l_dr9)


            ' Write_Log runs only on this full path, after all ten tables are added; both early
            ' returns above skip it.
            Call Write_Log()
            Return l_dset

        Catch e As Exception
            ' After the error is logged, the function falls through to End Function, so the caller
            ' gets Nothing rather than a partial DataSet; tables added before the failure stay in
            ' the class-level l_dset.
            ErrorLogger(e, Nothing)
        End Try


    End Function

End Class
