' Lets the user load, edit and save per-account opening balances for a chosen firm, exchange and
' branch. Load fills the exchange and branch lookups, the Dr/Cr editor and the amount mask, and
' the firm list fills when its combo is created. BtnRefresh1 then queries ledger accounts,
' outer-joined to any stored balances, into the grid and enables Save and Find. Save totals debits
' and credits and writes a pipe-delimited opening balance file, plus two ledger files only when
' the totals agree; each file goes through TransferToLd before a stored procedure is called with
' the file names. Option Compare Text makes this form's string comparisons ignore case.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository

Public Class FrmLDOpeningBalance
    ''' <summary>
    ''' Set only by BtnExit_Click_1 after the user confirms. While it is False, FormClosing cancels
    ''' every close attempt, including the window's close box.
    ''' </summary>
    Public mbClose As Boolean
    ''' <summary>
    ''' Lookup editor for the grid's DrCr column. GetRepoDebit fills it with the Dr/Cr texts already
    ''' stored in tblopenbal.
    ''' </summary>
    Public RepositoryDrCr As New RepositoryItemLookUpEdit
    ''' <summary>
    ''' Numeric masked editor for the OpeningBalance column, set up by GetRepoOpeningBal.
    ''' </summary>
    Public RepositoryOpeningBal As New RepositoryItemTextEdit
    ''' <summary>
    ''' Exchange codes with their permitted segment, filled by GetExchange. BtnSave_Click looks up
    ''' the selected exchange's segment here to decide whether ledger lines carry FU.
    ''' </summary>
    Public moDtExchange As New DataTable

    ''' <summary>
    ''' The wait form opens before the designer controls are built and stays up until
    ''' FrmOpeningBalance_Load clears it after the lookups are loaded.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub FrmOpeningBalance_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Any close not started by the exit button is cancelled, so the user must go through the
        ' confirmation that also re-enables the menu items.
        If mbClose = False Then

            e.Cancel = True

        End If

    End Sub

    ''' <summary>
    ''' The designer sets KeyPreview, so these shortcuts work from any control. Save and Find answer
    ''' their shortcuts only while their buttons are enabled.
    ''' </summary>
    Private Sub FrmLDOpeningBalance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try
            If e.KeyCode = Keys.R AndAlso e.Control Then
                BtnRefresh1.Focus()
                Call BtnRefresh1_Click(sender, e)
            ElseIf e.KeyCode = Keys.P AndAlso e.Control Then
                BtnPrinter.Focus()
                BtnPrinter_Click(sender, e)
            ElseIf e.KeyCode = Keys.S AndAlso e.Control AndAlso BtnSave.Enabled Then
                BtnSave.Focus()
                BtnSave_Click(sender, e)
            ElseIf e.KeyCode = Keys.F AndAlso e.Control AndAlso BtnFind.Enabled Then
                BtnFind.Focus()
                BtnFind_Click(sender, e)
            ElseIf e.KeyCode = Keys.X AndAlso e.Control Then
                BtnExit.Focus()
                ' Ctrl+X goes through the same Yes/No confirmation as the button, so the form only
                ' closes on Yes.
                BtnExit_Click_1(sender, e)

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FrmOpeningBalance_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Try


            Me.Left = 0
            Me.Top = 0
            ' Save and Find stay disabled until BtnRefresh1_Click binds at least one row, so Save
            ' runs against a loaded grid.
            BtnSave.Enabled = False
            BtnFind.Enabled = False
            grVwOpeningBalance.Columns("Account Name").OptionsColumn.AllowEdit = False
            grVwOpeningBalance.Columns("OwnCode").OptionsColumn.AllowEdit = False
            grVwOpeningBalance.Columns("Product Description").OptionsColumn.AllowEdit = False
            ' Both editor helpers attach by column name, so the DrCr and OpeningBalance columns
            ' must already exist in the designer-built view. GetExchange fills moDtExchange, which
            ' BtnSave_Click reads later.
            GetRepoDebit()
            GetRepoOpeningBal()
            GetExchange()
            GetBranchCode()
            ' Clears the wait form opened by the constructor. If an earlier step throws, the Catch
            ' reports the error and this line is skipped.
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub LeBranch_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs)

        GetBranchCode()

    End Sub
    Private Sub leexchange_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs)

        GetExchange()

    End Sub
    Private Sub LeBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LeBranch.KeyDown
        ' Space opens the dropdown so a branch can be picked from the keyboard; the exchange and
        ' firm combos below do the same.
        If e.KeyCode = Keys.Space Then
            LeBranch.ShowPopup()
        End If
    End Sub
    Private Sub leexchange_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leexchange.KeyDown
        If e.KeyCode = Keys.Space Then
            leexchange.ShowPopup()
        End If

    End Sub
    Private Sub ChkcmbFirm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkcmbFirm.HandleCreated
        ' The firm list loads once the combo's handle exists, which preselects the first firm
        ' before the user can refresh.
        GetAllFirmNumber()
    End Sub

    Private Sub ChkcmbFirm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ChkcmbFirm.KeyDown
        If e.KeyCode = Keys.Space Then
            ChkcmbFirm.ShowPopup()
        End If
    End Sub
    Private Sub BtnPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrinter.Click

        ' The print form opens modeless, so this form stays usable while it is shown.
        Dim fm As New FrmLDOpeningBalPrint
        fm.Show()

    End Sub

    ''' <summary>
    ''' Builds the same ledger-and-balance query as BtnRefresh1_Click and hands it to the common
    ''' search dialog. It then moves the grid focus to the row whose ICode matches the user's pick.
    ''' </summary>
    Private Sub BtnFind_Click(sender As Object, e As System.EventArgs) Handles BtnFind.Click
        Try
            Dim pcSql As String
            Dim pcInternal As String()



            pcSql = ""
            pcSql = pcSql & " Select"
            ' ICode joins the own code and the product description with a hyphen. This gives each
            ' account/product pair a key that the grid also carries, so the search result can be
            ' located in it.
            pcSql = pcSql & " t.oowncode||'-'||t.cproductdescription as ""ICode"","
            pcSql = pcSql & " t.code as ""Code"" ,"
            pcSql = pcSql & " t.fibsacct  as ""Account Name"","
            pcSql = pcSql & " t.oowncode as ""OwnCode"","
            pcSql = pcSql & " t.cexchcode as EXCHCODE,"
            pcSql = pcSql & " nvl(t1.nopening, 0) as  ""OpeningBalance"","
            pcSql = pcSql & " t.cdebitcredit as ""DrCr"","
            pcSql = pcSql & " t.cbranch as BRANCHCODE,"
            pcSql = pcSql & " t.cproductdescription as ""Product Description"""
            pcSql = pcSql & " from (Select l1.firmnumber,"
            pcSql = pcSql & " l1.code,"
            pcSql = pcSql & " l1.fibsacct,"
            pcSql = pcSql & " l1.family,"
            pcSql = pcSql & " l1.subcode,"
            pcSql = pcSql & " l1.groupcode,"
            pcSql = pcSql & " l1.oowncode,"
            pcSql = pcSql & " '" & Convert.ToString(leexchange.EditValue).Replace("'", "''") & " ' as cexchcode,"
            pcSql = pcSql & " 0 as nOPening,"
            pcSql = pcSql & " 'Debit' as cdebitcredit,"
            pcSql = pcSql & " '" & LeBranch.Text.Replace("'", "''") & "' as cBranch,"
            pcSql = pcSql & " p1.nproductcode,"
            pcSql = pcSql & " p1.cproductdescription"
            ' Every ledger account of the firm is paired with every product of the same firm, so
            ' an account appears once per product.
            pcSql = pcSql & "   from ldfibs@cmldlink l1, tblproduct@cmldlink p1"
            pcSql = pcSql & " where(l1.firmnumber = p1.cfirmnumber)"
            pcSql = pcSql & " and l1.firmnumber in "
            ' The checked combo's value lists firms separated by comma and space. Doubling quotes
            ' and replacing ", " with quote-comma-quote builds an IN list; for example, F1, F2
            ' becomes ('F1','F2').
            pcSql = pcSql & String.Format("('{0}')", ChkcmbFirm.EditValue.ToString.Replace("'", "''").Replace(", ", "','"))
            pcSql = pcSql & " ) t,"
            pcSql = pcSql & " (Select o2.cfirmnumber,"
            pcSql = pcSql & " o2.caccountcode,"
            pcSql = pcSql & " o2.cexchcode,"
            pcSql = pcSql & " o2.cbranch,"
            pcSql = pcSql & " o2.nopening,"
            pcSql = pcSql & " o2.cdebitcredit,"
            pcSql = pcSql & " o2.nproductcode,"
            pcSql = pcSql & " o2.nsubproductcode,"
            pcSql = pcSql & " p2.cproductdescription"
            ' t1 holds the balances already saved for the firms, together with their product
            ' description.
            pcSql = pcSql & " from tblopenbal@cmldlink o2,"
            pcSql = pcSql & " ldfibs@cmldlink     l2,"
            pcSql = pcSql & " tblproduct@cmldlink p2"
            pcSql = pcSql & " Where o2.cfirmnumber in"
            pcSql = pcSql & String.Format("('{0}')", ChkcmbFirm.EditValue.ToString.Replace("'", "''").Replace(", ", "','"))
            pcSql = pcSql & " And O2.CFIRMNUMBER = L2.FIRMNUMBER"
            pcSql = pcSql & " And o2.caccountcode = l2.oowncode"
            pcSql = pcSql & " And o2.cfirmnumber = p2.cfirmnumber"
            pcSql = pcSql & " and o2.nproductcode = p2.nproductcode) t1"
            ' The (+) marks make these Oracle outer joins on t1, so account/product pairs with no
            ' saved balance still come back, and nvl then shows their balance as 0.
            pcSql = pcSql & " Where t.firmnumber = t1.cfirmnumber(+)"
            pcSql = pcSql & " And t.oowncode = t1.caccountcode(+)"
            pcSql = pcSql & " and t.cexchcode = t1.cexchcode(+)"
            pcSql = pcSql & " And t.cbranch = t1.cbranch(+)"
            pcSql = pcSql & " and t.nproductcode = t1.nproductcode(+)"
            ' Orders by the third select column, the account name.
            pcSql = pcSql & " order by 3"
            Dim frmSearh As New frmCommonSearch
            With frmSearh
                .pcSearchFormCap = " Search : Opening Balance"
                .SearchSQL = pcSql
                ' Each searchable field is given as caption§column, with fields separated by ¥.
                .SearchFiledsList = "AccountName§t.fibsacct¥OwnCode§t.oowncode¥BRANCHCODE§t.cbranch"
                .ShowDialog()
            End With


            ' The dialog's result is ¥-separated, and only its first field is used, matched
            ' against ICode. An empty result means nothing was picked, and the grid focus is left
            ' alone.
            pcInternal = Split(frmSearh.pcSearchRetString, "¥")

            If frmSearh.pcSearchRetString <> "" Then
                grVwOpeningBalance.FocusedRowHandle = grVwOpeningBalance.LocateByValue("ICode", pcInternal(0))
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' The opening balance file is written and transferred first. The two ledger files follow only
    ''' when the debit and credit totals agree. Any failed transfer stops the save before the stored
    ''' procedure runs.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click


        Try
            Dim dtObBal As New DataTable
            ' This is the same table BtnRefresh1_Click bound to the grid; here it is used only for
            ' the debit and credit totals.
            dtObBal = grConOpeningBalance.DataSource
            Dim lcString As String = ""
            ' All three files share this stamp, so the procedure gets matching names.
            Dim lcFileStamp As String = Format(Now, "ddMMyyyyHHmmss") & ".csv"
            ' A fourteen-digit stamp gives FOpeningBalance followed by those digits and .csv. The
            ' ledger files use the prefixes FLedgerDesc and FLedger with the same stamp.
            Dim gcSaveFileObNameIn As String = "FOpeningBalance" & lcFileStamp
            ' These names stay empty unless the totals agree, and are then passed empty to the
            ' procedure.
            Dim gcSaveFileLedNameIn As String = ""
            Dim gcSaveFileLedDescNameIn As String = ""

            ' Segment of the exchange shown in leexchange, taken from the table GetExchange
            ' loaded. If no row matches, this is Nothing, and the ToString in the ledger loops
            ' raises into the Catch.
            Dim exchangesegment = (From dr In moDtExchange Where dr("Code") = leexchange.Text Select dr("Segment")).FirstOrDefault


            Dim Debit As Double = 0
            Dim Credit As Double = 0
            Dim nAccOpeningBalDebit As Object()
            Dim nAccOpeningBalCredit As Object()

            ' Each side is summed by matching the DrCr text: the debit query matches 'Debit ' and
            ' the credit query matches 'Credit', so rows matching neither add to neither total.
            ' For example, debit rows of 100 and 50 and a credit row of 150 give equal totals of
            ' 150, which lets the ledger files be written.
            nAccOpeningBalDebit = (From dr In dtObBal Where dr("DrCr") = "Debit " Select dr("OpeningBalance")).ToArray()
            nAccOpeningBalCredit = (From dr In dtObBal Where dr("DrCr") = "Credit" Select dr("OpeningBalance")).ToArray()


            For index As Integer = 0 To nAccOpeningBalDebit.Length - 1
                Debit += nAccOpeningBalDebit(index)
            Next
            For index As Integer = 0 To nAccOpeningBalCredit.Length - 1
                Credit += nAccOpeningBalCredit(index)
            Next

            ' The totals are shown before any file is written, so they appear even if a later step
            ' fails.
            cTxtDebitTotal.Text = Debit
            cTxtCreditTotal.Text = Credit

            ' The opening balance file is opened for overwrite in the local output folder, using
            ' the system's default ANSI encoding.
            Using swSave As New StreamWriter(gcLocalOutPutFolder & "\" & gcSaveFileObNameIn, False, System.Text.Encoding.Default)

            For nLoop1 As Integer = 0 To grVwOpeningBalance.RowCount - 1

                ' The cell value is compared with the string through late binding, which compares
                ' them as numbers. Only balances above zero are written; zero and negative rows
                ' are skipped.
                If grVwOpeningBalance.GetRowCellValue(nLoop1, "OpeningBalance") > "0.00" Then


                    ' Each line holds firm, own code, exchange, branch, balance, Dr/Cr, product
                    ' code, the first three characters of gcFinancialyear and subproduct code.
                    ' Every field is followed by a pipe, so each line ends with one.
                    lcString = lcString & ChkcmbFirm.EditValue.ToString.Trim & "|"

                    lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoop1, "OwnCode").ToString.Trim & "|"

                    lcString = lcString & leexchange.Text.ToString.Trim & "|"

                    lcString = lcString & LeBranch.Text.ToString.Trim & "|"
                    lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoop1, "OpeningBalance") & "|"

                    lcString = lcString & grVwOpeningBalance.GetRowCellValue(nLoop1, "DrCr").ToString.Trim & "|"
                    lcString = lcString & grVwOpeningBalance.GetRowCellValue(nLoop1, "Product Code").ToString.Trim & "|"
                    lcString = lcString & gcFinancialyear.Substring(0, 3) & "|"
                    lcString = lcString & grVwOpeningBalance.GetRowCellValue(nLoop1, "SubProduct Code").ToString.Trim & "|"

                    swSave.WriteLine(lcString)
                    lcString = ""


                End If

            Next nLoop1
            ' Each file ends with a 99|EOF trailer line after its data lines.
            swSave.WriteLine("99|EOF")
            swSave.Close()
            End Using
            ' The file is delivered before anything else. A failed transfer ends the save here, so
            ' no ledger file is written and the procedure is not called.
            If Not TransferToLd(gcLocalOutPutFolder & "\" & gcSaveFileObNameIn, Me) Then
                Exit Sub
            End If


            ' Ledger files are produced only for balanced totals. With unequal totals the ledger
            ' file names stay empty, the procedure still runs, and the user is told the ledger was
            ' not updated.
            If Debit = Credit Then

                Dim pccreback As String = ""
                Dim pccredamt As String = ""
                Dim pcDebamt As String = ""
                Dim pccr As String = ""
                Dim pccode As String = ""
                gcSaveFileLedDescNameIn = "FLedgerDesc" & lcFileStamp

                Dim swSaveLedDesc As New StreamWriter(gcLocalOutPutFolder & "\" & gcSaveFileLedDescNameIn, False, System.Text.Encoding.Default)
                For nLoopDescLed As Integer = 0 To grVwOpeningBalance.RowCount - 1


                    ' Uses the same zero filter as the opening balance file; '.00' is compared
                    ' numerically as zero.
                    If grVwOpeningBalance.GetRowCellValue(nLoopDescLed, "OpeningBalance") > ".00" Then
                        ' The description line writes only the narration pccr, which is the same
                        ' text on both branches.
                        If grVwOpeningBalance.GetRowCellValue(nLoopDescLed, "DrCr") = "Debit " Then
                            pccreback = "D"
                            pccredamt = grVwOpeningBalance.GetRowCellValue(nLoopDescLed, "OpeningBalance")
                            pcDebamt = "0.00"
                            pccr = "TO OPENING BALANCE B/F"
                        Else
                            pccreback = "C"
                            pccredamt = "0.00"
                            pcDebamt = grVwOpeningBalance.GetRowCellValue(nLoopDescLed, "OpeningBalance")
                            pccr = "TO OPENING BALANCE B/F"
                        End If

                        lcString = lcString & ChkcmbFirm.EditValue.ToString.Trim & "|"
                        lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoopDescLed, "OwnCode").ToString & "|"
                        ' Now.Date is converted to text by the default conversion, so its format
                        ' follows the current culture.
                        lcString = lcString & Now.Date & "|"
                        ' The reference is OPNG followed directly by branch, exchange and product
                        ' code, with no separators. For example, branch B1, exchange X1 and
                        ' product 5 give OPNGB1X15.
                        lcString = lcString & "" & "OPNG" & "" & LeBranch.Text & "" & leexchange.Text & "" & grVwOpeningBalance.GetRowCellValue(nLoopDescLed, "Product Code").ToString & "" & "|"
                        ' Adding 1 to the subproduct code text converts the text to a number, so a
                        ' stored code of 0 is written as 1 and a code of 2 as 3. The result must
                        ' fit in Int16 for Convert.ToInt16.
                        lcString = lcString & Convert.ToInt16(1 + grVwOpeningBalance.GetRowCellValue(nLoopDescLed, "SubProduct Code").ToString) & "|"
                        lcString = lcString & "" & pccr & "|"
                        lcString = lcString & " |"
                        lcString = lcString & " |"
                        lcString = lcString & " |"
                        lcString = lcString & "1|"
                        lcString = lcString & "" & leexchange.Text & "|"

                        ' Lines for an exchange whose segment is D carry FU in this field; any
                        ' other segment gives a single space.
                        lcString = lcString & IIf(exchangesegment.ToString = "D", "FU", " ") & "|"

                        lcString = lcString & "" & LeBranch.Text.ToString() & "|"
                        lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoopDescLed, "Product Code").ToString & "|"
                        lcString = lcString & "0|"
                        lcString = lcString & grVwOpeningBalance.GetRowCellValue(nLoopDescLed, "SubProduct Code").ToString & "|"

                        swSaveLedDesc.WriteLine(lcString)
                        lcString = ""

                    End If
                Next nLoopDescLed

                swSaveLedDesc.WriteLine("99|EOF")
                swSaveLedDesc.Close()
                ' The description file is transferred before the ledger file is created. A failure
                ' here leaves only the opening balance file delivered.
                If Not TransferToLd(gcLocalOutPutFolder & "\" & gcSaveFileLedDescNameIn, Me) Then
                    Exit Sub
                End If

                gcSaveFileLedNameIn = "FLedger" & lcFileStamp
                Dim swSaveLed As New StreamWriter(gcLocalOutPutFolder & "\" & gcSaveFileLedNameIn, False, System.Text.Encoding.Default)

                lcString = ""
                For nLoopLed As Integer = 0 To grVwOpeningBalance.RowCount - 1
                    ' A 'Debit ' row puts its balance in the first amount field and 0.00 in the
                    ' second. Every other DrCr value is treated as credit, which swaps the two
                    ' amounts.
                    If grVwOpeningBalance.GetRowCellValue(nLoopLed, "DrCr") = "Debit " Then
                        pccreback = "D"
                        pccredamt = grVwOpeningBalance.GetRowCellValue(nLoopLed, "OpeningBalance")
                        pcDebamt = "0.00"
                        pccr = "TO OPENING BALANCE B/F"
                    Else
                        pccreback = "C"
                        pccredamt = "0.00"
                        pcDebamt = grVwOpeningBalance.GetRowCellValue(nLoopLed, "OpeningBalance")
                        pccr = "TO OPENING BALANCE B/F"
                    End If
                    ' The D/C values are set for every row, but only rows above zero are written.
                    If grVwOpeningBalance.GetRowCellValue(nLoopLed, "OpeningBalance") > ".00" Then

                        lcString = lcString & ChkcmbFirm.EditValue.ToString.Trim & "|"

                        lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoopLed, "OwnCode").ToString & "|"

                        lcString = lcString & Now.Date & "|"
                        lcString = lcString & "" & "OPNG" & "" & LeBranch.Text & "" & leexchange.Text & "" & grVwOpeningBalance.GetRowCellValue(nLoopLed, "Product Code").ToString & "" & "|"
                        lcString = lcString & Convert.ToInt16(1 + grVwOpeningBalance.GetRowCellValue(nLoopLed, "SubProduct Code").ToString) & "|"
                        lcString = lcString & "" & pccreback & "|"
                        lcString = lcString & "" & pccredamt & "|"
                        lcString = lcString & "" & pcDebamt & "|"
                        lcString = lcString & "1|"

                        ' Ledger lines also carry Family, SubCode and GroupCode, which only
                        ' BtnRefresh1_Click's query selects, so the grid must have been loaded by
                        ' that query.
                        lcString = lcString & LeBranch.Text & "|"

                        lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoopLed, "Family") & "|"

                        lcString = lcString & "" & leexchange.Text & "|"

                        lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoopLed, "SubCode") & "|"
                        lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoopLed, "GroupCode") & "|"
                        lcString = lcString & "" & IIf(exchangesegment.ToString = "D", "FU", " ") & "|"
                        lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoopLed, "Product Code") & "|"
                        lcString = lcString & "" & grVwOpeningBalance.GetRowCellValue(nLoopLed, "SubProduct Code") & "|"


                        swSaveLed.WriteLine(lcString)
                        lcString = ""
                    End If
                Next nLoopLed

                swSaveLed.WriteLine("99|EOF")
                swSaveLed.Close()
                ' A failed ledger transfer stops before the procedure runs, after the opening
                ' balance and description files were already delivered.
                If Not TransferToLd(gcLocalOutPutFolder & "\" & gcSaveFileLedNameIn, Me) Then
                    Exit Sub
                End If
            End If

            WaitForm.Instance("Saving...", Me) = True

            Dim plsAlThisValuesIn As New ArrayList
            Dim pcTableName As String = ""
            With plsAlThisValuesIn
                .Add("oResult¥O¥C¥")
                .Add("icFirmnum¥I¥C¥" & ChkcmbFirm.EditValue.ToString)
                .Add("icOpBalFile¥I¥C¥" & gcSaveFileObNameIn)
                .Add("icLedgerFile¥I¥C¥" & gcSaveFileLedNameIn)
                .Add("icFaleddescrFile¥I¥C¥" & gcSaveFileLedDescNameIn)
                .Add("icExchange¥I¥C¥" & leexchange.Text.ToString)
                .Add("icBranch¥I¥C¥" & LeBranch.Text.ToString)
                ' The file directory passed to the procedure is a fixed path, separate from the
                ' gcLDoutput folder that TransferToLd copies into.
                .Add("icFiledirectory¥I¥C¥" & "D:\ldoutput")

            End With

            WaitForm.Instance("Loading...", Nothing) = False
            Dim lcresult As String = ""

            ' The procedure is called once, after every needed file was transferred. It receives
            ' the names of all three files, with empty ledger names when the totals differ.
            lcresult = LD_ExecProcedure("ZENSATRO.Sp_OpeningBalMaster", plsAlThisValuesIn, gcUserId, gcUserPass, gcDataString(0), 1)


            ' A result starting with 99 counts as success. Anything else is shown with each 99
            ' replaced by a space, and the save ends. For example, 99Saved succeeds and displays "
            ' Saved"; a result shorter than two characters makes Substring raise into the Catch.
            If lcresult.Substring(0, 2) <> "99" Then


                XtraMessageBox.Show(lcresult.Replace("99", " "), "Opening Balance Save")
                Exit Sub

            End If

            ' The unbalanced case reaches this point only after the procedure succeeded, so the
            ' message confirms the opening balance part.
            If Debit <> Credit Then
                XtraMessageBox.Show("Opening Balance Updated but Ledger accounts not updated.", "Opening Balance Save", MessageBoxButtons.OK)

            Else
                XtraMessageBox.Show(lcresult.Replace("99", " "), "Opening Balance Save")
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Only a Yes sets mbClose and closes the form. Before closing, it re-enables the menu items on
    ''' frmMenu's default instance.
    ''' </summary>
    Private Sub BtnExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        Dim result = XtraMessageBox.Show("Do You want exit this Form ?", "Exit", MessageBoxButtons.YesNo)
        If result = System.Windows.Forms.DialogResult.Yes Then
            mbClose = True
            Dim pcMenu As frmMenu
            pcMenu = frmMenu
            With pcMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuOpeningBalance.Enabled = True


            End With
            pcMenu = Nothing
            Me.Close()

        End If

    End Sub


    ''' <summary>
    ''' Loads the grid for the firm value, exchange and branch now selected. Only on a non-empty
    ''' result does it bind the grid and enable editing, printing, saving and search.
    ''' </summary>
    Private Sub BtnRefresh1_Click(sender As Object, e As System.EventArgs) Handles BtnRefresh1.Click

        Try
            Dim pcSql As String = ""
            Dim pcSqlErr As String = ""


            pcSql = pcSql & " Select t.firmnumber,"
            pcSql = pcSql & " t.code  ,"
            pcSql = pcSql & " t.fibsacct  as ""Account Name"","
            pcSql = pcSql & " t.family as ""Family"","
            pcSql = pcSql & " t.subcode  as ""SubCode"","
            pcSql = pcSql & " t.groupcode as ""GroupCode"","
            pcSql = pcSql & " t.oowncode as ""OwnCode"","
            pcSql = pcSql & " t.cexchcode as EXCHCODE,"
            pcSql = pcSql & " nvl(t1.nopening, 0) as  ""OpeningBalance"","
            pcSql = pcSql & " t.oowncode||'-'||t.cproductdescription as ""ICode"","
            ' Accounts with no saved balance default to the Debit side and subproduct 0, so every
            ' grid row has values that BtnSave_Click can write.
            pcSql = pcSql & " nvl(t1.cdebitcredit, 'Debit') as ""DrCr"","
            pcSql = pcSql & " t.cbranch as BRANCHCODE,"
            pcSql = pcSql & " nvl(t1.nsubproductcode, 0) as ""SubProduct Code"","
            pcSql = pcSql & " t.nproductcode as ""Product Code"","
            pcSql = pcSql & " t.cproductdescription as ""Product Description"""

            pcSql = pcSql & " from (Select l1.firmnumber,"
            pcSql = pcSql & " l1.code,"
            pcSql = pcSql & " l1.fibsacct,"
            pcSql = pcSql & " l1.family,"
            pcSql = pcSql & " l1.subcode,"
            pcSql = pcSql & " l1.groupcode,"
            pcSql = pcSql & " l1.oowncode,"

            pcSql = pcSql & " '" & Convert.ToString(leexchange.EditValue).Replace("'", "''") & " ' as cexchcode,"
            pcSql = pcSql & " 0 as nOPening,"
            pcSql = pcSql & " 'Debit' as cdebitcredit,"
            pcSql = pcSql & " '" & LeBranch.Text.Replace("'", "''") & "' as cBranch,"
            pcSql = pcSql & " p1.nproductcode,"
            pcSql = pcSql & " p1.cproductdescription"
            pcSql = pcSql & "   from ldfibs@cmldlink l1, tblproduct@cmldlink p1"
            pcSql = pcSql & " where(l1.firmnumber = p1.cfirmnumber)"
            ' The firm is matched with = against the combo's whole value, whereas BtnFind_Click
            ' expands the checked firms into an IN list.
            pcSql = pcSql & " and l1.firmnumber = '" & Convert.ToString(ChkcmbFirm.EditValue).Replace("'", "''") & "' /*or substr(l1.code,1,2) = 'Fa'*/"
            pcSql = pcSql & " ) t,"
            pcSql = pcSql & " (Select o2.cfirmnumber,"
            pcSql = pcSql & " o2.caccountcode,"
            pcSql = pcSql & " o2.cexchcode,"
            pcSql = pcSql & " o2.cbranch,"
            pcSql = pcSql & " o2.nopening,"
            pcSql = pcSql & " o2.cdebitcredit,"
            pcSql = pcSql & " o2.nproductcode,"
            pcSql = pcSql & " o2.nsubproductcode,"
            pcSql = pcSql & " p2.cproductdescription"
            pcSql = pcSql & " from tblopenbal@cmldlink o2,"
            pcSql = pcSql & " ldfibs@cmldlink     l2,"
            pcSql = pcSql & " tblproduct@cmldlink p2"
            pcSql = pcSql & " Where o2.cfirmnumber = " & "'" & Convert.ToString(ChkcmbFirm.EditValue).Replace("'", "''") & "'"
            pcSql = pcSql & " And O2.CFIRMNUMBER = L2.FIRMNUMBER"
            pcSql = pcSql & " And o2.caccountcode = l2.oowncode"
            pcSql = pcSql & " And o2.cfirmnumber = p2.cfirmnumber"
            pcSql = pcSql & " and o2.nproductcode = p2.nproductcode) t1"
            pcSql = pcSql & " Where t.firmnumber = t1.cfirmnumber(+)"
            pcSql = pcSql & " And t.oowncode = t1.caccountcode(+)"
            pcSql = pcSql & " and t.cexchcode = t1.cexchcode(+)"
            pcSql = pcSql & " And t.cbranch = t1.cbranch(+)"
            pcSql = pcSql & " and t.nproductcode = t1.nproductcode(+)"
            ' Sorts by account name (third column), then by product code (fourteenth column).
            pcSql = pcSql & " order by 3, 14"

            Dim dt As New DataTable
            dt = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcSqlErr)

            ' With no rows, the previous grid contents and button states stay as they were.
            If dt.Rows.Count > 0 Then
                grConOpeningBalance.DataSource = dt
                BtnPrinter.Enabled = True
                BtnSave.Enabled = True
                BtnFind.Enabled = True
                ' Only the balance and Dr/Cr columns become editable. The descriptive columns keep
                ' the read-only state set at load.
                grVwOpeningBalance.Columns("OpeningBalance").OptionsColumn.AllowEdit = True
                grVwOpeningBalance.Columns("DrCr").OptionsColumn.AllowEdit = True

            Else
                XtraMessageBox.Show("No Data Found", "Opening Balance", MessageBoxButtons.OK)

            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub GetRepoDebit()
        Dim pcSql As String
        Dim pcSQLErr As String
        Dim dt As DataTable


        Try

            pcSql = ""
            pcSQLErr = ""
            dt = New DataTable

            ' Group by returns each distinct Dr/Cr text stored in tblopenbal once. Display and
            ' value both use that text, so the grid cell holds the same text that BtnSave_Click
            ' compares.
            pcSql = pcSql & " " & " select tblopenbal.cdebitcredit as ""DebitCredit"" from tblopenbal@cmldlink group by tblopenbal.cdebitcredit"

            dt = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcSQLErr)


            With RepositoryDrCr
                .DataSource = dt
                .DisplayMember = "DebitCredit"
                .ValueMember = "DebitCredit"
            End With

            grVwOpeningBalance.Columns("DrCr").ColumnEdit = RepositoryDrCr

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub GetBranchCode()
        Dim pcSql As String
        Dim pcSQLErr As String
        Dim dtbr As DataTable

        Try

            pcSql = ""
            pcSQLErr = ""
            dtbr = New DataTable

            ' The union adds a one-space row from dual and also removes duplicate branch codes.
            pcSql = " select branch.branchcode  as ""Branch"" from branch@cmldlink union select ' ' as type from dual"

            dtbr = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcSQLErr)


            With LeBranch
                .Properties.DataSource = dtbr
                .Properties.DisplayMember = "Branch"
                .Properties.ValueMember = "Branch"
                ' The second row of the result becomes the default branch. With fewer than two
                ' rows, Rows(1) raises and the Catch reports it.
                .Text = dtbr.Rows(1)("Branch").ToString
            End With


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    Private Sub GetExchange()
        Dim pcSql As String
        Dim pcSQLErr As String


        Try
            pcSql = ""
            pcSQLErr = ""

            ' Both columns of the dual row are a single space, so a blank exchange with a blank
            ' segment is offered; union also drops duplicates.
            pcSql = " select distinct exchange.code as ""Code"",exchange.csegmentpermitted as ""Segment"" from exchange@cmldlink   union select ' ' as type ,' ' as type  from dual"

            ' moDtExchange is replaced on every call, and BtnSave_Click reads the segment from
            ' whichever table is current.
            moDtExchange = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcSQLErr)

            With leexchange
                .Properties.DataSource = moDtExchange
                .Properties.DisplayMember = "Code"
                .Properties.ValueMember = "Code"
                ' As with branches, the second row is the default, so at least two rows are
                ' needed.
                .Text = moDtExchange.Rows(1)("Code").ToString
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub GetRepoOpeningBal()
        Try
            With RepositoryOpeningBal
                ' Allows two decimal places and up to ten integer digits. The section after the
                ' semicolon is the pattern for negative values.
                .Mask.EditMask = "#########0.00;<<#########0.00>>"
                .Mask.MaskType = MaskType.Numeric
                .Mask.UseMaskAsDisplayFormat = True
                .DisplayFormat.FormatType = FormatType.Numeric
            End With
            grVwOpeningBalance.Columns("OpeningBalance").ColumnEdit = RepositoryOpeningBal
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub GetAllFirmNumber()
        Dim pcSql As String
        Dim pcSQLErr As String

        Try
            pcSql = ""
            pcSQLErr = ""
            Dim dtchkfirm As New DataTable
            ' Each firm comes with a Select column of 0. The combo shows firm names, but its value
            ' is the user firm code.
            pcSql = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            dtchkfirm = LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcSQLErr)
            With ChkcmbFirm
                .Properties.DataSource = dtchkfirm
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"
                ' The first firm returned is preselected. An empty result makes Rows(0) raise, and
                ' the Catch reports it.
                .EditValue = dtchkfirm.Rows(0)("FirmNumber").ToString
                .Text = dtchkfirm.Rows(0)("Firm").ToString
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the local file is missing, when the output folder is missing, or on any
    ''' exception. BtnSave_Click stops when a file's transfer fails.
    ''' </summary>
    Private Function TransferToLd(ByVal pcFilePath As String, ByVal moFrm As DevExpress.XtraEditors.XtraForm) As Boolean

        ' pcFilePath must be in the local output folder, because the copy branch rebuilds the
        ' source path from gcLocalOutPutFolder and the file name.
        Dim rcFile As New System.IO.FileInfo(pcFilePath)

        If Not rcFile.Exists Then
            ZensatroShowMessage("Specified file doesn't exists.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrm)
            Return False
        End If

        Dim pcHostName As String = String.Empty
        Dim pcPort As String = String.Empty
        Dim pcLoginUser As String = String.Empty
        Dim pcLoginPassword As String = String.Empty
        Dim dtLdFirmBehaviour As DataTable

        ' A usable row needs a non-blank host, user and password and a non-zero port; rownum = 1
        ' keeps at most one row.
        Dim pcSql As String = " select tblfirmbehaviour.chostname      as ""HostName"",        tblfirmbehaviour.CloginUser     as ""UserName"",        tblfirmbehaviour.cloginpassword as ""Password"",        tblfirmbehaviour.Nportnumber    as ""PortNo""   from tblfirmbehaviour@cmldlink  where rownum = 1    and trim(tblfirmbehaviour.chostname) is not null    and trim(tblfirmbehaviour.CloginUser) is not null    and trim(tblfirmbehaviour.cloginpassword) is not null    and trim(tblfirmbehaviour.Nportnumber) <> 0 and 1=2 "

        Try
            dtLdFirmBehaviour = GetDataTable(pcSql)

            ' With a usable row the file is sent by Ftp_Transfer. With no row it is copied to the
            ' gcLDoutput folder instead.
            If dtLdFirmBehaviour IsNot Nothing AndAlso dtLdFirmBehaviour.Rows.Count > 0 Then
                pcHostName = dtLdFirmBehaviour.Rows(0)("HostName").ToString.Trim
                pcLoginUser = dtLdFirmBehaviour.Rows(0)("UserName").ToString.Trim
                pcLoginPassword = dtLdFirmBehaviour.Rows(0)("Password").ToString.Trim
                pcPort = dtLdFirmBehaviour.Rows(0)("PortNo").ToString

                If Not Ftp_Transfer(pcFilePath, pcHostName, pcLoginUser, pcLoginPassword, pcPort, Nothing) Then
                    Return False
                End If
            Else
                Dim ldOutput As DirectoryInfo = New DirectoryInfo(gcLDoutput)

                ' A missing destination folder is reported, and the function returns False before
                ' any copy.
                If Not ldOutput.Exists Then
                    ZensatroShowMessage("Ld Network drive not present or not logged in.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, moFrm)
                    Return False
                End If

                Dim pcDestinationFile As String = gcLDoutput & "\" & rcFile.Name

                ' File.Copy without overwrite raises if the target exists, so an older file of the
                ' same name is deleted first.
                If System.IO.File.Exists(pcDestinationFile) Then
                    System.IO.File.Delete(pcDestinationFile)
                End If

                System.IO.File.Copy(gcLocalOutPutFolder & "\" & rcFile.Name, gcLDoutput & "\" & rcFile.Name)

            End If
        Catch ex As Exception

            ' Errors are reported without a parent form and turned into False, so BtnSave_Click
            ' stops at this file.
            CatchOperations(ex, Nothing)
            Return False
        End Try

        Return True

    End Function
End Class
