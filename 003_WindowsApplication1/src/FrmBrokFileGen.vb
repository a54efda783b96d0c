' Option Compare Text makes every = and <> between strings in this file case-insensitive, so the
' "SS" prefix checks and the "Red" flag test also match lowercase values.
Option Compare Text
''' <summary>
''' Shows rows in a grid, writes them to BUY and SELL .dat files the user picks, then runs a
''' follow-up statement; all three steps use statements from ObjMaster for the current
''' FinancialYear.
''' </summary>
Public Class FrmBrokFileGen
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Shared by both buttons; the mode argument passed to getBrokerageFileGenerate (1, 2 or 3)
    ''' selects which statement it builds.
    ''' </summary>
    Dim ObjMaster As New TORVEDOR.clsMasterother

    Public Sub New()

        ' Runs before InitializeComponent and overwrites the global connection and header settings
        ' only when the product name trims to SQLVIEW in any letter case; otherwise the existing
        ' globals are left as they are.
        If (Application.ProductName.Trim() = "SQLVIEW") Then
            ConnString = "Server=dbserver.example;Database=DEMOCO;UID=DEMOCOADM;PWD=<password>;"
            ServiceName = "SERVICETEST"
            HeaderCode(0) = "0000000000"
            HeaderCode(1) = "010101000000"
            HeaderCode(2) = ""
            UserName = "DEMOCO"
            LoginName = "DEMOCO"
            SourceDB = Application.StartupPath & "\ImportLoad_DB"
            DestinationDB = "\DB"
        End If

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub CmdGetData_Click(sender As Object, e As EventArgs) Handles CmdGetData.Click
        Try
            Dim s As String = String.Empty
            Dim dt As New DataTable
            Dim erromsg As String = String.Empty
            ' Mode 1 builds the preview statement; its result fills the grid and is never written
            ' to disk.
            s = ObjMaster.getBrokerageFileGenerate(FinancialYear, 1, conn)
            dt = New DataTable
            dt = GF.GetDataTable(s, ConnString, ServiceName, HeaderCode(0), erromsg, conn)
            ' A status starting with "SS" means success; any other status shows its text from the
            ' third character on and stops before the grid is rebound, so the previous data stays
            ' visible.
            If erromsg.Substring(0, 2) <> "SS" Then
                Dim _msgerr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(erromsg.Substring(2), Me.Text)
                Exit Sub
            End If
            grConMain.DataSource = dt
            ' An empty result is still bound, and the column layout below still runs after the
            ' message.
            If dt.Rows.Count = 0 Then
                Dim _msg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("No Data Found!!")
            End If
            ' The captions and widths assume the mode-1 result has these exact column names; any
            ' exception raised in this block goes to ConfirmError instead of reaching the user
            ' unhandled.
            grvwMain.Columns("LedgerId").Visible = False
            grvwMain.Columns("OptionCode").Caption = "Option Code"
            grvwMain.Columns("OptionText").Caption = "Option Text"
            grvwMain.Columns("OptionPosition").Caption = "Position"
            grvwMain.Columns("InvestorType_FOP").Caption = "FOP"

            grvwMain.Columns("BankName").Caption = "Bank Name"
            grvwMain.Columns("MemberCode").Caption = "Member Code"
            grvwMain.Columns("LedgerCode").Caption = "Ledger Code"
            grvwMain.Columns("BankAccountNo").Caption = "Bank Account Number"
            grvwMain.Columns("LedgerDesc").Caption = "Ledger Description"
            grvwMain.Columns("OptionCode").Width = 75
            grvwMain.Columns("OptionText").Width = 250
            grvwMain.Columns("OptionPosition").Width = 75
            grvwMain.Columns("InvestorType_FOP").Width = 75
            grvwMain.Columns("BankName").Width = 82
            grvwMain.Columns("LedgerCode").Width = 111
            grvwMain.Columns("MemberCode").Width = 103
            grvwMain.Columns("BankAccountNo").Width = 106
            grvwMain.Columns("LedgerDesc").Width = 250
        Catch ex As Exception
            ConfirmError(ex, Nothing)
        End Try
    End Sub
    Private Sub cmdGenerate_Click(sender As Object, e As EventArgs) Handles cmdGenerate.Click
        Try
            Dim _msg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Are you Sure to Generate !!", Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo)
            If _msg = Windows.Forms.DialogResult.Yes Then

                Dim StrObj As String = String.Empty
                Dim dt As DataTable
                ' Mode 2 builds the generation statement, which must return OptionCode, BuyText
                ' and SellText columns for the loops below.
                StrObj = ObjMaster.getBrokerageFileGenerate(FinancialYear, 2, conn)

                dt = New DataTable
                Dim errormsg As String = String.Empty
                dt = GF.GetDataTable(StrObj, ConnString, ServiceName, HeaderCode(0), errormsg, conn)
                If errormsg.Substring(0, 2) <> "SS" Then
                    Dim _msgerr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errormsg.Substring(2), Me.Text)
                    Exit Sub
                End If

                Dim blnbuy As Boolean
                Dim blnsell As Boolean
                ' A first pass only decides which files are needed, so no save dialog opens for a
                ' side whose text is blank in every row.
                For i As Integer = 0 To dt.Rows.Count - 1
                    If Not String.IsNullOrWhiteSpace(dt.Rows(i)("BuyText")) Then
                        blnbuy = True
                    End If
                    If Not String.IsNullOrWhiteSpace(dt.Rows(i)("SellText")) Then
                        blnsell = True
                    End If
                Next
                ' The time uses dots because colons are not valid in Windows file names; for
                ' example, 14:05:09 gives BUY_14.05.09_.dat.
                Dim OutfilenameBuy As String = "BUY_" & TimeOfDay.ToString("HH.mm.ss") & "_.dat"
                Dim OutfilenameSell As String = "SELL_" & TimeOfDay.ToString("HH.mm.ss") & "_.dat"

                ' This starts as OK, so when no buy file is needed the cancel check below passes
                ' and the sell file is still offered.
                Dim result As DialogResult = Windows.Forms.DialogResult.OK
                If blnbuy = True Then
                    SaveFileDialog1.FileName = OutfilenameBuy
                    result = SaveFileDialog1.ShowDialog()
                End If

                ' Cancelling the buy dialog ends the whole run, so no sell file is written and the
                ' mode-3 statement does not run.
                If result = Windows.Forms.DialogResult.Cancel Then Exit Sub
                ' Neither header contains a comma, so each Split(",") yields one element and each
                ' inner loop writes exactly one line per row.
                Dim header As String = "00000000000000SAA01BO3310000000000000BSPL3310000001BOO0001INR0000000000"
                Dim txtHeader As String = "00000000000000SAA01SO3310000000000000BSPL3310000001SOO0101INR0000000000"
                If blnbuy = True Then

                    ' The writer replaces any existing file at the chosen path and is closed only
                    ' after every row has been written.
                    Dim sw As IO.StreamWriter = New IO.StreamWriter(SaveFileDialog1.FileName)
                    For i As Integer = 0 To dt.Rows.Count - 1
                        Dim arrStr() As String

                        arrStr = header.Split(",")
                        ' Each row with non-blank BuyText gives two lines: a TYPE_A line using
                        ' header and a TYPE_B line using txtHeader.
                        If Trim(dt.Rows(i)("BuyText")) <> "" Then
                            For j As Integer = 0 To arrStr.Length - 1
                                Dim strbuy As String = dt.Rows(i)("OptionCode") & ","
                                strbuy = strbuy & Trim(dt.Rows(i)("BuyText")) & ","
                                ' No comma is added after the type tag, so the header text follows
                                ' it directly, as in OptionCode,BuyText,TYPE_A0000…,yyyyMMdd,,
                                strbuy = strbuy & "TYPE_A"
                                strbuy = strbuy & arrStr(j) & ","
                                ' The date is always the calendar day before the run date, not a
                                ' date taken from the data.
                                strbuy = strbuy & DateAdd(DateInterval.Day, -1, Now.Date).ToString("yyyyMMdd") & ","
                                ' This extra comma, together with the one after the date, makes
                                ' every line end in two commas.
                                strbuy = strbuy & ","
                                sw.WriteLine(strbuy)
                            Next
                            arrStr = txtHeader.Split(",")
                            For j As Integer = 0 To arrStr.Length - 1
                                Dim strbuy As String = dt.Rows(i)("OptionCode") & ","
                                strbuy = strbuy & Trim(dt.Rows(i)("BuyText")) & ","
                                strbuy = strbuy & "TYPE_B"
                                strbuy = strbuy & arrStr(j) & ","
                                strbuy = strbuy & DateAdd(DateInterval.Day, -1, Now.Date).ToString("yyyyMMdd") & ","
                                strbuy = strbuy & ","
                                sw.WriteLine(strbuy)
                            Next
                        End If

                    Next
                    sw.Flush()
                    sw.Close()
                End If


                'Sell File
                If blnsell = True Then
                    SaveFileDialog1.FileName = OutfilenameSell
                    Dim resultSell As DialogResult = SaveFileDialog1.ShowDialog()
                    ' Cancelling here also skips the mode-3 step, even if the buy file was already
                    ' written.
                    If resultSell = Windows.Forms.DialogResult.Cancel Then Exit Sub
                    ' The sell file has the same layout as the buy file and uses the same two
                    ' header strings; only the text column and the file name differ.
                    Dim sw As IO.StreamWriter = New IO.StreamWriter(SaveFileDialog1.FileName)
                    For i As Integer = 0 To dt.Rows.Count - 1

                        Dim arrStr() As String
                        arrStr = header.Split(",")
                        If Trim(dt.Rows(i)("SellText")) <> "" Then
                            For j As Integer = 0 To arrStr.Length - 1
                                Dim strSell As String = dt.Rows(i)("OptionCode") & ","
                                strSell = strSell & Trim(dt.Rows(i)("SellText")) & ","
                                strSell = strSell & "TYPE_A"
                                strSell = strSell & arrStr(j) & ","
                                strSell = strSell & DateAdd(DateInterval.Day, -1, Now.Date).ToString("yyyyMMdd") & ","
                                strSell = strSell & ","
                                sw.WriteLine(strSell)
                            Next
                            arrStr = txtHeader.Split(",")
                            For j As Integer = 0 To arrStr.Length - 1
                                Dim strSell As String = dt.Rows(i)("OptionCode") & ","
                                strSell = strSell & Trim(dt.Rows(i)("SellText")) & ","
                                strSell = strSell & "TYPE_B"
                                strSell = strSell & arrStr(j) & ","
                                strSell = strSell & DateAdd(DateInterval.Day, -1, Now.Date).ToString("yyyyMMdd") & ","
                                strSell = strSell & ","
                                sw.WriteLine(strSell)
                            Next
                        End If

                    Next
                    sw.Flush()
                    sw.Close()
                End If

                '' Tag Bank Account 
                StrObj = ObjMaster.getBrokerageFileGenerate(FinancialYear, 3, conn)
                errormsg = GF.ExecuteQuery(StrObj, conn)
                ' Unlike the earlier checks, a status shorter than two characters counts as
                ' success here.
                If errormsg.Length >= 2 Then
                    If errormsg.Substring(0, 2) <> "SS" Then
                        Dim _msgerr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(errormsg.Substring(2), Me.Text)
                        Exit Sub
                    End If
                End If
                Dim _msgSucess As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Completed !!")
            End If
        Catch ex As Exception
            ConfirmError(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwMain_RowStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) Handles grvwMain.RowStyle
        Try
            ' Negative row handles are skipped, so only data rows are styled.
            If Not e.RowHandle < 0 Then
                ' Rows whose Flag value equals "Red" in any letter case get a vertical
                ' red-to-light-yellow gradient with black text; other rows keep the default style.
                If grvwMain.GetRowCellValue(e.RowHandle, "Flag") = "Red" Then
                    e.Appearance.Options.UseBackColor = True
                    e.Appearance.BackColor = Color.Red
                    e.Appearance.BackColor2 = Color.LightYellow
                    e.Appearance.ForeColor = Color.Black
                    e.Appearance.GradientMode = Drawing2D.LinearGradientMode.Vertical
                End If
            End If
        Catch ex As Exception
            ConfirmError(ex, Nothing)
            Exit Sub
        End Try
    End Sub
    Private Sub FrmBrokFileGen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
