' Loads this report's print layout settings from plain-text files under PubDirectoryPath and
' applies them when rows print. subprintarea reads a numbered settings file into shared flag
' fields and caption strings, then fills dtPrintDtl and dtBRIMELINRemain from two more files. It
' then calls subprintareapre, which loads 21 zero/one switches into ht_calval. The row BeforePrint
' handler reloads those switches and uses three of them, with the address cell, to decide whether
' the row prints. Option Compare Text makes string comparisons such as the "True" test ignore
' letter case, and any exception ends the current method and is logged with a line number taken
' from the stack trace.
Option Compare Text

Imports WindowsApplication1.ClsMain.Temp

Partial Public Class RptElmevexWelcome
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Any exception stops this method where it occurs, so later files and the call to
    ''' subprintareapre are skipped, while fields already set keep their new values.
    ''' </summary>
    Private Sub subprintarea()
        Dim chk As Integer
        Try

            Dim i As Integer = 0
            Dim strfile As String
            Dim temp As String = ""
            Dim f1, f2, f3, f4 As String
            Dim r1, r2, r3 As String
            ' Only the three footer captions are reset before reading; c1line to c4line and the
            ' other captions keep earlier values when their record is absent or has too few
            ' pieces.
            c5line = String.Empty
            c6line = String.Empty
            c12line = String.Empty

            ' The firm number read from the report label picks the firm-specific file names below.
            Dim xfirmno As String = xrlblfirmno.Text.ToString.Trim
            ' When this setting is "True" in any letter case, the shared file under gcsPHC is
            ' used; otherwise the file name carries the firm number.
            If _Print_User_Sys(16) = "True" Then
                strfile = PubDirectoryPath & gcsPHC & gcsPHC_CREDIT_VCHR & ".txt"
            Else
                strfile = PubDirectoryPath & "\" & gcsPHC_CREDIT_VCHR & xfirmno & ".txt"
            End If

            If System.IO.File.Exists(strfile) = True Then
                Using objReader As System.IO.StreamReader = System.IO.File.OpenText(strfile)

                    Do While True
                        temp = objReader.ReadLine()
                        If Not temp Is Nothing Then
                            ' Reading stops at the footer marker. An empty line makes the record
                            ' number comparison throw, which jumps to the Catch, so the share and
                            ' remain files are then not loaded.
                            If temp.StartsWith(LNC & "FOOTER" & RNC) Then
                                Exit Do
                            End If
                            If Not temp Is Nothing Then
                                Dim stringSeparators() As String = {","}
                                Dim result() As String
                                ' Each line holds a record number, an integer flag and an optional
                                ' text field; for example "1,1,Head|Sub|Third" sets mnerbdy to 1,
                                ' c1line to Head, c7line to Sub and c9line to Third.
                                result = temp.Split(stringSeparators, StringSplitOptions.None)
                                ' The trimmed number is compared as a number, so " 1" and "1" both
                                ' match; CInt on field 1 throws for non-numeric text, which ends
                                ' loading in the Catch.
                                If result(0).ToString.Trim = 1 Then
                                    mnerbdy = CInt(result(1).ToString)
                                    Dim lineone As String() = result(2).ToString.Split(CChar("|"))
                                    c1line = lineone(0).ToString
                                    ' One piece sets only c1line and leaves c7line and c9line as
                                    ' they were; four or more pieces also set c1line alone,
                                    ' because neither length branch matches.
                                    If lineone.Length = 2 Then
                                        c7line = lineone(1).ToString
                                    ElseIf lineone.Length = 3 Then
                                        c7line = lineone(1).ToString
                                        c9line = lineone(2).ToString
                                    End If
                                ElseIf result(0).ToString.Trim = 2 Then
                                    mnndispbir = CInt(result(1).ToString)
                                    Dim lineone_1 As String() = result(2).ToString.Split(CChar("|"))
                                    c2line = lineone_1(0).ToString
                                    If lineone_1.Length = 2 Then
                                        c8line = lineone_1(1).ToString
                                    ElseIf lineone_1.Length = 3 Then
                                        c8line = lineone_1(1).ToString
                                        c10line = lineone_1(2).ToString
                                    End If
                                ElseIf result(0).ToString.Trim = 3 Then
                                    mnerbdy2 = CInt(result(1).ToString)
                                    Dim lineone_2 As String() = result(2).ToString.Split(CChar("|"))
                                    c3line = lineone_2(0).ToString
                                    If lineone_2.Length = 2 Then
                                        c11line = lineone_2(1).ToString
                                    ElseIf lineone_2.Length = 3 Then
                                        c11line = lineone_2(1).ToString
                                        c13line = lineone_2(2).ToString
                                    End If
                                ElseIf result(0).ToString.Trim = 4 Then
                                    ' Records 4 to 20 carry only a flag in field 1; any further
                                    ' fields are ignored.
                                    mnitemheader = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 5 Then
                                    mndtlhead = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 6 Then
                                    mnitemhead = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 7 Then
                                    mndtlimg1 = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 8 Then
                                    mndtlimg2 = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 9 Then
                                    mndtlfooter = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 10 Then
                                    mnNetamtbrok = CInt(result(1).ToString)
                                    ' Record 10 keeps its text whole without splitting on "|", and
                                    ' it needs a third field or the index throws.
                                    c4line = result(2).ToString
                                ElseIf result(0).ToString.Trim = 11 Then
                                    mnFooterInfor = CInt(result(1).ToString)

                                    Dim linenine As String() = result(2).ToString.Split(CChar("|"))
                                    ' Footer pieces go to c5line, c6line and c12line, which were
                                    ' cleared above, so missing pieces stay empty rather than
                                    ' keeping older text.
                                    c5line = linenine(0).ToString
                                    If linenine.Length = 2 Then
                                        c6line = linenine(1).ToString
                                    ElseIf linenine.Length = 3 Then
                                        c6line = linenine(1).ToString
                                        c12line = linenine(2).ToString
                                    End If
                                ElseIf result(0).ToString.Trim = 12 Then
                                    mnLIMG2 = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 13 Then
                                    mnAmountAdd = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 14 Then
                                    mnTcom_Chk = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 15 Then
                                    mnCom_bRef = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 16 Then
                                    mnJobbrok = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 17 Then
                                    mnDelbrok = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 18 Then
                                    mnDeribrok = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 19 Then
                                    mnsegment = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 20 Then
                                    mnHead = CInt(result(1).ToString)
                                ElseIf result(0).ToString.Trim = 21 Then
                                    mnnegg = CInt(result(1).ToString)
                                    ' The third field is optional; Val reads its leading number
                                    ' and gives 0 for text, so "21,1,5x" sets mnnegg to 1 and
                                    ' mnneggval to 5.
                                    If result.Length > 2 Then mnneggval = CInt(Val(result(2).ToString().Trim()))
                                ElseIf result(0).ToString.Trim = 22 Then
                                    mnminus = CInt(result(1).ToString)
                                    If result.Length > 2 Then mnminusval = CInt(Val(result(2).ToString().Trim()))
                                End If
                            End If
                        Else
                            Exit Do
                        End If
                    Loop
                End Using
            Else
                ' Without the file only the flags up to mnTcom_Chk are zeroed; mnCom_bRef through
                ' mnminus, mnneggval, mnminusval and all captions keep what they held.
                mnerbdy = 0 : mnndispbir = 0 : mnerbdy2 = 0 : mnitemheader = 0 : mndtlhead = 0 : mnitemhead = 0 : mndtlimg1 = 0 : mndtlimg2 = 0 : mndtlfooter = 0 : mnNetamtbrok = 0 : mnFooterInfor = 0 : mnLIMG2 = 0 : mnAmountAdd = 0 : mnTcom_Chk = 0

            End If


            ' The share file path follows the same shared-or-firm rule.
            If _Print_User_Sys(16) = "True" Then
                strfile = PubDirectoryPath & gcsPHC & gcsPHC_CREDIT_VCHR_SHARE & ".txt"
            Else
                strfile = PubDirectoryPath & "\" & gcsPHC_CREDIT_VCHR_SHARE & xfirmno & ".txt"
            End If


            ' Columns are rebuilt on every call, so the table always has these four string columns
            ' in this order, matching the four values added per row.
            dtPrintDtl.Rows.Clear()
            dtPrintDtl.Columns.Clear()
            Dim dccolprt As DataColumn = dtPrintDtl.Columns.Add("dccolprt", GetType(String))
            Dim c13 As DataColumn = dtPrintDtl.Columns.Add("Cell13", GetType(String))
            Dim c14 As DataColumn = dtPrintDtl.Columns.Add("Cell14", GetType(String))
            dtPrintDtl.Columns.Add("Cell15", GetType(String))

            If System.IO.File.Exists(strfile) = True Then
                Using objReader As System.IO.StreamReader = System.IO.File.OpenText(strfile)

                    Do While True
                        temp = objReader.ReadLine()
                        If Not temp Is Nothing Then
                            ' A line starting with LNC1 ends the list; an empty line makes
                            ' Substring throw, sending control to the Catch with the remaining
                            ' file unread.
                            If temp.Substring(0, 1) = LNC1 Then
                                Exit Do
                            End If
                            If Not temp Is Nothing Then
                                Dim stringSeparators() As String = {","}
                                Dim result() As String
                                result = temp.Split(stringSeparators, StringSplitOptions.None)
                                ' Lines numbered 1 to 3 (exact text, not trimmed) drop the number
                                ' and use the next fields; "1,A,B,C,D" adds A, B, C, D, and a
                                ' numbered line with five fields that are all blank is skipped.
                                If result(0) = "1" Or result(0) = "2" Or result(0) = "3" Then
                                    f1 = result(1)
                                    f2 = result(2)
                                    f3 = result(3)
                                    ' f4 is set only when the line has exactly five fields;
                                    ' otherwise it carries over from the previous row, or is
                                    ' Nothing for the first.
                                    If result.Length = 5 Then
                                        If result(1).ToString.Trim = "" And result(2).ToString.Trim = "" And _
                                           result(3).ToString.Trim = "" And result(4).ToString.Trim = "" Then
                                            Continue Do
                                        Else
                                            f4 = result(4)
                                        End If
                                    End If
                                Else
                                    ' Any other line is taken as four columns from its start and
                                    ' must have at least four fields, else indexing throws into
                                    ' the Catch.
                                    f1 = result(0)
                                    f2 = result(1)
                                    f3 = result(2)
                                    f4 = result(3)
                                End If
                                dtPrintDtl.Rows.Add(f1, f2, f3, f4)
                            End If
                        Else
                            Exit Do
                        End If
                    Loop
                End Using
            Else
                ' A single blank row keeps the table non-empty when the file is missing.
                dtPrintDtl.Rows.Add("", "", "", "")
            End If


            If _Print_User_Sys(16) = "True" Then
                strfile = PubDirectoryPath & gcsPHC & gcsPHCR_CREDIT_VCHR & ".txt"
            Else
                strfile = PubDirectoryPath & "\" & gcsPHCR_CREDIT_VCHR & xfirmno & ".txt"
            End If


            ' The remain table follows the same pattern with three columns: lines numbered 1 to 4
            ' drop their number, r3 is set only with exactly four fields, and a numbered line
            ' whose three values are all blank is skipped.
            dtBRIMELINRemain.Rows.Clear()
            dtBRIMELINRemain.Columns.Clear()
            Dim c17 As DataColumn = dtBRIMELINRemain.Columns.Add("Cell17", GetType(String))
            Dim c18 As DataColumn = dtBRIMELINRemain.Columns.Add("Cell18", GetType(String))
            dtBRIMELINRemain.Columns.Add("Cell19", GetType(String))

            If System.IO.File.Exists(strfile) = True Then
                Using objReader As System.IO.StreamReader = System.IO.File.OpenText(strfile)

                    Do While True
                        temp = objReader.ReadLine()
                        If Not temp Is Nothing Then
                            If temp.Substring(0, 1) = LNC1 Then
                                Exit Do
                            End If
                            If Not temp Is Nothing Then
                                Dim stringSeparators() As String = {","}
                                Dim result() As String
                                result = temp.Split(stringSeparators, StringSplitOptions.None)
                                If result(0) = "1" Or result(0) = "2" Or result(0) = "3" Or result(0) = "4" Then
                                    r1 = result(1)
                                    r2 = result(2)
                                    If result.Length = 4 Then
                                        If result(1).ToString.Trim = "" And result(2).ToString.Trim = "" And _
                                           result(3).ToString.Trim = "" Then
                                            Continue Do
                                        Else
                                            r3 = result(3)
                                        End If
                                    End If
                                Else
                                    ' Unnumbered lines need at least three fields, else indexing
                                    ' throws into the Catch.
                                    r1 = result(0)
                                    r2 = result(1)
                                    r3 = result(2)
                                End If
                                dtBRIMELINRemain.Rows.Add(r1, r2, r3)
                            End If
                        Else
                            Exit Do
                        End If
                    Loop
                End Using
            Else
                ' A single blank row stands in for the missing file so the table still has one
                ' row.
                dtBRIMELINRemain.Rows.Add("", "", "")
            End If

            ' The switches load last, after both tables, and only if no earlier step threw.
            subprintareapre()

        Catch ex As Exception
            ' The first "line N" in the stack trace supplies the number logged; with no match, or
            ' a match at position 0, chk stays 0.
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line \d+", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) = True Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line \d+", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    chk = CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value)
                End If
            End If
            ClsMain.LogError(chk, ex.Message, MyBase.Name, System.Reflection.MethodBase.GetCurrentMethod().Name, PubLogStatus, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each call rebuilds ht_calval as 21 entries of 0 at indexes 0 to 20, then overwrites entries
    ''' from the switch file by line position.
    ''' </summary>
    Private Sub subprintareapre()
        Dim chk As Integer
        Try
            Dim i As Integer = 0
            Dim strfile As String
            Dim temp As String

            Dim xfirmno As String = xrlblfirmno.Text.ToString.Trim

            ht_calval.Clear()
            Dim iHash As Integer
            For i = 0 To 20
                iHash = ht_calval.Add(0)
            Next

            If _Print_User_Sys(16) = "True" Then
                strfile = PubDirectoryPath & gcsPHC & gcsPHCC_CREDIT_VCHR_SET & ".txt"
            Else
                strfile = PubDirectoryPath & "\" & gcsPHCC_CREDIT_VCHR_SET & xfirmno & ".txt"
            End If

            ' If the firm-specific file is missing, the shared file under gcsPHC is tried instead.
            If System.IO.File.Exists(strfile) = False Then strfile = PubDirectoryPath & gcsPHC & gcsPHCC_CREDIT_VCHR_SET & ".txt" '--Default Location
            If System.IO.File.Exists(strfile) = True Then
                i = 0
                Using objReader As System.IO.StreamReader = System.IO.File.OpenText(strfile)

                    Do While True
                        temp = objReader.ReadLine()
                        If Not temp Is Nothing Then
                            If temp.Substring(0, 1) = LNC1 Then
                                Exit Do
                            End If
                            If Not temp Is Nothing Then
                                ' Line i sets index i; only lines equal to 0 or 1 are stored, as
                                ' the string read, and others leave 0 but still advance i, so
                                ' lines "1", "2", "0" give index 0 = "1", index 1 = 0, index 2 =
                                ' "0". Non-numeric text throws on this comparison and stops
                                ' reading.
                                If temp = 0 Or temp = 1 Then
                                    ht_calval.Item(i) = temp
                                End If
                            End If
                            ' The index advances for every line, stored or not, so a switch's
                            ' meaning depends only on its line position.
                            i += 1
                        Else
                            Exit Do
                        End If
                    Loop
                End Using
            End If
        Catch ex As Exception
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line \d+", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) = True Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line \d+", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    chk = CInt(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value)
                End If
            End If
            ClsMain.LogError(chk, ex.Message, MyBase.Name, System.Reflection.MethodBase.GetCurrentMethod().Name, PubLogStatus, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both rows, and the switch file is read again each time either row is about to print.
    ''' </summary>
    Private Sub XrTableRow2_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrTableRow2.BeforePrint, XrTableRow24.BeforePrint
        subprintareapre()
        ' Or evaluates both sides; the row is hidden when the address cell is blank or switches
        ' 10, 11 and 12 are all 1.
        If XrTableCellAdd1.Text.ToString.Trim = String.Empty Or (ht_calval.Item(10) = 1 And ht_calval.Item(11) = 1 And _
                                                                 ht_calval.Item(12) = 1) Then
            e.Cancel = True
        Else
            ' Example: ": Main St :" loses its outer colons here, leaving " Main St ", which the
            ' next line trims and prefixes to give "Add:Main St".
            XrTableCellAdd1.Text = XrTableCellAdd1.Text.ToString.Trim(":"c)
            XrTableCellAdd1.Text = "Add:" & XrTableCellAdd1.Text.Trim
            label2.Text = "Agent"
        End If
    End Sub


End Class
