' Builds a journal-voucher export from the rows ticked in the GrVwJVFileimp grid, writes it to the
' shared folder, then passes it to FTPFile and SendMailForCBData. JVFileExport first counts the
' ticked rows. It stops when none are ticked, or when any underlying row for a ticked Luc No has
' JVFlag 0. It then walks the grid, runs lookups against ProcessingNonLegacyEvents and [Luc Trans
' Details], appends one CRLF-separated voucher record per debit or credit leg to a StringBuilder,
' and logs each processed row into tbldt, which lives outside this method. A final pass finds the
' first ticked PAC row, and only then writes the built text, transfers the file, reads an auth id
' and sends the mail. Option Compare Text makes every string = and <> in this file
' case-insensitive, so tests such as "PAC" or "HINDI" also match lower-case values.
Option Compare Text

Partial Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Declared without a return type, so it returns Object. The only explicit value is False, when
    ''' the mail step fails. Every other exit, including a finished export, an early stop and a
    ''' caught exception, returns Nothing, so a caller can single out only the mail failure.
    ''' </summary>
    Public Function JVFileExport()
        Dim narrationtext As String
        Dim errmsg As String
        ' Starts as Nothing so the Finally block can tell whether the writer was ever opened. The
        ' writer is opened before any validation, so even a run that stops early has already
        ' created or truncated the output file.
        Dim file As System.IO.StreamWriter = Nothing
        Try

            ' tbldt is replaced on every call, so it holds only rows from the latest export. Its
            ' seven columns are filled by position in the Rows.Add call near the end, so their
            ' order here must match that call. The first and fourth columns are Int64, so the
            ' values put there must convert to a whole number, or Rows.Add throws and the Catch
            ' logs it.
            tbldt = New DataTable
            tbldt.Columns.Add("Luc No", GetType(Int64))
            Dim dtcol2 As DataColumn = tbldt.Columns.Add("** ++ .", GetType(String))
            tbldt.Columns.Add("-- == :", GetType(String))
            Dim dtcol5 As DataColumn = tbldt.Columns.Add("@@ %%0 ~~", GetType(Int64))
            Dim dtcol6 As DataColumn = tbldt.Columns.Add("** %%1 ....", GetType(String))
            Dim dtcol7 As DataColumn = tbldt.Columns.Add("-- %%2 :", GetType(String))
            Dim dtcol8 As DataColumn = tbldt.Columns.Add("@@ %%3 ~~", GetType(String))
            ' currentJVNo holds the Effective Date text of the previous grid row, and firstdone is
            ' set back to True whenever that text changes between neighbouring rows.
            Dim currentJVNo As String = String.Empty
            Dim firstdone As Boolean = True
            Dim mydt As DataTable
            ' Each field of a voucher record is appended followed by this CRLF, except the closing
            ' NO, so each field lands on its own line.
            Dim linestart As String = vbCrLf
            ' strvalue gathers the full text that is finally written to the file and mailed.
            ' strvalue2 receives a copy of strvalue each time a voucher header is started.
            Dim strvalue As New System.Text.StringBuilder
            Dim strvalue1 As New System.Text.StringBuilder
            Dim strvalue2 As New System.Text.StringBuilder
            Dim fileprefix As String = "Tally_"
            Dim tmpfilename As String
            ' The name is the fixed prefix, today's date as eight digits in yyyyMMdd order and the
            ' _JV.xml suffix, so all runs on the same day share one file name.
            tmpfilename = fileprefix + Now.ToString("yyyyMMdd") + "_JV.xml"
            ' Opened with append set to False, so a second export on the same day overwrites the
            ' earlier file. Encoding.Default writes with the machine's default code page, which
            ' decides how non-ASCII narration text is stored.
            file = New System.IO.StreamWriter(gFLOSharedPath & "\" & tmpfilename, False, System.Text.Encoding.Default)
            Dim filepath As String = ""
            ' transactionselected is reset here and then counts the ticked rows, so code reading
            ' it after this call sees the count from this run.
            transactionselected = 0
            With GrVwJVFileimp
                ' Counts rows whose Selection cell equals 1, over row handles 0 to RowCount - 1.
                ' The checkbox test passes for both Checked and Unchecked, so counting happens
                ' unless chkSelectAL is Indeterminate. In that case nothing is counted and the
                ' method stops at the next check.
                For i = 0 To GrVwJVFileimp.RowCount - 1
                    If chkSelectAL.CheckState = CheckState.Checked Or chkSelectAL.CheckState = CheckState.Unchecked Then
                        Select Case True
                            ' Select Case True runs the first Case whose expression is True. The
                            ' cell value is compared late-bound, so a Selection stored as the
                            ' number 1 or as the text "1" both match.
                            Case GrVwJVFileimp.GetRowCellValue(i, "Selection") = 1
                                transactionselected = transactionselected + 1
                            Case Else
                                Continue For
                        End Select
                    End If
                Next
            End With
            ' With nothing ticked the user is told so and the method leaves. The writer opened
            ' above is then closed by the Finally block.
            If transactionselected = 0 Then
                Dim dlg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Transaction has been selected", "BRIMELIN-CCM " & Me.Text, MessageBoxButtons.OK)
                Exit Function
            End If
            If GrVwJVFileimp.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Transaction has been selected", "BRIMELIN-CCM " & Me.Text, MessageBoxButtons.OK)
                Exit Function
            End If
            Dim tmptbl As DataTable = New DataTable
            Dim JVFileexportdv As DataView = New DataView
            Dim JVFileexporttbl As DataTable = New DataTable
            Dim JVFileexporteichtbl As DataTable = New DataTable
            ' The grid's DataSource must be a DataView. TryCast yields Nothing for anything else,
            ' and the .Table access then throws into the Catch. tmptbl is the view's underlying
            ' table, so it holds every row whatever the view's RowFilter, while JVFileexportdv
            ' keeps the view itself.
            tmptbl = TryCast(GrConJVFileimp.DataSource, DataView).Table
            JVFileexportdv = TryCast(GrConJVFileimp.DataSource, DataView)
            ' ToTable(True, ...) returns the distinct combinations of Luc No, Effective Date and
            ' Selection as seen through the view. A Luc No that appears on several rows with the
            ' same date and selection therefore yields one row.
            JVFileexporttbl = JVFileexportdv.ToTable(True, {"Luc No", "Effective Date", "Selection"})
            ' CopyToDataTable throws InvalidOperationException on an empty array. If the view
            ' holds no row with Selection=1, the exception goes to the Catch and nothing is
            ' exported.
            Dim rowdata As DataRow() = JVFileexporttbl.Select("Selection=1")
            JVFileexporteichtbl = rowdata.CopyToDataTable

            ' Validation pass: every underlying row that shares a ticked Luc No must have a JVFlag
            ' other than 0. For example, if ticked Luc No 1001 has three rows in tmptbl and one
            ' has JVFlag 0, the message names that row and the whole export stops before any
            ' voucher text is built.
            For v = 0 To JVFileexporteichtbl.Rows.Count - 1
                ' The Luc No goes into the filter without quotes, so the expression compares
                ' numerically against the Luc No column of the full underlying table.
                Dim filterrows As DataRow() = tmptbl.Select("[Luc No]= " + JVFileexporteichtbl.Rows(v).Item("Luc No").ToString.Trim)
                If filterrows.Count > 0 Then
                    For idx As Integer = 0 To filterrows.Count - 1 Step 1
                        ' Late-bound comparison, so a JVFlag stored as 0, 0.0 or "0" all count as
                        ' zero.
                        If filterrows(idx).Item("JVFlag") = 0 Then
                            ' The message puts the row's L & O Code cell after "LUC No" and
                            ' appends the Effective Date text directly after the question mark.
                            Dim dlg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("LUC No " & filterrows(idx).Item("L & O Code") & " is erred and cannot be exported?" & filterrows(idx).Item("Effective Date").ToString.Trim, Me.Text, MessageBoxButtons.OK)
                            Exit Function
                        End If
                    Next
                End If
            Next
            ' Build pass: walks the grid rows again and, for each ticked row, uses two database
            ' lookups to decide whether and how to emit voucher records.
            With GrVwJVFileimp
                For i = 0 To GrVwJVFileimp.RowCount - 1
                    If GrVwJVFileimp.GetRowCellValue(i, "Selection") = 1 Then
                        ' Compares against the previous grid row's date, because currentJVNo is
                        ' updated at the bottom of every iteration, ticked or not. On the first
                        ' row currentJVNo is empty, so any non-empty date counts as a change.
                        If currentJVNo.ToString.Trim <> (GrVwJVFileimp.GetRowCellValue(i, "Effective Date")).ToString.Trim Then
                            firstdone = True
                        End If
                        Dim tmpsqll As String = "" 'To change the sender mail ID for every other transactions other than loan repayment and int repayment
                        ' The query unions two lookups on ProcessingNonLegacyEvents: the JVEXPORT
                        ' release row whose Branch equals this row's Effective Date text, and any
                        ' release row whose Events equals this row's CRN No. Single quotes in both
                        ' values are doubled so each value stays inside its SQL string literal.
                        tmpsqll += "Select senderAddr,subject,htmlformat,authuid,authpwd from ProcessingNonLegacyEvents where (Events='JVEXPORT' and DevOrRelease='RELEASE'"
                        tmpsqll = tmpsqll + " and Branch='" + GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim.Replace("'", "''") + "')"
                        tmpsqll = tmpsqll + " union select senderAddr,subject,htmlformat,authuid,authpwd from ProcessingNonLegacyEvents where (Events='" + GrVwJVFileimp.GetRowCellValue(i, "CRN No").ToString.Trim.Replace("'", "''") + "' and DevOrRelease='RELEASE')"
                        ' When planguage is HINDI, matched case-insensitively here, a random nonce
                        ' from Rnd is appended after -- as a SQL line comment, so the statement
                        ' runs the same while its text varies. The plain text is logged, encrypted
                        ' with EncryptSql, and the encrypted form is logged too. Every query in
                        ' this method goes through these same four steps.
                        If planguage = "HINDI" Then
                            ' gSqlNonce lives outside this method, so the last nonce built stays
                            ' readable by other code after the call.
                            gSqlNonce = CStr(Rnd())
                            tmpsqll = tmpsqll + " --" + gSqlNonce
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query " & tmpsqll)
                            tmpsqll = CCMService.Common.CommonCryptoEngine.EncryptSql(tmpsqll, "<SQL_ENCRYPTION_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query " & tmpsqll)
                        End If
                        ' Only a lookup that returns no rows lets this grid row continue to
                        ' voucher building and into tbldt. If either half of the union matches,
                        ' the row is skipped entirely.
                        Dim tmpdt As DataTable = GetDataTable(tmpsqll, CCMNewConStr, commandTimeout, gDataSources(0), errmsg, planguage)
                        If tmpdt.Rows.Count = 0 Then
                            ' tmpsqll is reused as a scratch string. It becomes a new query only
                            ' when the row's code is PAC; otherwise the row just reaches the tbldt
                            ' logging below.
                            tmpsqll = "Regular"
                            ' Only PAC rows, compared after trimming, build voucher text. Every
                            ' other code that got past the lookup only adds its row to tbldt.
                            If GrVwJVFileimp.GetRowCellValue(i, "L & O Code").ToString.Trim = "PAC" Then
                                tmpsqll = ""
                                tmpsqll += "select senderAddr,subject,htmlformat,authuid,authpwd,ledgerhead,pacledger from ProcessingNonLegacyEvents where"
                                ' The PACKAGE lookup is keyed on the firm chosen in leFirm, not on
                                ' the grid row, so it returns the same settings for every PAC row
                                ' in one run.
                                tmpsqll = tmpsqll & ("(Events='PACKAGE' and DevOrRelease='RELEASE' and Branch='" & Convert.ToString(leFirm.EditValue).Replace("'", "''") & "')")
                                If planguage = "HINDI" Then
                                    gSqlNonce = CStr(Rnd())
                                    tmpsqll = tmpsqll + " --" + gSqlNonce
                                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query " & tmpsqll)
                                    tmpsqll = CCMService.Common.CommonCryptoEngine.EncryptSql(tmpsqll, "<SQL_ENCRYPTION_KEY>")
                                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query " & tmpsqll)
                                End If
                                ' Runs with the same connection string, timeout and first data
                                ' source as the earlier lookup, and its result replaces mydt.
                                mydt = GetDataTable(tmpsqll, CCMNewConStr, commandTimeout, gDataSources(0), errmsg, planguage)
                                ' These values are stored in variables kept outside this method,
                                ' and they feed the ledger lines of some credit vouchers below.
                                ' When the lookup returns nothing, they keep whatever an earlier
                                ' row or an earlier call left in them.
                                If mydt.Rows.Count > 0 Then
                                    senderaddr = mydt.Rows(0).Item("senderAddr").ToString.Trim
                                    subjectline = mydt.Rows(0).Item("subject").ToString.Trim
                                    htmlformat = mydt.Rows(0).Item("htmlformat").ToString.Trim
                                    authuid = mydt.Rows(0).Item("authuid").ToString.Trim
                                    authpwd = mydt.Rows(0).Item("authpwd").ToString.Trim
                                    ledgerhead = mydt.Rows(0).Item("ledgerhead").ToString.Trim
                                    pacledger = mydt.Rows(0).Item("pacledger").ToString.Trim
                                End If
                                Dim icount As Integer = 0
                                tmpsqll = ""
                                ' Fetches the transaction detail rows that match this grid row's
                                ' Luc No, CRN No and VoucherNo cells, each quoted with single
                                ' quotes doubled. The branch column comes from a subquery that
                                ' takes the top branch for the same CRN, and the rows are sorted
                                ' by it.
                                tmpsqll += "select [CRN No],[Document Date],Amount,[Voucher No],[L & O Code],[L & O Name], z.name,(select top 1 branch from [Luc Trans Details] where Crn=[CRN No]) branch from [Luc Trans Details] where "
                                tmpsqll = tmpsqll & ("[Luc No]='" & Convert.ToString(GrVwJVFileimp.GetRowCellValue(i, "Luc No")).Replace("'", "''") & "'")
                                tmpsqll = tmpsqll & (" and [CRN No]='" & Convert.ToString(GrVwJVFileimp.GetRowCellValue(i, "CRN No")).Replace("'", "''") & "'")
                                tmpsqll = tmpsqll & (" and [Voucher No]='" & Convert.ToString(GrVwJVFileimp.GetRowCellValue(i, "VoucherNo")).Replace("'", "''") & "'")
                                tmpsqll += " order by branch"
                                If planguage = "HINDI" Then
                                    gSqlNonce = CStr(Rnd())
                                    tmpsqll = tmpsqll + " --" + gSqlNonce
                                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query " & tmpsqll)
                                    tmpsqll = CCMService.Common.CommonCryptoEngine.EncryptSql(tmpsqll, "<SQL_ENCRYPTION_KEY>")
                                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "Query " & tmpsqll)
                                End If
                                mydt = GetDataTable(tmpsqll, CCMNewConStr, commandTimeout, gDataSources(0), errmsg, planguage)
                                ' Only the first row's Amount is kept. With no rows,
                                ' Purchaseamount keeps its earlier value, and a DBNull Amount
                                ' makes CDbl throw into the Catch.
                                If mydt.Rows.Count > 0 Then
                                    Purchaseamount = CDbl(mydt.Rows(0).Item("Amount"))
                                End If
                                ' Every code other than NIL, PAC included, gets a debit voucher
                                ' first: GenerateJVnumber is called, then the record is built
                                ' field by field. Apart from VchType the fields carry no tags, so
                                ' each one's meaning rests only on its position, and the order
                                ' must be kept.
                                If GrVwJVFileimp.GetRowCellValue(i, "L & O Code") <> "NIL" Then
                                    GenerateJVnumber()
                                    ' The inner Append writes headerstart plus CRLF into strvalue
                                    ' and returns strvalue itself. The outer Append then copies
                                    ' all of strvalue's current text into strvalue2. Because the
                                    ' previous record ends with NO and no CRLF, the header text
                                    ' follows that NO on the same line.
                                    strvalue2.Append(strvalue.Append(headerstart + linestart))
                                    ' ToShortDateString uses the current culture's short date
                                    ' pattern, so only the date is kept. With a
                                    ' day-first, zero-padded pattern that is exactly the date. A
                                    ' shorter pattern such as M/d/yyyy gives a shorter date with no
                                    ' time.
                                    strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                    strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append("Regular" & linestart)
                                    ' The Document No cell is the reference line, and every record
                                    ' built from one grid row repeats it.
                                    strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                    strvalue.Append("2134" & linestart)
                                    strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Scheme Name").ToString.Trim & linestart)
                                    ' The debit amount is the row's Princ Amt text exactly as the
                                    ' grid gives it, with no number formatting. On the PAC path a
                                    ' Princ Amt of 5000 therefore writes a 5000 Dr record here and
                                    ' a 5000 Cr record later.
                                    strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Princ Amt").ToString.Trim & linestart)
                                    strvalue.Append("Dr" & linestart)
                                    strvalue.Append(ctxtNaration1.Text.Trim & linestart)
                                    strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                    strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                    ' &#171; is the XML character reference for a left guillemet.
                                    ' The Effective Date follows, then a literal double quote,
                                    ' then the fourth narration line.
                                    strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                    ' The numeric code follows the narration lines: LON gives 19,
                                    ' INT gives 10, and ODN, ODM and PAC give 24. Any other code
                                    ' adds no line here, leaving that record one field shorter.
                                    If GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "LON" Then
                                        strvalue.Append(19 & linestart)
                                    ElseIf GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "INT" Then
                                        strvalue.Append(10 & linestart)
                                    ElseIf GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "ODN" Then
                                        strvalue.Append(24 & linestart)
                                    ElseIf GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "ODM" Then
                                        strvalue.Append(24 & linestart)
                                    ElseIf GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "PAC" Then
                                        strvalue.Append(24 & linestart)
                                    End If
                                    ' Five zero fields and a final NO close every record, and NO
                                    ' gets no trailing CRLF.
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append("NO")
                                End If
                                ' Credit vouchers by code: LON and INT add one Cr record per
                                ' non-zero amount column, while ODM, ODN and PAC add a single Cr
                                ' record for Princ Amt. Each credit record repeats the debit
                                ' record's layout, with only the ledger, amount, Dr/Cr and
                                ' narration lines changing.
                                If GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "LON" Then
                                    ' Princ Amt is compared late-bound against 0, while the other
                                    ' amount columns go through CDbl on their trimmed text. CDbl
                                    ' throws on an empty cell, which ends the export through the
                                    ' Catch.
                                    If GrVwJVFileimp.GetRowCellValue(i, "Princ Amt") <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        ' The ledger line of this principal credit is the
                                        ' ctxtODINDetails text.
                                        strvalue.Append(ctxtODINDetails.Text.ToString.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document Date").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        strvalue.Append(ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        strvalue.Append(19 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                    ' Each extra amount column gets its own Cr record only when it
                                    ' is non-zero. For example, Int Amt 0, Penal Int 120 and Six
                                    ' Month 0 produce just one extra record, the one for Penal
                                    ' Int.
                                    If CDbl(GrVwJVFileimp.GetRowCellValue(i, "Int Amt").ToString.Trim) <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        ' ledgerhead, authpwd, authuid and htmlformat hold values
                                        ' read by the PACKAGE lookup above. They serve as the
                                        ' ledger lines of the interest, penal, six-month and
                                        ' charge records, in that order.
                                        strvalue.Append(ledgerhead.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Int Amt").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        ' The first narration line is prefixed with a label, the
                                        ' amount and the word Regular, with no separators: Int Amt
                                        ' 250.50 and narration Repay give Int Amt
                                        ' 250.50RegularRepay.
                                        strvalue.Append("Int Amt " & GrVwJVFileimp.GetRowCellValue(i, "Int Amt").ToString.Trim & "Regular" & ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        ' Every credit record in the LON branch carries 19, the
                                        ' same code as the LON debit record.
                                        strvalue.Append(19 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                    ' Same layout as the interest record, with the Penal Int
                                    ' amount, label and ledger line.
                                    If CDbl(GrVwJVFileimp.GetRowCellValue(i, "Penal Int").ToString.Trim) <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        strvalue.Append(authpwd.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Penal Int").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        strvalue.Append("Penal Int " & GrVwJVFileimp.GetRowCellValue(i, "Penal Int").ToString.Trim & "Regular" & ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        strvalue.Append(19 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                    ' Same layout again for the Six Month column, with its own
                                    ' label and ledger line.
                                    If CDbl(GrVwJVFileimp.GetRowCellValue(i, "Six Month").ToString.Trim) <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        strvalue.Append(authuid.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Six Month").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        strvalue.Append("Six Month " & GrVwJVFileimp.GetRowCellValue(i, "Six Month").ToString.Trim & "Regular" & ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        strvalue.Append(19 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                    ' Same layout for ODC Charges, the last amount column this
                                    ' branch checks.
                                    If CDbl(GrVwJVFileimp.GetRowCellValue(i, "ODC Charges").ToString.Trim) <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        strvalue.Append(htmlformat.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "ODC Charges").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        strvalue.Append("ODC Charges " & GrVwJVFileimp.GetRowCellValue(i, "ODC Charges").ToString.Trim & "Regular" & ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        strvalue.Append(19 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                ElseIf GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "INT" Then
                                    If GrVwJVFileimp.GetRowCellValue(i, "Princ Amt") <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        strvalue.Append(ctxtAccountOpenDet.Text.ToString.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document Date").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        strvalue.Append(ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        strvalue.Append(10 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                    ' Same label-and-amount narration scheme as the LON interest
                                    ' record, here with code 10.
                                    If CDbl(GrVwJVFileimp.GetRowCellValue(i, "Int Amt").ToString.Trim) <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        strvalue.Append(ledgerhead.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Int Amt").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        strvalue.Append("Int Amt " & GrVwJVFileimp.GetRowCellValue(i, "Int Amt").ToString.Trim & "Regular" & ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        strvalue.Append(10 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                    ' Penal Int record for INT rows, using the authpwd value as
                                    ' its ledger line.
                                    If CDbl(GrVwJVFileimp.GetRowCellValue(i, "Penal Int").ToString.Trim) <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        strvalue.Append(authpwd.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Penal Int").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        strvalue.Append("Penal Int " & GrVwJVFileimp.GetRowCellValue(i, "Penal Int").ToString.Trim & "Regular" & ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        strvalue.Append(10 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                    ' Six Month record for INT rows, using the authuid value as
                                    ' its ledger line.
                                    If CDbl(GrVwJVFileimp.GetRowCellValue(i, "Six Month").ToString.Trim) <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        strvalue.Append(authuid.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Six Month").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        strvalue.Append("Six Month " & GrVwJVFileimp.GetRowCellValue(i, "Six Month").ToString.Trim & "Regular" & ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        strvalue.Append(10 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                    ' ODC Charges record for INT rows, using the htmlformat value
                                    ' as its ledger line.
                                    If CDbl(GrVwJVFileimp.GetRowCellValue(i, "ODC Charges").ToString.Trim) <> 0 Then
                                        strvalue2.Append(strvalue.Append(headerstart + linestart))
                                        strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                        strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("Regular" & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                        strvalue.Append("2134" & linestart)
                                        strvalue.Append(htmlformat.Trim & linestart)
                                        strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "ODC Charges").ToString.Trim & linestart)
                                        strvalue.Append("Cr" & linestart)
                                        strvalue.Append("ODC Charges " & GrVwJVFileimp.GetRowCellValue(i, "ODC Charges").ToString.Trim & "Regular" & ctxtNaration1.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                        strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                        strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                        strvalue.Append(10 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append(0 & linestart)
                                        strvalue.Append("NO")
                                    End If
                                ElseIf GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "ODM" Then
                                    strvalue2.Append(strvalue.Append(headerstart + linestart))
                                    strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                    strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append("Regular" & linestart)
                                    strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                    strvalue.Append("2134" & linestart)
                                    ' The ledger line of the ODM credit is the ctxtStampDuty text.
                                    strvalue.Append(ctxtStampDuty.Text.ToString.Trim & linestart)
                                    strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Princ Amt").ToString.Trim & linestart)
                                    strvalue.Append("Cr" & linestart)
                                    strvalue.Append(ctxtNaration1.Text.Trim & linestart)
                                    strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                    strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                    strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Effective Date").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                    strvalue.Append(24 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append("NO")
                                ElseIf GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "ODN" Then
                                    strvalue2.Append(strvalue.Append(headerstart + linestart))
                                    strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                    strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append("Regular" & linestart)
                                    strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                    strvalue.Append("2134" & linestart)
                                    ' The ledger line of the ODN credit is the ctxtValuePac text.
                                    strvalue.Append(ctxtValuePac.Text.ToString.Trim & linestart)
                                    strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Princ Amt").ToString.Trim & linestart)
                                    strvalue.Append("Cr" & linestart)
                                    strvalue.Append(ctxtNaration1.Text.Trim & linestart)
                                    strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                    strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                    ' For ODN and PAC the guillemet line carries the Scheme Name
                                    ' instead of the Effective Date.
                                    strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Scheme Name").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                    strvalue.Append(24 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append("NO")
                                ElseIf GrVwJVFileimp.GetRowCellValue(i, "L & O Code") = "PAC" Then
                                    ' For a PAC row this is the credit leg paired with the debit
                                    ' above. The debit posts Princ Amt to the Scheme Name ledger
                                    ' line, and this credit posts the same Princ Amt to the ledger
                                    ' named in ctxtProxyStampDuty.
                                    strvalue2.Append(strvalue.Append(headerstart + linestart))
                                    strvalue.Append(DateTime.Today.ToShortDateString.Trim & linestart)
                                    strvalue.Append("<VchType>Journal</VchType>" & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append("Regular" & linestart)
                                    strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Document No").ToString.Trim & linestart)
                                    strvalue.Append("2134" & linestart)
                                    strvalue.Append(ctxtProxyStampDuty.Text.ToString.Trim & linestart)
                                    strvalue.Append(GrVwJVFileimp.GetRowCellValue(i, "Princ Amt").ToString.Trim & linestart)
                                    strvalue.Append("Cr" & linestart)
                                    strvalue.Append(ctxtNaration1.Text.Trim & linestart)
                                    strvalue.Append(ctxtNaration2.Text.Trim & linestart)
                                    strvalue.Append(ctxtNaration3.Text.Trim & linestart)
                                    strvalue.Append("&#171;" & GrVwJVFileimp.GetRowCellValue(i, "Scheme Name").ToString.Trim & """" & ctxtNaration4.Text.Trim & linestart)
                                    strvalue.Append(24 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append(0 & linestart)
                                    strvalue.Append("NO")
                                End If
                            End If
                            ' Every row that got past the lookup is logged here, PAC or not.
                            ' Values go in column order: VoucherNo, Effective Date, headerstart,
                            ' Voucher No, narrationtext, L & O Code and the trimmed CRN No, and
                            ' the DataTable converts the first and fourth to Int64.
                            tbldt.Rows.Add(GrVwJVFileimp.GetRowCellValue(i, "VoucherNo"), GrVwJVFileimp.GetRowCellValue(i, "Effective Date"), headerstart, GrVwJVFileimp.GetRowCellValue(i, "Voucher No"), narrationtext, GrVwJVFileimp.GetRowCellValue(i, "L & O Code"), GrVwJVFileimp.GetRowCellValue(i, "CRN No").ToString.Trim)
                        End If
                    End If
                    ' Updated for every row, ticked or not, so the next iteration compares against
                    ' its immediate neighbour.
                    currentJVNo = (GrVwJVFileimp.GetRowCellValue(i, "Effective Date")).ToString.Trim
                Next
                ' Write pass: the text built above reaches disk only here, and only if some ticked
                ' row has code PAC. With none, the loop ends without writing and the Finally block
                ' closes the file.
                With GrVwJVFileimp
                    Dim focusedrow As Integer = GrVwJVFileimp.FocusedRowHandle
                    For i = 0 To GrVwJVFileimp.RowCount - 1
                        If GrVwJVFileimp.GetRowCellValue(i, "Selection") = 1 Then
                            If GrVwJVFileimp.GetRowCellValue(i, "L & O Code").ToString.Trim = "PAC" Then
                                End1 = ""
                                ' Write is followed by WriteLine, so </ENVELOPE> follows the last
                                ' record's NO on the same line.
                                file.Write(strvalue.ToString)
                                file.WriteLine("</ENVELOPE>")
                                ' Closing here flushes the writer before FTPFile reads the file.
                                ' The Finally block's second Close on the same writer has no
                                ' further effect.
                                file.Close()
                                ' If the transfer reports failure, the method leaves without
                                ' reading the auth id or sending mail.
                                If Not FTPFile(gFLOSharedPath, tmpfilename) Then Exit Function
                                ' The name is taken from tmpfilename, so it matches the file
                                ' that was opened.
                                filepath = tmpfilename.Replace("_JV.xml", "")
                                ' Stripping _JV.xml and adding it back gives ToFilename the same
                                ' value as tmpfilename, while filepath keeps only the prefix and
                                ' date.
                                ToFilename = filepath + "_JV.xml"
                                ' ReadAuthFile receives the name without its suffix. A Nothing
                                ' result stops the method before the message box and the mail.
                                Dim authid As String = ReadAuthFile(filepath)
                                If authid Is Nothing Then Exit Function
                                ' authenticationID keeps the id after this method ends, and it is
                                ' the value the mail call receives.
                                authenticationID = authid
                                Dim msgtext As String = "FILE DIRECTORY:" + filepath + "-->Auth-id:" + authid
                                ' Shows the stripped name and the auth id, joined by fixed labels,
                                ' and waits for the user to close the box before mailing.
                                Dim dlg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, msgtext, "BRIMELIN-CCM " & Me.Text)
                                ' The mail carries the same text that was written to the file,
                                ' minus the closing </ENVELOPE>. A failure returns False, the only
                                ' explicit result of this function.
                                If Not SendMailForCBData(authenticationID, strvalue.ToString) Then
                                    Return False
                                End If
                                ' Exit For makes the file get written and sent once, even when
                                ' several ticked rows are PAC.
                                Exit For
                            Else
                                Continue For
                            End If
                        End If
                    Next
                End With
            End With
        Catch ex As Exception
            ' Any exception from the lookups, conversions, file or grid access is logged with the
            ' form as context, and the function then returns Nothing.
            ErrorToLog(ex, Me)
        Finally
            ' Runs on every exit, including the early Exit Function paths, so the writer is
            ' released whenever it was opened.
            If file IsNot Nothing Then file.Close()
        End Try
    End Function

End Class
