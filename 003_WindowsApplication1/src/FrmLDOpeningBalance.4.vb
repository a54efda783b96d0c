' Exports the opening balances shown in the grid to delimited result files when Save is clicked.
' Debit (relation "K") and credit (relation "C") amounts are totalled from the bound table and
' displayed, then a "1_" detail file is written whatever the balance. Only when the two totals are
' equal are the "3_" description file and the "2_" entry file also written. Each file is handed to
' CreateWriter after it is closed. A log of the firm, file names and lookup texts is passed to
' ViewLog, whose result decides which message appears, and Option Compare Text makes
' string-to-string tests here case-insensitive.
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class FrmLDOpeningBalance
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Any exception in the handler, including failed file writes, numeric conversions or
        ' Substring calls, ends in the Catch block, so files already closed stay on disk but no
        ' message box is shown.
        Try

            Dim dtExpdetalsiraje As New DataTable
            dtExpdetalsiraje = grConOpeningBalance.DataSource

            Dim strFactureDet As String = ""


            ' One timestamp stem serves all three files of a save, so their names differ only by
            ' the 1_, 2_ or 3_ prefix.
            Dim ResultFileName = Format(Now, sNomenclatureResultFile) & "_Ldcr_"

            Dim FileName As String = "1_" & ResultFileName
            Dim filenameTotoFact As String = ""
            Dim xDesc As String = ""
            ' Takes iExchangeRate from the first exchange row whose cCcy starts with In_strCcy, in
            ' any case. If none matches, drccy is Nothing and its ToString calls in the balanced
            ' branch throw into the Catch block.
            Dim drccy = moDtExchange.AsEnumerable().Where(Function(p) p.Item("cCcy") Like In_strCcy & "*").Select(Function(p) p("iExchangeRate")).FirstOrDefault()

            Dim debittotal As Double = 0
            Dim credittotal As Double = 0
            ' Totals come from the bound DataTable, while the export loops read rows through the
            ' grid view. A row whose iMacEntryRelation is neither "K" nor "C" counts in neither
            ' total.
            Dim debitAmounts = dtExpdetalsiraje.AsEnumerable().Where(Function(p) p("iMacEntryRelation").ToString = "K").Select(Function(p) p("iFactureCum")).ToArray()
            Dim creditAmounts = dtExpdetalsiraje.AsEnumerable().Where(Function(p) p("iMacEntryRelation").ToString = "C").Select(Function(p) p("iFactureCum")).ToArray()
            For i As Integer = 0 To debitAmounts.Length - 1

                debittotal += debitAmounts(i)
            Next
            For i As Integer = 0 To creditAmounts.Length - 1

                credittotal += creditAmounts(i)
            Next


            ' The totals are displayed before any file is written, so they still show if the
            ' export later fails.
            cTxtDebitTotal.Text = debittotal
            cTxtCreditTotal.Text = credittotal
            ' False makes the writer overwrite an existing file of the same name rather than
            ' append to it.
            Using othWriter2 As New StreamWriter(gs_CurrentXP4Path & [Enum].GetName(GetType(ePARAMETRE), ePARAMETRE.RES_FOLDER) & "\" & FileName, False, System.Text.Encoding.Default)

            ' Only a row whose iFactureCum compares greater than "0" becomes a line, so a zero
            ' amount produces no line.
            For intLine As Integer = 0 To grVwOpeningBalance.RowCount - 1
                If grVwOpeningBalance.GetRowCellValue(intLine, "iFactureCum") > "0" Then
                    strFactureDet = strFactureDet & ChkcmbFirm.EditValue.ToString.Trim & sSeparator

                    strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iJalph").ToString.Trim & sSeparator
                    strFactureDet = strFactureDet & leexchange.Text.ToString.Trim & sSeparator

                    strFactureDet = strFactureDet & LeBranch.Text.ToString.Trim & sSeparator

                    strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iFactureCum") & sSeparator
                    strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "cType").ToString.Trim & sSeparator
                    strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iAccountRef").ToString.Trim & sSeparator
                    ' Keeps the first three characters of gs_CurrentCurrency, and a shorter value
                    ' throws ArgumentOutOfRangeException.
                    strFactureDet = strFactureDet & gs_CurrentCurrency.Substring(0, 3) & sSeparator
                    strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iFactTt").ToString.Trim & sSeparator
                    othWriter2.WriteLine(strFactureDet)
                    ' Reset so the next qualifying row starts a fresh line instead of appending to
                    ' this one.
                    strFactureDet = ""
                End If

            Next
            ' The end marker follows the rows, so a grid with no qualifying row still yields a
            ' file that holds only sFinFichierXML.
            othWriter2.WriteLine(sFinFichierXML)
            othWriter2.Close()
            End Using




            ' CreateWriter gets the path only after the Using block has closed the writer, so the
            ' file is complete on disk.
            Dim bCreated As Boolean = CreateWriter(gs_CurrentXP4Path & [Enum].GetName(GetType(ePARAMETRE), ePARAMETRE.RES_FOLDER) & "\" & FileName, Me)

            ' The comparison is exact. When it fails, xDesc and filenameTotoFact stay empty and
            ' the log below records empty names for those files.
            If debittotal = credittotal Then

                Dim iDescriptionId As String = ""
                Dim iDebit As String = ""
                Dim iCredit As String = ""
                Dim iJalph As String = ""

                strFactureDet = ""

                xDesc = "3_" & ResultFileName

                Using othWriterDesc As New StreamWriter(gs_CurrentXP4Path & [Enum].GetName(GetType(ePARAMETRE), ePARAMETRE.RES_FOLDER) & "\" & xDesc, False, System.Text.Encoding.Default)

                For intLine As Integer = 0 To grVwOpeningBalance.RowCount - 1
                    If grVwOpeningBalance.GetRowCellValue(intLine, "iFactureCum") > "0" Then
                        ' cType "Cl" marks a client row with the amount on the debit side. Any
                        ' other value is treated as a supplier with the amount as credit. In this
                        ' file only iJalph is written, and it is a double-quote character in both
                        ' branches.
                        If grVwOpeningBalance.GetRowCellValue(intLine, "cType") = "Cl" Then
                            iDescriptionId = sClientEn
                            iDebit = CStr(grVwOpeningBalance.GetRowCellValue(intLine, "iFactureCum"))
                            iCredit = "0"
                            iJalph = Chr(34)
                        Else
                            iDescriptionId = sFournisseurEn
                            iDebit = "0"
                            iCredit = CStr(grVwOpeningBalance.GetRowCellValue(intLine, "iFactureCum"))
                            iJalph = Chr(34)
                        End If
                        strFactureDet = strFactureDet & ChkcmbFirm.EditValue.ToString.Trim & sSeparator
                        strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iJalph").ToString & sSeparator

                        ' Now.Date is today at midnight, turned into text by VB's date conversion,
                        ' so its format follows the current culture.
                        strFactureDet = strFactureDet & Now.Date & sSeparator


                        ' sValidStruct, the LeBranch text, the leexchange text and iAccountRef are
                        ' joined with no separator between them, forming one field.
                        strFactureDet = strFactureDet & sValidStruct & LeBranch.Text & leexchange.Text & grVwOpeningBalance.GetRowCellValue(intLine, "iAccountRef").ToString & sSeparator
                        ' 1 plus the iFactTt text adds numerically in VB, so "41" gives 42.
                        ' Non-numeric text, or a sum above the Int16 range, throws into the Catch
                        ' block.
                        strFactureDet = strFactureDet & CType(Convert.ToInt16(1 + grVwOpeningBalance.GetRowCellValue(intLine, "iFactTt").ToString), Int32) & sSeparator
                        strFactureDet = strFactureDet & iJalph & sSeparator

                        ' Three sFormSep values and then sCustId are appended with no sSeparator
                        ' of their own.
                        strFactureDet = strFactureDet & sFormSep
                        strFactureDet = strFactureDet & sFormSep
                        strFactureDet = strFactureDet & sFormSep
                        strFactureDet = strFactureDet & sCustId

                        strFactureDet = strFactureDet & leexchange.Text & sSeparator
                        ' This field holds sClientIsoEn only when the looked-up exchange value's
                        ' text equals sClientEn, and otherwise it stays empty.
                        strFactureDet = strFactureDet & IIf(drccy.ToString = sClientEn, sClientIsoEn, String.Empty) & sSeparator

                        strFactureDet = strFactureDet & LeBranch.Text.ToString & sSeparator

                        strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iAccountRef").ToString & sSeparator
                        ' sConCode is likewise appended without a separator, directly before
                        ' iFactTt.
                        strFactureDet = strFactureDet & sConCode

                        strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iFactTt").ToString & sSeparator

                        othWriterDesc.WriteLine(strFactureDet)
                        strFactureDet = ""
                    End If

                Next
                othWriterDesc.WriteLine(sFinFichierXML)
                othWriterDesc.Close()
                End Using

                CreateWriter(gs_CurrentXP4Path & [Enum].GetName(GetType(ePARAMETRE), ePARAMETRE.RES_FOLDER) & "\" & xDesc, Me)
                filenameTotoFact = "2_" & ResultFileName
                Using othWriter As New StreamWriter(gs_CurrentXP4Path & [Enum].GetName(GetType(ePARAMETRE), ePARAMETRE.RES_FOLDER) & "\" & filenameTotoFact, False, System.Text.Encoding.Default)

                strFactureDet = ""
                ' Here the client/supplier split is worked out before the amount filter, but only
                ' rows that pass the filter are written.
                For intLine As Integer = 0 To grVwOpeningBalance.RowCount - 1

                    ' Example: a "Cl" row with iFactureCum 150 writes sClientEn, debit 150 and
                    ' credit 0, while any other type of 150 writes sFournisseurEn, debit 0 and
                    ' credit 150.
                    If grVwOpeningBalance.GetRowCellValue(intLine, "cType") = "Cl" Then
                        iDescriptionId = sClientEn
                        iDebit = CStr(grVwOpeningBalance.GetRowCellValue(intLine, "iFactureCum"))
                        iCredit = "0"
                        iJalph = Chr(34)
                    Else
                        iDescriptionId = sFournisseurEn
                        iDebit = "0"
                        iCredit = CStr(grVwOpeningBalance.GetRowCellValue(intLine, "iFactureCum"))
                        iJalph = Chr(34)
                    End If

                    If grVwOpeningBalance.GetRowCellValue(intLine, "iFactureCum") > "0" Then
                        strFactureDet = strFactureDet & ChkcmbFirm.EditValue.ToString.Trim & sSeparator

                        strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iJalph").ToString & sSeparator
                        strFactureDet = strFactureDet & Now.Date & sSeparator
                        strFactureDet = strFactureDet & sValidStruct & LeBranch.Text & leexchange.Text & grVwOpeningBalance.GetRowCellValue(intLine, "iAccountRef").ToString & sSeparator
                        strFactureDet = strFactureDet & CType(Convert.ToInt16(1 + grVwOpeningBalance.GetRowCellValue(intLine, "iFactTt").ToString), Int32) & sSeparator

                        strFactureDet = strFactureDet & iDescriptionId & sSeparator
                        strFactureDet = strFactureDet & iDebit & sSeparator
                        strFactureDet = strFactureDet & iCredit & sSeparator

                        strFactureDet = strFactureDet & sCustId
                        strFactureDet = strFactureDet & LeBranch.Text & sSeparator

                        ' iComp, dDocDate and lRate go in as raw cell values, untrimmed, unlike
                        ' most fields in the "1_" file.
                        strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iComp") & sSeparator
                        strFactureDet = strFactureDet & leexchange.Text & sSeparator
                        strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "dDocDate") & sSeparator
                        strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "lRate") & sSeparator

                        strFactureDet = strFactureDet & IIf(drccy.ToString = sClientEn, sClientIsoEn, String.Empty) & sSeparator
                        strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iAccountRef") & sSeparator
                        strFactureDet = strFactureDet & grVwOpeningBalance.GetRowCellValue(intLine, "iFactTt") & sSeparator

                        othWriter.WriteLine(strFactureDet)
                        strFactureDet = ""
                    End If
                Next

                othWriter.WriteLine(sFinFichierXML)
                othWriter.Close()
                End Using

                CreateWriter(gs_CurrentXP4Path & [Enum].GetName(GetType(ePARAMETRE), ePARAMETRE.RES_FOLDER) & "\" & filenameTotoFact, Me)
            End If


            ' The wait form is visible only while the log list is built and is closed again before
            ' ViewLog runs.
            WaitForm.Instance(sWaitFormShow, Me) = True
            Dim arrLOG As New ArrayList
            Dim strreturn As String = ""
            With arrLOG
                .Add("")
                .Add(sNomenclatureFirm & ChkcmbFirm.EditValue.ToString)
                .Add(sFile1 & FileName)
                ' On an unbalanced save these two names are still empty, because the 2_ and 3_
                ' files were not written.
                .Add(sFile2 & filenameTotoFact)
                .Add(sFile4 & xDesc)
                .Add(sBranchNom & leexchange.Text.ToString)
                .Add(sServiceNom & LeBranch.Text.ToString)
                .Add("")
            End With
            WaitForm.Instance(sWaitFormClose, Nothing) = False
            Dim strViewLog As String = ""
            strViewLog = ViewLog(sNomenclatureRepport & [Enum].GetName(GetType(eTypeOperation), eTypeOperation.LDOpeningBalances), arrLOG, CommonTreatment, sNomenclatureLog, ReportFolder(0), 1)

            ' ViewLog marks success by starting its result with sOkVbFormat. Any other start is
            ' shown as an error and ends the handler before the balance check, and a result under
            ' two characters throws into the Catch block.
            If strViewLog.Substring(0, 2) <> sOkVbFormat Then
                Dim rslt As DialogResult = XtraMessageBox.Show(strViewLog.Replace(sOkVbFormat, String.Empty), sError)

                Exit Sub
            End If

            ' The unbalanced warning comes only after the 1_ file and the log exist. A balanced
            ' save instead shows ViewLog's text with the sOkVbFormat marker removed.
            If debittotal <> credittotal Then
                Dim rsltBalance As DialogResult = XtraMessageBox.Show(sMsgDebitCreditNotBalanced, sError, MessageBoxButtons.OK)
            Else
                Dim rsltDone As DialogResult = XtraMessageBox.Show(strViewLog.Replace(sOkVbFormat, String.Empty), sError)
            End If


        Catch ex As Exception

            ' Exceptions are recorded through AddApplicationLog with this form as context, and the
            ' handler then returns quietly.
            AddApplicationLog(ex, Me)
        End Try
    End Sub
End Class
