' Exports journal vouchers for the ticked rows of the transmit grid and hands each one to a
' database procedure for import, then removes from the grid the rows that report success. For each
' ticked client, one query returns a row per firm; each row gets the next voucher number from the
' series table, becomes a two-line text file, is sent by Ftptransfer and fetched into the ldoutput
' folder by FtpDownload, and is then passed to LD_ExecProcedure. The other handlers keep the
' menu's logo controls behind when the form is maximized, open help topics on F1, and open the
' client master editor on double-click after a role check. Option Compare Text makes the "="
' string tests here ignore case.
Option Compare Text

Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdJvTransfer_Click(sender As Object, e As EventArgs) Handles cmdJvTransfer.Click

        Dim iCommonClientNumber As Integer
        Dim Mydir As String, rowj As Integer
        Dim verdt As DataTable
        Dim cfileName As String, filepath As String
        Dim filepath1 As String, filePath2 As String
        Dim jvno As Integer, cFileName1 As String
        Dim Ebdt As String, item As Integer, exportdirectory As String
        Dim Ldt As String, cacforjvimport As String
        Dim filetrasnferpath As String
        Dim Objwriter As IO.StreamWriter = Nothing
        Dim lDoneRows As New Collections.Generic.List(Of Integer)
        Dim Convert As String
        Dim Cerror As String
        Dim clvalue As String = ""
        Dim lxmlTitles As Collections.ArrayList
        Dim ldt1 As DataTable
        Cerror = ""
        Ldt = ""
        cacforjvimport = ""
        lxmlTitles = New Collections.ArrayList
        exportdirectory = ""
        filepath1 = ""
        item = 0
        ' Only the first row's first column is tested. A Nothing value also compares equal to ""
        ' in Visual Basic, so an empty cell stops the transfer at once.
        If grVwTransmit.GetRowCellValue(0, grVwTransmit.Columns(0).FieldName) = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Nothing to Transfer", "ZENSATRO - " & Me.Text)
            Exit Sub
        End If
        clvalue = ""
        ' This account fills the account field of each voucher's credit line. If tblparameter has
        ' no row, it stays "" and the credit line carries an empty account field.
        clvalue = clvalue & "Select tblparameter.cacforjvimport as cacforjvimport from tblparameter "
        ldt1 = GetDataTable(clvalue)
        If Not ldt1 Is Nothing Then
            If ldt1.Rows.Count > 0 Then
                cacforjvimport = ldt1.Rows(0).Item("cacforjvimport").ToString
            End If
        End If

        Try
            ' Mydir is the ldoutput folder under the apexhome environment variable, and
            ' FtpDownload writes the returned file there.
            filetrasnferpath = Environ("apexhome")
            Mydir = filetrasnferpath & "\ldoutput"

            ' The scan stops at the first row whose first column is blank, so any rows after it
            ' are never sent.
            For rowj = 0 To grVwTransmit.RowCount - 1
                If grVwTransmit.GetRowCellValue(rowj, grVwTransmit.Columns(0).FieldName).ToString.Trim = "" Then
                    Exit For
                End If
                ' Only rows whose CCHK1 cell equals 1 are exported.
                If grVwTransmit.GetRowCellValue(rowj, CCHK1) = 1 Then
                    filepath = ""
                    verdt = Nothing
                    ' The trimmed text is converted implicitly to Integer. A non-numeric value
                    ' raises an error, which the Catch below handles.
                    iCommonClientNumber = grVwTransmit.GetRowCellValue(rowj, "NCOMMONCLIENTNUMBER").ToString.Trim
                    verdt = Nothing
                    clvalue = ""
                    ' This looks up the LDOUTPUT directory object through the cmldlink database
                    ' link. When no row comes back, exportdirectory keeps its earlier value, which
                    ' starts as "" and then carries over between rows. It is passed to the
                    ' procedure as icfiledir.
                    clvalue = clvalue & "select directory_name as VALUE from dba_directories@cmldlink where dba_directories.directory_name='LDOUTPUT' and owner='SYS' "
                    verdt = GetDataTable(clvalue)
                    If Not verdt Is Nothing Then
                        If verdt.Rows.Count > 0 Then
                            exportdirectory = verdt.Rows(0).Item("VALUE").ToString.Trim
                        End If
                    End If
                    verdt = Nothing
                    clvalue = ""
                    ' The query joins the scheme, client master, DP bank and client detail tables
                    ' and returns one row per firm number. Each of those rows produces its own
                    ' voucher file and procedure call.
                    clvalue = clvalue & "SELECT TBLCLMAST.CCLIENTCODE,TBLJRGSPECIFIC.NSCHEMECHARGES, TBLJRGSPECIFIC.CEXCHANGE, TBLJRGSPECIFIC.CJVSERIESCODE, TBLJRGSPECIFIC.NJVNUMBER, "
                    clvalue = clvalue & "TBLJRGSPECIFIC.CNARRATION, to_char(TBLCLMAST.DTRANSMITDATE,'dd/mm/yyyy') as DTRANSMITDATE ,TBLLDCLDPBANK.CBRANCHCODE,TBLLDCLDETAILS.COWNCODE,TBLJRGSPECIFIC.CFIRMNUMBER "
                    clvalue = clvalue & "FROM TBLJRGSPECIFIC,TBLCLMAST,TBLLDCLDPBANK,TBLLDCLDETAILS "
                    clvalue = clvalue & "WHERE TBLJRGSPECIFIC.NCOMMONCLIENTNUMBER=" & iCommonClientNumber & " "
                    clvalue = clvalue & "AND TBLCLMAST.NCOMMONCLIENTNUMBER=" & iCommonClientNumber & " "
                    clvalue = clvalue & "AND TBLJRGSPECIFIC.NCOMMONCLIENTNUMBER=TBLCLMAST.NCOMMONCLIENTNUMBER "
                    clvalue = clvalue & "AND TBLJRGSPECIFIC.NCOMMONCLIENTNUMBER=TBLLDCLDPBANK.NCOMMONCLIENTNUMBER "
                    clvalue = clvalue & "and TBLJRGSPECIFIC.cfirmnumber=TBLLDCLDPBANK.cfirmnumber "
                    clvalue = clvalue & "and TBLJRGSPECIFIC.cfirmnumber=TBLLDCLDETAILS.cfirmnumber "
                    clvalue = clvalue & "AND TBLLDCLDPBANK.NCOMMONCLIENTNUMBER=" & iCommonClientNumber & " "
                    clvalue = clvalue & "AND TBLLDCLDETAILS.NCOMMONCLIENTNUMBER=" & iCommonClientNumber & " "
                    verdt = GetDataTable(clvalue)
                    If Not verdt Is Nothing Then
                        If verdt.Rows.Count > 0 Then
                            For item = 0 To verdt.Rows.Count - 1
                                Ebdt = verdt.Rows(item).Item("CJVSERIESCODE").ToString.Trim
                                Ldt = verdt.Rows(item).Item("CFIRMNUMBER").ToString.Trim
                                ' The file name is built from "JV", the client code and the firm.
                                ' For example, client code "A100" with firm "2" gives
                                ' "JVA1002.txt". cfileName and filepath1 take the client code from
                                ' the query, while filepath takes it from the grid.
                                cfileName = "JV" & verdt.Rows(item).Item("CCLIENTCODE").ToString.Trim & Ldt & ".txt"
                                filepath1 = gcLocalOutPutFolder & "JV" & verdt.Rows(item).Item("CCLIENTCODE").ToString.Trim & Ldt & ".txt"
                                filepath = gcLocalOutPutFolder & "JV" & grVwTransmit.GetRowCellValue(rowj, "CCLIENTCODE").ToString.Trim & Ldt & ".txt"
                                If IO.File.Exists(filepath) Then
                                    Kill(filepath)
                                End If
                                clvalue = ""
                                ' The next voucher number is the series' last number plus 1,
                                ' left-padded with zeros to seven digits: a last number of 41
                                ' gives "0000042". Storing it in the Integer jvno drops the zeros,
                                ' so the lines below pad it again. No matching series row gives 1.
                                ' A Nothing result leaves jvno at its previous value.
                                clvalue = clvalue & "SELECT LPAD(SERIESTAG.LASTSERIESNO+1,7,0) AS JVNUMBER FROM LDBO.SERIESTAG@CMLDLINK "
                                clvalue = clvalue & "WHERE SERIESTAG.SERIESCODE='" & Ebdt.Replace("'", "''") & "' AND SERIESTAG.SERIESTAG='JV' "
                                clvalue = clvalue & "AND  SERIESTAG.FIRMNUMBER='" & Ldt.Replace("'", "''") & "' "
                                ldt1 = GetDataTable(clvalue)
                                If Not ldt1 Is Nothing Then
                                    If ldt1.Rows.Count > 0 Then
                                        jvno = ldt1.Rows(0).Item("JVNUMBER").ToString.Trim
                                    Else
                                        jvno = 1
                                    End If
                                End If
                                ldt1 = Nothing
                                ' The file is opened with append set to False, so any earlier file
                                ' is overwritten. It uses the system default ANSI encoding.
                                Objwriter = New IO.StreamWriter(gcLocalOutPutFolder & "\" & cfileName, False, System.Text.Encoding.Default)
                                Convert = ""
                                ' The voucher id is "JV", then the series code padded to 5
                                ' characters, then the number padded to 7. For example, series
                                ' "GEN" and number 42 give "JVGEN  0000042". The "000.00" format
                                ' writes 12.5 as "012.50". The credit line posts this amount to
                                ' the parameter account.
                                Convert = Convert & "JV" & Ebdt.PadRight(5, " "c) & jvno.ToString.PadLeft(7, "0"c) & "|"
                                Convert = Convert & verdt.Rows(item).Item("DTRANSMITDATE") + "|"
                                Convert = Convert & verdt.Rows(item).Item("CEXCHANGE").ToString.Trim & "|"
                                Convert = Convert & "0|"
                                Convert = Convert & "|"
                                Convert = Convert & verdt.Rows(item).Item("CBRANCHCODE").ToString.Trim & "|"
                                Convert = Convert & "N|"
                                Convert = Convert & cacforjvimport & "|"
                                Convert = Convert & Format(verdt.Rows(item).Item("NSCHEMECHARGES"), "000.00") & "|"
                                Convert = Convert & "Cr|"
                                Convert = Convert & UCase(verdt.Rows(item).Item("CNARRATION").ToString) & "|"
                                Convert = Convert & "|||10|0|0"
                                Objwriter.WriteLine(Convert)
                                Convert = ""
                                ' The second line repeats the first, but posts the same amount as
                                ' a debit to COWNCODE. The file therefore always holds one
                                ' balanced credit/debit pair.
                                Convert = Convert & "JV" & Ebdt.PadRight(5, " "c) & jvno.ToString.PadLeft(7, "0"c) & "|"
                                Convert = Convert & verdt.Rows(item).Item("DTRANSMITDATE") + "|"
                                Convert = Convert & verdt.Rows(item).Item("CEXCHANGE").ToString.Trim & "|"
                                Convert = Convert & "0|"
                                Convert = Convert & "|"
                                Convert = Convert & verdt.Rows(item).Item("CBRANCHCODE").ToString.Trim & "|"
                                Convert = Convert & "N|"
                                Convert = Convert & verdt.Rows(item).Item("COWNCODE").ToString.Trim & "|"
                                Convert = Convert & Format(verdt.Rows(item).Item("NSCHEMECHARGES"), "000.00") & "|"
                                Convert = Convert & "Dr|"
                                Convert = Convert & UCase(verdt.Rows(item).Item("CNARRATION").ToString) & "|"
                                Convert = Convert & "|||10|0|0"
                                Objwriter.WriteLine(Convert)
                                Objwriter.Close()
                                ' After this, filepath points at the local file just written, so
                                ' the Kill on success deletes that file.
                                filepath = filepath1
                                ' filePath2 uses the grid's client code and firm without the "JV"
                                ' prefix. Any existing copy in Mydir is removed before the
                                ' transfer.
                                filePath2 = Mydir & "\" & grVwTransmit.GetRowCellValue(rowj, "CCLIENTCODE").ToString.Trim & Ldt & ".txt"
                                If IO.File.Exists(filePath2) Then
                                    Kill(filePath2)
                                End If
                                ' If either the upload or the download fails, the whole handler is
                                ' left. The Finally block still runs, so rows that already
                                ' succeeded are removed from the grid.
                                If Ftptransfer(gcLocalOutPutFolder, "\" & cfileName) = False Then
                                    Exit Sub
                                End If
                                If FtpDownload(Mydir, cfileName) = False Then
                                    Exit Sub
                                End If
                                ' The procedure receives this file name without the "JV" prefix,
                                ' together with the directory name found earlier.
                                cFileName1 = grVwTransmit.GetRowCellValue(rowj, "CCLIENTCODE").ToString.Trim & Ldt & ".txt"
                                lxmlTitles = New Collections.ArrayList
                                With lxmlTitles
                                    ' Each parameter is one string with fields separated by ¥: the
                                    ' name, then O or I, then C or N, then the value. oresult is
                                    ' the only O entry and has no value.
                                    .Add("oresult¥O¥C¥")
                                    .Add("icclientcode¥I¥C¥" & grVwTransmit.GetRowCellValue(rowj, "CCLIENTCODE").ToString)
                                    .Add("incommonclientnumber¥I¥N¥" & grVwTransmit.GetRowCellValue(rowj, "NCOMMONCLIENTNUMBER").ToString)
                                    .Add("icfirmcode¥I¥C¥" & Ldt)
                                    .Add("icfinancialyear¥I¥C¥" & gcFinancialyear)
                                    .Add("icfilename¥I¥C¥" & cFileName1)
                                    .Add("icfiledir¥I¥C¥" & exportdirectory)
                                End With
                                ' The first two characters of the returned string are a status
                                ' code, and the rest is the message shown to the user. A "99"
                                ' status counts as success.
                                Cerror = LD_ExecProcedure("ZENSATRO.SP_CCMTOLDJVIMPORT", lxmlTitles, gcUserId, gcUserPass, gcDataString(0), 1)
                                DevExpress.XtraEditors.XtraMessageBox.Show(Mid(Cerror, 3) & " for firm " & Ldt, "ZENSATRO - " & Me.Text)
                                If Cerror.ToString.Substring(0, 2) = "99" Then
                                    ' A row can succeed for several firms, but its index is stored
                                    ' only once.
                                    If Not lDoneRows.Contains(rowj) Then lDoneRows.Add(rowj)
                                    Kill(filePath2)
                                    Kill(filepath)
                                End If
                            Next
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
            Exit Sub
        Finally
            ' This closes a writer left open when an exception interrupts writing. Calling Close
            ' on a StreamWriter that is already closed raises no error.
            If Objwriter IsNot Nothing Then Objwriter.Close()
            ' Indexes are added in ascending order, so deleting from the end backwards keeps the
            ' positions of the rows still to delete from shifting.
            For rowj = lDoneRows.Count - 1 To 0 Step -1
                grVwTransmit.DeleteRow(lDoneRows(rowj))
            Next
        End Try

    End Sub
    Private Sub frmClientTransmit_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' When the form is maximized, the menu form's logo and motto controls are pushed behind
        ' the other controls.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If

    End Sub
    ''' <summary>
    ''' F1 on either control opens a help topic, chosen by ID, from ZENSATRO.chm in the application
    ''' start folder. The control is identified by its late-bound Name property.
    ''' </summary>
    Private Sub leAcctType_KeyDown(sender As Object, e As KeyEventArgs) Handles leAcctType.KeyDown, nchkTransmitAll.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.F1
                    Select Case sender.name
                        Case "leAcctType"
                            Call Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1384")
                        Case "nchkTransmitAll"
                            Call Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1385")
                    End Select
            End Select

        Catch ex As Exception
            CatchOperations(ex, Me)
            Exit Sub
        End Try

    End Sub
    Private Sub grVwTransmit_DoubleClick(sender As Object, e As EventArgs) Handles grVwTransmit.DoubleClick
        Dim ldFrmClientMaster As FrmClientMaster_New
        ' A negative handle means no data row is focused, so there is nothing to edit.
        If grVwTransmit.FocusedRowHandle < 0 Then Exit Sub
        If Not grVwTransmit.GetRowCellValue(grVwTransmit.FocusedRowHandle, "CCLIENTCODE").ToString.Trim = "" Then
            ' The user needs the CLMASTEDITINTRANSMIT role. The focused client and account type
            ' are then copied into shared variables before the editor form is created.
            If Not Checkrole("CLMASTEDITINTRANSMIT", "Client Master Edit In Transmit") Then Exit Sub
            gcClmastOption = ""
            pcAccounttype = leAcctType.Text
            Pcommonclientnumber = grVwTransmit.GetRowCellValue(grVwTransmit.FocusedRowHandle, "NCOMMONCLIENTNUMBER")
            PcClientCode = grVwTransmit.GetRowCellValue(grVwTransmit.FocusedRowHandle, "CCLIENTCODE").ToString.Trim
            pnAccounttype = leAcctType.EditValue
            ldFrmClientMaster = New FrmClientMaster_New
            ' The editor opens modally, and it is disposed only after the user closes it.
            ldFrmClientMaster.ShowDialog(Me)
            ldFrmClientMaster.Dispose()
        End If

    End Sub
End Class
