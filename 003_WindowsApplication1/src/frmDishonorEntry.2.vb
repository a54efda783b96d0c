' Lets the user pick a firm and one of three cheque statuses, shows the matching clients in a
' grid, writes two CSV files of broker codes for those clients, and then calls a stored procedure
' to update the cheque status. Refresh runs one of three SQL queries, some across a database link,
' and binds the result to the grid, which enables Save. Save asks for confirmation, runs
' Generatefile, and calls the procedure only if lbFilesWritten shows that both files were written.
' Option Compare Text makes every string comparison in this class case-insensitive, including the
' checks on leOption.Text.
Option Compare Text
Imports DevExpress.XtraEditors

Public Class frmDishonorEntry
    ''' <summary>
    ''' Threshold read from tblparameter when "Cheque Uncleared" is refreshed; it is then placed
    ''' into the trade-date function call in that query.
    ''' </summary>
    Dim ndays As Integer = 0
    Dim nadddays As Integer = 0
    ''' <summary>
    ''' Generatefile sets this to False on entry and to True only after the second file is closed;
    ''' cmdSave_Click reads it to decide whether the status update may run.
    ''' </summary>
    Dim lbFilesWritten As Boolean = False
    Private Property loDataTable As Object
    ''' <summary>
    ''' Pressing Escape closes the form without the confirmation that cmdExit asks for.
    ''' </summary>
    Private Sub frmDishonorEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles MyClass.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the SQL for the chosen option, loads the rows into the grid, shows six columns and
    ''' enables Save. Each of the three queries returns the six columns the grid shows, so any new
    ''' option must alias its columns the same way.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim lcSQLString As String = ""
        Dim loDataTable As New DataTable
        Dim lcErrorField As String = ""
        Try
            ' Stops here when no option is chosen, so Save stays disabled until a refresh
            ' succeeds.
            If leOption.Text.Trim = "" Then
                XtraMessageBox.Show("Please select the option and then Refresh", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If
            If leOption.Text = "Cheque Bounce" Then
                lcSQLString = ""
                lcSQLString &= "select distinct  tblclmast.cclientcode as Client_Code , tblclmast.cclientname as Client_Name , "
                lcSQLString &= "tblstockspecific.cschemecode as Current_Scheme , tblbrokscheme.crevertcschemecode AS Return_Scheme , "
                lcSQLString &= " tblldcldetails.cterminalid as CTERMINALID , "
                lcSQLString &= " cRecChequenumber as CCHEQUENUMBER , cReversalChequenumber from "
                lcSQLString &= "( "
                ' The inner query pairs each reversal voucher P with the receipt row R for the
                ' same cheque, plus X, the receipt's voucher header, and P1, the reversal's own
                ' detail rows.
                lcSQLString &= "Select P.Cbdate as dReversaldate,  "
                lcSQLString &= "       P.Cboowncode as cBankcode,   "
                lcSQLString &= "       P.Cheque as cReversalChequenumber,  "
                lcSQLString &= "       P.Cbamount as nReversalamount,  "
                lcSQLString &= "       P.Cbnumber as cReversalVoucher,  "
                lcSQLString &= "       P1.Cboowncode as cReversalaccount,  "
                lcSQLString &= "       R.Cheque as cRecChequenumber,  "
                lcSQLString &= "       R.Cbcredit as nReceiptamount,     "
                lcSQLString &= "       R.Cbdate as dReceiptdate,     "
                lcSQLString &= "       R.Cboowncode as cAccountcode,  "
                lcSQLString &= "       R.Cbnumber as cReceiptvoucher,     "
                lcSQLString &= "       X.nAutoVouchernumber as nAutoVoucherFlag , "
                lcSQLString &= "       P.Firmnumber ,  "
                ' Takes the client code out of R.cbdesc4 as the text between "$:" and the first
                ' "]"; for "xx$:AB12]yy" the start is 3+2=5 and the length is 9-5=4, giving
                ' "AB12".
                lcSQLString &= "       substr(R.cbdesc4, "
                lcSQLString &= "              (instr(R.cbdesc4, '$:') + 2), "
                lcSQLString &= "              (instr(R.cbdesc4, ']') - "
                lcSQLString &= "              (instr(R.cbdesc4, '$:') + 2))) as cclientcode  "
                lcSQLString &= "     From Cashrpmain@cmldlink P     "
                lcSQLString &= "          Left Join Cashrepa@cmldlink R  "
                lcSQLString &= "               On R.Firmnumber = P.Firmnumber  and R.NFINANCIALYEAR = P.NFINANCIALYEAR  "
                ' P.Cheque carries a two-character prefix, so characters 3 to 10 are compared with
                ' the receipt cheque; "R-12345678" matches a receipt cheque "12345678".
                lcSQLString &= "              And Trim(R.Cheque) = Trim(Substr(P.Cheque, 3, 8))     "
                lcSQLString &= "              And R.Recpay = 'R'     "
                lcSQLString &= "          Inner Join Cashrpmain@cmldlink X      "
                lcSQLString &= "               On R.Firmnumber=X.Firmnumber and R.NFINANCIALYEAR = X.NFINANCIALYEAR  "
                lcSQLString &= "              And R.Cbnumber=X.Cbnumber  And X.nAutoVouchernumber <> 0 "
                lcSQLString &= "          Left Join Cashrepa@cmldlink P1  "
                lcSQLString &= "               On P.Firmnumber = P1.Firmnumber and P.NFINANCIALYEAR = P1.NFINANCIALYEAR   "
                lcSQLString &= "              and P.Cbnumber = P1.Cbnumber  "
                ' The firm code is quoted through QuoteLiteral so that a single quote in it cannot
                ' end the literal.
                lcSQLString &= "      Where P.Firmnumber = '" & QuoteLiteral(Me.lefirm.EditValue) & "'  "
                ' Uses the first four characters of gcFinancialyear as a number, so that global
                ' must be at least four characters long.
                lcSQLString &= "        and P.NFINANCIALYEAR = " & gcFinancialyear.Substring(0, 4)
                ' Only reversal vouchers whose cheque starts with "R-", whose amount does not
                ' exceed the receipt credit and whose bounce flag is set are counted.
                lcSQLString &= "        and Substr(P.Cheque, 1, 2) = 'R-'     "
                lcSQLString &= "        and P.Cbamount <= R.Cbcredit  "
                lcSQLString &= "        and P.nChequebounce!=0  "
                lcSQLString &= "        and P1.Cboowncode=R.Cboowncode  "
                ' The outer join links the bounced cheques to client, terminal, scheme and bank
                ' records by trimmed client code and cheque number, keeping only bank rows whose
                ' reversal flag is still 'N'.
                lcSQLString &= "       ) tbl  , tblldcldetails , tblclmast , tblstockspecific , tblbrokscheme ,tblutispecificbank "
                lcSQLString &= "        where tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber   "
                lcSQLString &= "        and tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber   "
                lcSQLString &= "        and tblclmast.ncommonclientnumber = tblutispecificbank.ncommonclientnumber "
                lcSQLString &= "        and tblutispecificbank.cchequenumber = tbl.cRecChequenumber "
                lcSQLString &= "        and tblstockspecific.cschemecode = tblbrokscheme.cschemecode  "
                lcSQLString &= "        and trim(tblclmast.cclientcode) = trim(tbl.cclientcode) "
                lcSQLString &= "        and tblldcldetails.cFirmnumber = tbl.Firmnumber "
                lcSQLString &= "        and tblutispecificbank.creversalbrokflag = 'N' "
                lcSQLString &= "        order by tblclmast.cclientcode "
            ElseIf leOption.Text = "Cheque Refundable" Then
                lcSQLString = ""
                ' Needs no linked tables: the bank record itself must carry the status 'Cheque
                ' Refundable', a reversal flag of 'N' and a cheque number other than '0'.
                lcSQLString &= " select distinct  "
                lcSQLString &= "    tblclmast.cclientcode            as Client_Code, "
                lcSQLString &= "    tblclmast.cclientname            as Client_Name, "
                lcSQLString &= "    tblstockspecific.cschemecode     as Current_Scheme, "
                lcSQLString &= "    tblbrokscheme.crevertcschemecode AS Return_Scheme, "
                lcSQLString &= "    tblldcldetails.cterminalid       as CTERMINALID , "
                lcSQLString &= "    tblutispecificbank.cchequenumber as CCHEQUENUMBER , "
                ' These two extra columns are returned but stay hidden, because the grid setup
                ' below first hides every column.
                lcSQLString &= "    tblutispecificbank.crecieptno , "
                lcSQLString &= "    tblutispecificbank.cdescription "
                lcSQLString &= " from tblldcldetails, tblclmast, tblstockspecific, tblbrokscheme, tblutispecificbank "
                lcSQLString &= " Where tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber "
                lcSQLString &= " and tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber "
                lcSQLString &= " and tblstockspecific.cschemecode = tblbrokscheme.cschemecode "
                lcSQLString &= " and tblclmast.ncommonclientnumber = tblutispecificbank.ncommonclientnumber "
                lcSQLString &= " and tblutispecificbank.cchequestatus = 'Cheque Refundable' "
                lcSQLString &= " and tblutispecificbank.creversalbrokflag = 'N' "
                lcSQLString &= " and  tblutispecificbank.cchequenumber <> '0' "
                lcSQLString &= " order by tblclmast.cclientcode "
            ElseIf leOption.Text = "Cheque Uncleared" Then
                lcSQLString = ""
                ' The day count is read first because the main query places it into its SQL text;
                ' if tblparameter has no rows, Rows(0) throws and the Catch handles it.
                lcSQLString &= " select ndays from tblparameter "
                loDataTable = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrorField)
                ndays = loDataTable.Rows(0).Item("NDAYS")
                lcSQLString = ""
                lcSQLString &= " select distinct  "
                lcSQLString &= "    tblclmast.cclientcode            as Client_Code, "
                lcSQLString &= "    tblclmast.cclientname            as Client_Name, "
                lcSQLString &= "    tblstockspecific.cschemecode     as Current_Scheme, "
                lcSQLString &= "    tblbrokscheme.crevertcschemecode AS Return_Scheme, "
                lcSQLString &= "    tblldcldetails.cterminalid       as CTERMINALID , "
                lcSQLString &= "    tblutispecificbank.cchequenumber as CCHEQUENUMBER  "
                lcSQLString &= "    from tblldcldetails, tblclmast, tblstockspecific, tblbrokscheme , "
                ' Joins each bank record to its receipt voucher in the linked cashmain table
                ' through crecieptno.
                lcSQLString &= "    tblutispecificbank ,ldbo.cashmain@cmldlink cashmain "
                lcSQLString &= "    where tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber "
                lcSQLString &= "    and tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber "
                lcSQLString &= "    and tblstockspecific.cschemecode = tblbrokscheme.cschemecode "
                lcSQLString &= "    and tblclmast.ncommonclientnumber = tblutispecificbank.ncommonclientnumber "
                lcSQLString &= "    and cashmain.cbnumber = tblutispecificbank.crecieptno "
                lcSQLString &= "    and tblutispecificbank.creversalbrokflag = 'N' "
                lcSQLString &= "    and  tblutispecificbank.cchequenumber <> '0' "
                ' Only vouchers with bankreco and nautovouchernumber both zero are kept, and only
                ' when the result of the linked fn_nexttradedate for the voucher date and ndays
                ' falls before today.
                lcSQLString &= "    and cashmain.bankreco = 0 "
                lcSQLString &= "    and cashmain.nautovouchernumber = 0 "
                lcSQLString &= "    and cashmain.NFINANCIALYEAR = " & gcFinancialyear.Substring(0, 4)
                lcSQLString &= "    and trunc(ldbo.fn_nexttradedate@cmldlink(cashmain.CBDATE,'" & ndays & "', 0)) < trunc(sysdate) "
                lcSQLString &= "    order by tblclmast.cclientcode "
            End If
            ' An empty lcSQLString reaches this call when the typed option matches none of the
            ' three names.
            loDataTable = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrorField)
            If loDataTable Is Nothing Then
                XtraMessageBox.Show("No details to Export for this Selected Option", "ZENSATRO - " & Me.Text)
                Me.leOption.Focus()
                Exit Sub
            End If
            GrconData.DataSource = loDataTable
            ' Hides every column the query returned and then shows the six known ones. The lookups
            ' use upper-case field names, so each query's aliases must come back in that form.
            For lnRowIndex = 0 To grvwdata.Columns.Count - 1
                grvwdata.Columns(lnRowIndex).Visible = False
            Next
            grvwdata.Columns("CLIENT_CODE").Visible = True
            grvwdata.Columns("CLIENT_CODE").Caption = "Client Code"
            grvwdata.Columns("CLIENT_NAME").Visible = True
            grvwdata.Columns("CLIENT_NAME").Caption = "Client Name"
            grvwdata.Columns("CURRENT_SCHEME").Visible = True
            grvwdata.Columns("CURRENT_SCHEME").Caption = "Current Scheme"
            grvwdata.Columns("RETURN_SCHEME").Visible = True
            grvwdata.Columns("RETURN_SCHEME").Caption = "Return Scheme"
            grvwdata.Columns("CTERMINALID").Visible = True
            grvwdata.Columns("CTERMINALID").Caption = "Terminal Code"
            grvwdata.Columns("CCHEQUENUMBER").Visible = True
            grvwdata.Columns("CCHEQUENUMBER").Caption = "Cheque Number"
            cmdSave.Enabled = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Writes two CSV files, delivery first and then jobbing, with one line for each broker-scheme
    ''' row found for each grid row. For every grid row it runs two lookups per file, one for BSE
    ''' group codes and one for NSE, keyed on the row's RETURN_SCHEME and the selected firm.
    ''' </summary>
    Private Sub Generatefile()
        Dim ldtbldeliverybCutpri As New DataTable
        Dim ldtbldeliverybuticm As New DataTable
        Dim ldtbljobbingcutpri As New DataTable
        Dim ldtjobbingbuticm As New DataTable
        Dim lcErrorField As String = ""
        Dim lcSQLstring As String
        Dim lctokendelivery As String = ""
        Dim outFile As System.IO.StreamWriter = Nothing
        Dim outFile1 As System.IO.StreamWriter = Nothing
        ' Cleared up front so that a cancelled dialog or an exception leaves the flag False and
        ' blocks the status update in cmdSave_Click.
        lbFilesWritten = False
        Try
            Dim lcreductionstring As String
            If leOption.Text = "Cheque Bounce" Then
                lctokendelivery = "ChequeBounce_"
            ElseIf leOption.Text = "Cheque Refundable" Then
                lctokendelivery = "ChequeRefundable_"
            ElseIf leOption.Text = "Cheque Uncleared" Then
                lctokendelivery = "ChequeUncleared_"
            End If
            ' The prefix comes from the option and the suffix from the time of day; "hh" is a
            ' 12-hour clock, and both files share the same hhmmss stamp.
            Dim lcdeliveryfilename As String = lctokendelivery & "BrokReduDeli" & TimeOfDay.ToString("hhmmss") & ".Csv"
            Dim lcjobbingfilename As String = lctokendelivery & "BrokReduJob" & TimeOfDay.ToString("hhmmss") & ".Csv"

            Dim loDataTable As New DataTable
            ' Reads back the table that cmdRefresh_Click bound, so Refresh must have run first.
            loDataTable = GrconData.DataSource

            'terminaldeliverybroker file Creation
            '*************************************
            '               Bse
            '*************************************
            SaveFileDialog1.FileName = lcdeliveryfilename
            ' Cancelling here leaves no file written and the flag stays False.
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            outFile = New System.IO.StreamWriter(SaveFileDialog1.FileName)

            For lnTerinalDeliveryIndex = 0 To loDataTable.Rows.Count - 1
                lcSQLstring = ""
                ' BSE lookup for delivery: the schemecode is trimmed on both sides of the compare,
                ' only group codes NM, C, OU and FS are allowed, and nprouctcode must be 0.
                lcSQLstring &= " select CDELIVERYBROKCODE , CEXCHCODE , CGROUPCODE  from tblbrokschemedel where TRIM(cschemecode) = '" & QuoteLiteral(loDataTable.Rows(lnTerinalDeliveryIndex)("RETURN_SCHEME").ToString.Trim) & "'  "
                lcSQLstring &= " AND cfirmnumber = '" & QuoteLiteral(Me.lefirm.EditValue.ToString.Trim) & "' "
                lcSQLstring &= " AND CEXCHCODE = 'BSE'"
                lcSQLstring &= " AND CGROUPCODE IN ('NM','C' ,'OU','FS')   and nprouctcode = 0 "
                ldtbldeliverybCutpri = LD_DataTable(lcSQLstring, gcUserId, gcUserPass, gcDataString(0), lcErrorField)
                'Nse Delivery
                lcSQLstring = ""
                lcSQLstring &= " select CDELIVERYBROKCODE , CEXCHCODE , CGROUPCODE  from tblbrokschemedel where TRIM(cschemecode) = '" & QuoteLiteral(loDataTable.Rows(lnTerinalDeliveryIndex)("RETURN_SCHEME").ToString.Trim) & "'  "
                lcSQLstring &= " AND cfirmnumber  = '" & QuoteLiteral(Me.lefirm.EditValue.ToString.Trim) & "' "
                lcSQLstring &= " AND CEXCHCODE = 'NSE' "
                ' The NSE lookup allows a different group set (NW, NN, OU, FS) and is otherwise
                ' the same as the BSE one.
                lcSQLstring &= " AND CGROUPCODE IN ('NW','NN','OU','FS')   and nprouctcode = 0 "
                ldtbldeliverybuticm = LD_DataTable(lcSQLstring, gcUserId, gcUserPass, gcDataString(0), lcErrorField)
                ' A row without a return scheme writes nothing, even though both lookups have
                ' already run for it.
                If loDataTable.Rows(lnTerinalDeliveryIndex)("RETURN_SCHEME").ToString.Trim <> "" Then
                    For lnDeliverySchemeCount = 0 To ldtbldeliverybCutpri.Rows.Count - 1
                        ' Builds a line of terminal, broker code, exchange, group, today's date as
                        ' dd/MM/yyyy, 0, and "Y~" with the cheque number, ending in a comma; for
                        ' example "T1,B1,BSE,NM,today's date,0,Y~123456,".
                        lcreductionstring = loDataTable.Rows(lnTerinalDeliveryIndex)("CTERMINALID") & ","
                        lcreductionstring &= Trim(ldtbldeliverybCutpri.Rows(lnDeliverySchemeCount)("CDELIVERYBROKCODE")) & ","
                        lcreductionstring &= Trim(ldtbldeliverybCutpri.Rows(lnDeliverySchemeCount)("CEXCHCODE")) & ","
                        lcreductionstring &= Trim(ldtbldeliverybCutpri.Rows(lnDeliverySchemeCount)("CGROUPCODE")) & ","
                        lcreductionstring &= Now.Date.ToString("dd/MM/yyyy") & ","
                        lcreductionstring &= "0" & ","
                        lcreductionstring &= "Y" & "~" & loDataTable.Rows(lnTerinalDeliveryIndex)("CCHEQUENUMBER") & ","
                        outFile.WriteLine(lcreductionstring)
                    Next
                End If
                If loDataTable.Rows(lnTerinalDeliveryIndex)("RETURN_SCHEME").ToString.Trim <> "" Then
                    For lnDeliverySchemeCount = 0 To ldtbldeliverybuticm.Rows.Count - 1
                        lcreductionstring = loDataTable.Rows(lnTerinalDeliveryIndex)("CTERMINALID") & ","
                        lcreductionstring &= Trim(ldtbldeliverybuticm.Rows(lnDeliverySchemeCount)("CDELIVERYBROKCODE")) & ","
                        lcreductionstring &= Trim(ldtbldeliverybuticm.Rows(lnDeliverySchemeCount)("CEXCHCODE")) & ","
                        lcreductionstring &= Trim(ldtbldeliverybuticm.Rows(lnDeliverySchemeCount)("CGROUPCODE")) & ","
                        lcreductionstring &= Now.Date.ToString("dd/MM/yyyy") & ","
                        lcreductionstring &= "0" & ","
                        lcreductionstring &= "Y" & "~" & loDataTable.Rows(lnTerinalDeliveryIndex)("CCHEQUENUMBER") & ","
                        outFile.WriteLine(lcreductionstring)
                    Next
                End If
            Next
            ' The delivery file is closed before the second dialog opens, so it stays on disk even
            ' if the jobbing dialog is then cancelled.
            outFile.Flush()
            outFile.Close()

            'terminaljobbingbroker file Creation
            SaveFileDialog1.FileName = lcjobbingfilename
            ' Cancelling the jobbing file exits with the flag still False, so the status update is
            ' skipped even though the delivery file exists.
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            outFile1 = New System.IO.StreamWriter(SaveFileDialog1.FileName)
            For lnTerinalJobbingIndex = 0 To loDataTable.Rows.Count - 1
                lcSQLstring = ""
                ' Same as the delivery lookups but reads CJOBBINGBROKCODE from tblbrokschemejob.
                lcSQLstring &= " select CJOBBINGBROKCODE , CEXCHCODE , CGROUPCODE  from tblbrokschemejob where TRIM(cschemecode) = '" & QuoteLiteral(loDataTable.Rows(lnTerinalJobbingIndex)("RETURN_SCHEME").ToString.Trim) & "' "
                lcSQLstring &= " AND cfirmnumber  = '" & QuoteLiteral(Me.lefirm.EditValue.ToString.Trim) & "' "
                lcSQLstring &= " AND CEXCHCODE = 'BSE'"
                lcSQLstring &= " AND CGROUPCODE IN ('NM','C' ,'OU','FS')   and nprouctcode = 0 "
                ldtbljobbingcutpri = LD_DataTable(lcSQLstring, gcUserId, gcUserPass, gcDataString(0), lcErrorField)

                'Nse Jobbing
                lcSQLstring = ""
                lcSQLstring &= " select CJOBBINGBROKCODE , CEXCHCODE , CGROUPCODE  from tblbrokschemejob where TRIM(cschemecode) = '" & QuoteLiteral(loDataTable.Rows(lnTerinalJobbingIndex)("RETURN_SCHEME").ToString.Trim) & "' "
                lcSQLstring &= " AND cfirmnumber  = '" & QuoteLiteral(Me.lefirm.EditValue.ToString.Trim) & "' "
                lcSQLstring &= " AND CEXCHCODE = 'NSE' "
                lcSQLstring &= " AND CGROUPCODE IN ('NW','NN','OU','FS')   and nprouctcode = 0 "
                ldtjobbingbuticm = LD_DataTable(lcSQLstring, gcUserId, gcUserPass, gcDataString(0), lcErrorField)

                If loDataTable.Rows(lnTerinalJobbingIndex)("RETURN_SCHEME").ToString.Trim <> "" Then
                    For lnJobbingSchemeCount = 0 To ldtbljobbingcutpri.Rows.Count - 1
                        lcreductionstring = loDataTable.Rows(lnTerinalJobbingIndex)("CTERMINALID") & ","
                        lcreductionstring &= Trim(ldtbljobbingcutpri.Rows(lnJobbingSchemeCount)("CJOBBINGBROKCODE")) & ","
                        lcreductionstring &= Trim(ldtbljobbingcutpri.Rows(lnJobbingSchemeCount)("CEXCHCODE")) & ","
                        lcreductionstring &= Trim(ldtbljobbingcutpri.Rows(lnJobbingSchemeCount)("CGROUPCODE")) & ","
                        lcreductionstring &= Now.Date.ToString("dd/MM/yyyy") & ","
                        lcreductionstring &= "0" & ","
                        lcreductionstring &= "Y" & "~" & loDataTable.Rows(lnTerinalJobbingIndex)("CCHEQUENUMBER") & ","
                        outFile1.WriteLine(lcreductionstring)
                    Next
                End If
                If loDataTable.Rows(lnTerinalJobbingIndex)("RETURN_SCHEME").ToString.Trim <> "" Then
                    For lnJobbingSchemeCount = 0 To ldtjobbingbuticm.Rows.Count - 1
                        lcreductionstring = loDataTable.Rows(lnTerinalJobbingIndex)("CTERMINALID") & ","
                        lcreductionstring &= Trim(ldtjobbingbuticm.Rows(lnJobbingSchemeCount)("CJOBBINGBROKCODE")) & ","
                        lcreductionstring &= Trim(ldtjobbingbuticm.Rows(lnJobbingSchemeCount)("CEXCHCODE")) & ","
                        lcreductionstring &= Trim(ldtjobbingbuticm.Rows(lnJobbingSchemeCount)("CGROUPCODE")) & ","
                        lcreductionstring &= Now.Date.ToString("dd/MM/yyyy") & ","
                        lcreductionstring &= "0" & ","
                        lcreductionstring &= "Y" & "~" & loDataTable.Rows(lnTerinalJobbingIndex)("CCHEQUENUMBER") & ","
                        outFile1.WriteLine(lcreductionstring)
                    Next
                End If

            Next

            outFile1.Flush()
            outFile1.Close()
            ' Set only here, after both writers are flushed and closed.
            lbFilesWritten = True
        Catch ex As Exception
            ' Closes whichever writer is still open so the file handle is released before the
            ' error is reported.
            If outFile IsNot Nothing Then outFile.Close()
            If outFile1 IsNot Nothing Then outFile1.Close()
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the option list once, from three constant rows selected from dual. The DataSource
    ''' check keeps a recreated handle from adding the columns again. These three texts must match
    ''' the strings tested in cmdRefresh_Click and Generatefile.
    ''' </summary>
    Private Sub leOption_HandleCreated(sender As Object, e As EventArgs) Handles leOption.HandleCreated
        Dim lcSQLString As String = ""
        Dim lcErrorField As String = ""
        Try
            With leOption
                If .Properties.DataSource Is Nothing Then
                    lcSQLString &= "Select 'Cheque Bounce' as COPTION from dual union all "
                    lcSQLString &= "Select 'Cheque Refundable' as COPTION from dual union all "
                    lcSQLString &= "Select 'Cheque Uncleared' as COPTION from dual "
                    .Properties.DataSource = LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcErrorField).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COPTION", 20, "Option"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COPTION", 20, "Option"))
                    .Properties.ValueMember = "COPTION"
                    .Properties.DisplayMember = "COPTION"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The list's first column is hidden.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' After confirmation, writes the files and then, only if both were written, calls
    ''' sp_updateChequeStatus with the option text and firm code.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            Dim lcans As String = ""
            lcans = XtraMessageBox.Show("Do You Want To Generate the File", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcans = vbYes Then
                Call Generatefile()
                If Not lbFilesWritten Then Exit Sub
                'Updating the dishonor Cheque
                Dim larrChequeStatus As New ArrayList
                With larrChequeStatus
                    .Add("oresult¥O¥C¥")
                    .Add("icoption¥I¥C¥" & leOption.Text.Trim)
                    .Add("icfirmnumber¥I¥C¥" & Me.lefirm.EditValue.Trim)
                End With
                Dim lcResult As String = LD_ExecProcedure("ZENSATRO.sp_updateChequeStatus", larrChequeStatus, gcUserId, gcUserPass, gcDataString(0), 1L)
                ' A result starting with "99" takes the success branch; any other prefix shows the
                ' text and exits. Both branches show the message that follows the two-character
                ' code, so the result must be at least two characters long.
                If lcResult.Substring(0, 2) <> "99" Then
                    XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(lcResult.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Save starts disabled and is enabled only by a successful Refresh.
    ''' </summary>
    Private Sub frmDishonorEntry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.cmdSave.Enabled = False
    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Dim lcans As String = ""
        lcans = XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo)
        If lcans = vbYes Then
            Me.Close()
            ' Re-enables the menu item that opens this form once it is closed.
            frmMenu.mnuDishonorExport.Enabled = True
        ElseIf lcans = vbNo Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Loads firm names from the linked firm table. The alias in double quotes fixes the column
    ''' name, and the value member is the firm code (CUSERFIRMCODE), so lefirm.EditValue holds the
    ''' code that the queries and the procedure use.
    ''' </summary>
    Private Sub lefirm_HandleCreated(sender As Object, e As EventArgs) Handles lefirm.HandleCreated
        Dim lcSQLstring As String = ""
        Dim lcErrorField As String = ""
        Try
            Me.lefirm.Visible = True
            lcSQLstring = ""
            lcErrorField = ""
            With lefirm
                If .Properties.DataSource Is Nothing Then
                    lcSQLstring &= "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from ldbo.tblfirmcreation@cmldlink "
                    lcSQLstring &= "order by ldbo.tblfirmcreation.CFIRMNAME "
                    .Properties.DataSource = LD_DataTable(lcSQLstring, gcUserId, gcUserPass, gcDataString(0), lcErrorField).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The popup does not open by itself; with AutoComplete the user types a firm
                    ' name, and the hidden code column supplies the value.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNUMBER", 10, "Firm Code"))
                    .Properties.DisplayMember = "CFIRMNAME"
                    .Properties.ValueMember = "CFIRMNUMBER"
                    .Properties.Columns("CFIRMNUMBER").Visible = False
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a single-quoted SQL literal, turning A'B
    ''' into A''B; Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Shared Function QuoteLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
End Class
