' Builds an opening-balance report from two filters, Exchange and Branch, each taken either from a
' lookup editor or, when its All box is ticked, from every row the editor was loaded with. On load
' both All boxes are ticked and the lookups are filled from queries built by the shared
' clsLdmasterdetails instance and run through FillGrid. When printing, AllValues and QuotedList
' turn each filter into a quoted, comma-separated list for the report query. The resulting table
' is bound to the ReportOpeningBalance cells and group headers before the preview opens.
Imports TORVEDOR.clsLdmasterdetails
Imports DevExpress.XtraReports.UI
Public Class FrmLDOpeningBalPrint

    ''' <summary>
    ''' One instance builds all three queries: the branch list, the exchange list and the report.
    ''' </summary>
    Private ObjclsLdMasterDetailsdll As New TORVEDOR.clsLdmasterdetails

    Private Shadows Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim ObjReport As New ReportOpeningBalance
        Dim ObjLdOpeningBalance As New FrmLDOpeningBalance
        ' DBConnect runs before any query here is built or executed.
        DBConnect()
        Dim buildExchange As String = "", Optioncon As String = ""
        Dim ExchangeCnt, BranchCnt As String
        ' When an All box is ticked, its list holds every value loaded into the editor; otherwise
        ' it comes from the editor text.
        ExchangeCnt = QuotedList(If(ChkAllExchange.CheckState = CheckState.Checked, AllValues(LeExchange.Properties.DataSource, "PartName"), LeExchange.Text))
        BranchCnt = QuotedList(If(ChkAllBranch.CheckState = CheckState.Checked, AllValues(LeBranch.Properties.DataSource, "Branch"), LeBranch.Text))

        ' Selector 7 asks for the report query, with ExchangeCnt and BranchCnt carrying the two
        ' filters.
        buildExchange = ObjclsLdMasterDetailsdll.getLdOpeningBalance(msPrjCode, 7, ExchangeCnt, BranchCnt, "", msComCode)
        Dim dtExpLedger As New DataTable
        ' The returned table must hold the PartName, Cost_CenterName, Debit, Credit, Exchange and
        ' Branch columns that the bindings below name.
        dtExpLedger = FillGrid(buildExchange, msCCMSSQLServername, msCCMSdbuserid, msCCMSdbuserPass(0), Optioncon, msComCode)
        With ObjReport
            .cTxtReportComapnyName.Text = mbCCMSCompany
            .cTxtRptAdress123.Text = mbCCMSAddress1 & "," & mbCCMSAddress2 & "," & mbCCMSAddress3
            .cTxtRptPinCity.Text = mbCCMSPin & "," & mbCCMSRegion
            .cTxtRptState.Text = mbCCMSState
            .cTxtPageComapnyName.Text = mbCCMSCompany
            .cTxtRptFinancialYear.Text = mbCCMSFinancialYear
            .cTxtRptHFinancialYear.Text = mbCCMSFinancialYear
            .DataSource = dtExpLedger
            Dim bindingCode As DevExpress.XtraReports.UI.XRBinding = .XrTblCellCode.DataBindings.Add("Text", dtExpLedger, "PartName")
            Dim bindingacname As DevExpress.XtraReports.UI.XRBinding = .XrTblCellACName.DataBindings.Add("Text", dtExpLedger, "Cost_CenterName")
            .XrTblCellOpDebit.DataBindings.Add("Text", dtExpLedger, "Debit")
            Dim bindingCredit As DevExpress.XtraReports.UI.XRBinding = .XrTblCellOpCredit.DataBindings.Add("Text", dtExpLedger, "Credit")
            Dim bindingDebitTotal As DevExpress.XtraReports.UI.XRBinding = .XrTblDebitTotal.DataBindings.Add("Text", dtExpLedger, "Debit")
            Dim bindingCreditTotal As DevExpress.XtraReports.UI.XRBinding = .XrTblCreditTotal.DataBindings.Add("Text", dtExpLedger, "Credit")
            ' Rows are grouped by the Branch and Exchange columns in their header bands, and the
            ' header text cells bind to the same columns so each group shows its own name.
            Dim GroupFieldForBranch As New DevExpress.XtraReports.UI.GroupField("Branch")
            Dim GroupFieldForExchange As New DevExpress.XtraReports.UI.GroupField("Exchange")
            ObjReport.GrpHeaderBranch.GroupFields.Add(GroupFieldForBranch)
            ObjReport.GrpHeaderExchange.GroupFields.Add(GroupFieldForExchange)
            Dim cTxtRptExchange As DevExpress.XtraReports.UI.XRBinding = .cTxtRptExchange.DataBindings.Add("Text", dtExpLedger, "Exchange")
            Dim cTxtRptBranch As DevExpress.XtraReports.UI.XRBinding = .cTxtRptBranch.DataBindings.Add("Text", dtExpLedger, "Branch")
            .cTxtRptHExchange.DataBindings.Add("Text", dtExpLedger, "Exchange")
            .cTxtRptHBranch.DataBindings.Add("Text", dtExpLedger, "Branch")
        End With
        ObjReport.ShowPreview()
        ' Closing right after the preview means a different filter choice needs the form opened
        ' again.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns text separated by "' , '" into a quoted list: each piece has its single quotes
    ''' doubled, then the pieces are wrapped in quotes and joined by commas. Example: "A' , 'O'B"
    ''' splits into A and O'B, giving 'A','O''B'. Null or empty text gives ''.
    ''' </summary>
    Private Shared Function QuotedList(ByVal text As String) As String
        Dim parts As String() = If(text, "").Split(New String() {"' , '"}, StringSplitOptions.None)
        For i As Integer = 0 To parts.Length - 1
            parts(i) = parts(i).Replace("'", "''")
        Next
        Return String.Format("'{0}'", String.Join("','", parts))
    End Function

    ''' <summary>
    ''' Reads one column from every row of the lookup's source, which must be a DataTable, and joins
    ''' the values with the same separator QuotedList splits on. With zero rows the array is empty,
    ''' the join gives an empty string, and QuotedList then yields ''.
    ''' </summary>
    Private Shared Function AllValues(ByVal source As Object, ByVal column As String) As String
        Dim dt As DataTable = CType(source, DataTable)
        Dim values(dt.Rows.Count - 1) As String
        For i As Integer = 0 To dt.Rows.Count - 1
            values(i) = dt.Rows(i).Item(column).ToString
        Next
        Return String.Join("' , '", values)
    End Function

    Private Shadows Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' Closing asks for confirmation first, and No leaves the form open.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to close the form...", "Close the Form", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Me.Close()
        End If
    End Sub

    Private Sub FrmLDOpeningBalPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        ' Ticking both boxes first means that, whenever the state actually changes, the
        ' CheckStateChanged handlers disable the lookups before they are filled.
        ChkAllBranch.CheckState = CheckState.Checked
        ChkAllExchange.CheckState = CheckState.Checked
        Call FillBranch()
        Call FillExchange()

    End Sub
    Private Sub FillBranch()
        Dim bstring As String = ""
        Dim partbranch As String = ""
        Dim dtbranch As New DataTable
        ' Selector 4 builds the branch-list query, and its Branch column is both shown and used as
        ' the value.
        bstring = ObjclsLdMasterDetailsdll.getLdOpeningBalance(msPrjCode, 4, "", "", "", msComCode)
        dtbranch = FillGrid(bstring, msCCMSSQLServername, msCCMSdbuserid, msCCMSdbuserPass(0), partbranch, msComCode)
        With LeBranch
            .Properties.DataSource = dtbranch
            .Properties.DisplayMember = "Branch"
            .Properties.ValueMember = "Branch"
            ' The table must hold at least one row, or this throws. The first row's branch
            ' becomes the starting text.
            .Text = dtbranch.Rows(0).Item("Branch").ToString
        End With
    End Sub

    Private Sub FillExchange()
        Dim exchangeString As String = ""
        Dim partexchange As String = ""
        Dim dtexchange As New DataTable
        ' Selector 5 builds the exchange-list query, whose PartName column feeds this editor and
        ' later AllValues.
        exchangeString = ObjclsLdMasterDetailsdll.getLdOpeningBalance(msPrjCode, 5, "", "", "", msComCode)
        dtexchange = FillGrid(exchangeString, msCCMSSQLServername, msCCMSdbuserid, msCCMSdbuserPass(0), partexchange, msComCode)
        With LeExchange
            .Properties.DataSource = dtexchange
            .Properties.DisplayMember = "PartName"
            .Properties.ValueMember = "PartName"
            ' The table must hold at least one row, or this throws. The first row's PartName
            ' becomes the starting text.
            .Text = dtexchange.Rows(0).Item("PartName").ToString
        End With
    End Sub

    ''' <summary>
    ''' Space reloads the list and resets the text to the first row, so any ticked items are
    ''' replaced.
    ''' </summary>
    Private Sub LeBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LeBranch.KeyDown
        If e.KeyCode = Keys.Space Then
            Call FillBranch()
        End If
    End Sub

    ''' <summary>
    ''' As with the branch editor, Space reloads the exchange list and resets its text to the first
    ''' row.
    ''' </summary>
    Private Sub LeExchange_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LeExchange.KeyDown
        If e.KeyCode = Keys.Space Then
            Call FillExchange()
        End If
    End Sub

    ''' <summary>
    ''' Ticking All disables the branch editor, since printing then ignores its text. Unticking
    ''' enables and focuses it so a branch can be chosen.
    ''' </summary>
    Private Sub ChkAllBranch_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkAllBranch.CheckStateChanged
        If ChkAllBranch.CheckState = CheckState.Checked Then
            LeBranch.Enabled = False
        Else
            LeBranch.Enabled = True
            LeBranch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the branch box for the exchange editor.
    ''' </summary>
    Private Sub ChkAllExchange_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkAllExchange.CheckStateChanged
        If ChkAllExchange.CheckState = CheckState.Checked Then
            LeExchange.Enabled = False
        Else
            LeExchange.Enabled = True
            LeExchange.Focus()
        End If
    End Sub

End Class
