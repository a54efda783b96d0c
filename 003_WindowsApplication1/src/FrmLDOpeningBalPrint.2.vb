' Prints the opening balance report. On load, both All check boxes are checked and the branch and
' exchange lookups are filled from the linked database. The print button builds one SQL query,
' applies a branch or exchange filter only when its All box is unchecked, and binds the result to
' the report's cells, totals and branch/exchange group headers. It then shows the preview and
' closes the form.
Option Compare Text

Public Class FrmLDOpeningBalPrint
    ''' <summary>
    ''' Runs in a fixed order: company details, SQL text, data fetch, report binding, then preview
    ''' and close.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim Report As New ReportOpeningBalance
        Dim Frm As New FrmLDOpeningBalance
        Dim dt As DataTable

        ' Called before the report header fields below are filled from the gcCompany globals.
        SetCompanydetails()

        Dim strErrMsg As String = ""
        Dim strSql As String = ""
        strSql = ""
        strSql = strSql & " Select tblOpenbal.cAccountcode as ""Code"","
        strSql = strSql & " Ldfibs.Fibsacct as ""AccountName"","
        strSql = strSql & " tblOpenbal.nOpening     as nOpening,"
        ' decode puts a single space in OpDebit when cDebitcredit is 'Credit', and the amount
        ' otherwise. The next line puts a space in OpCredit only when cDebitcredit equals 'Debit '
        ' with the trailing space, and the amount otherwise.
        strSql = strSql & " decode(tblOpenbal.cDebitcredit,'Credit',' ',tblOpenbal.nOpening) as ""OpDebit"","
        strSql = strSql & " decode(tblOpenbal.cDebitcredit,'Debit ',' ',tblOpenbal.nOpening) as ""OpCredit"","
        strSql = strSql & " tblOpenbal.cBranch      as ""Branch"","
        strSql = strSql & " tblOpenbal.cExchcode    as ""Exchange"""
        ' Both tables are read over the Cmldlink database link and joined on firm number and
        ' account code.
        strSql = strSql & " From tblOpenbal@Cmldlink  tblOpenbal,Ldfibs@Cmldlink "
        strSql = strSql & " where tblopenbal.cfirmnumber = Ldfibs.firmnumber"
        strSql = strSql & " and tblopenbal.caccountcode=Ldfibs.oowncode"
        ' Exchange and branch filters come from the editor text, unless the matching All check box
        ' is checked, in which case that filter is left out.
        If ChkAllExchange.CheckState <> CheckState.Checked Then
            strSql = strSql & " and cexchcode in "
            ' Quotes are doubled first, then each ", " becomes "','". So editor text "A, B" yields
            ' ('A','B'), while "A,B" without a space stays the single value 'A,B'.
            strSql = strSql & String.Format("('{0}')", LeExchange.Text.Replace("'", "''").Replace(", ", "','"))
        End If
        If ChkAllBranch.CheckState <> CheckState.Checked Then
            strSql = strSql & " and cbranch in "
            strSql = strSql & String.Format("('{0}')", LeBranch.Text.Replace("'", "''").Replace(", ", "','"))
        End If
        ' Rows whose opening amount is zero are left out of the report.
        strSql = strSql & " and tblopenbal.nopening!='0.00'"
        dt = New DataTable
        dt = LD_DataTable(strSql, gcUserId, gcUserPass, gcDataString(0), strErrMsg)

        With Report

            .cTxtReportComapnyName.Text = gcCompanyName
            .cTxtRptAdress123.Text = gccompanyAdd1 & " " & gcCompanyAdd2 & " " & gcCompanyAdd3
            .cTxtRptPinCity.Text = gcCompanyCity & " " & gcCompanypin
            .cTxtRptState.Text = gcCompanyState
            .cTxtPageComapnyName.Text = gcCompanyName
            .cTxtRptFinancialYear.Text = gcFinancialyear
            .cTxtRptHFinancialYear.Text = gcFinancialyear
            ' Cells bind by column name, so the quoted aliases in the SELECT ("Code",
            ' "AccountName", "OpDebit", "OpCredit", "Branch", "Exchange") must match these strings
            ' exactly.
            .DataSource = dt

            .XrTblCellCode.DataBindings.Add("Text", dt, "Code")
            .XrTblCellACName.DataBindings.Add("Text", dt, "AccountName")
            .XrTblCellOpDebit.DataBindings.Add("Text", dt, "OpDebit")
            .XrTblCellOpCredit.DataBindings.Add("Text", dt, "OpCredit")
            ' The total cells bind to the same columns as the detail cells; only the report design
            ' decides how they sum.
            .XrTblDebitTotal.DataBindings.Add("Text", dt, "OpDebit")
            .XrTblCreditTotal.DataBindings.Add("Text", dt, "OpCredit")

            'GROUP BY START
            Dim Field As DevExpress.XtraReports.UI.GroupField
            Dim Field1 As DevExpress.XtraReports.UI.GroupField


            ' Groups are built on the Branch and Exchange aliases, so rows are grouped first by
            ' branch header, then by exchange header.
            Field = New DevExpress.XtraReports.UI.GroupField("Branch")
            Field1 = New DevExpress.XtraReports.UI.GroupField("Exchange")
            Report.GrpHeaderBranch.GroupFields.Add(Field)
            Report.GrpHeaderExchange.GroupFields.Add(Field1)
            'GROUP BY END

            .cTxtRptExchange.DataBindings.Add("Text", dt, "Exchange")
            .cTxtRptBranch.DataBindings.Add("Text", dt, "Branch")
            .cTxtRptHExchange.DataBindings.Add("Text", dt, "Exchange")
            .cTxtRptHBranch.DataBindings.Add("Text", dt, "Branch")

        End With
        ' The preview opens and the selection form then closes.
        Report.ShowPreview()
        Me.Close()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Dim result As Integer
        ' Only a Yes answer closes the form; No leaves it open.
        result = DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to Exit This Form ?", "ZENSATRO - Opening Balance PrintOut", MessageBoxButtons.YesNo)
        If (result = DialogResult.Yes) Then
            Me.Close()
        End If
    End Sub

    Private Sub FrmOpeningBalPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        ' Both filters start in the All state, so a report printed straight away is not filtered
        ' by branch or exchange.
        ChkAllBranch.CheckState = CheckState.Checked
        ChkAllExchange.CheckState = CheckState.Checked
        GetBranchCode()
        GetExchange()


    End Sub

    Private Sub GetBranchCode()
        Dim strsql As String = ""
        Dim strErrMsg As String = ""
        Dim Data_Table As New DataTable
        strsql = ""
        ' The union adds a row with a blank branch. The result column takes its name "Branch" from
        ' the first select.
        strsql = " select branch.branchcode  as ""Branch"" from branch@cmldlink union select ' ' as type from dual"
        Data_Table = LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), strErrMsg)

        With LeBranch
            .Properties.DataSource = Data_Table
            .Properties.DisplayMember = "Branch"
            .Properties.ValueMember = "Branch"
            ' Rows(1) skips row 0, which the blank union row is meant to take. With fewer than two
            ' rows the text is left as it is.
            If Data_Table.Rows.Count > 1 Then
                .Text = Data_Table.Rows(1).Item("Branch").ToString
            End If
        End With

    End Sub
    Private Sub GetExchange()
        Dim strsql As String = ""
        Dim strErrMsg As String = ""
        Dim Data_Table As New DataTable
        strsql = ""
        ' The blank row needs two columns to match the first select, whose aliases "Code" and
        ' "Segment" name the result columns.
        strsql = " select distinct exchange.code as ""Code"",exchange.csegmentpermitted as ""Segment"" from exchange@cmldlink   union select ' ' as type ,' ' as type  from dual"

        Data_Table = LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), strErrMsg)

        With LeExchange
            .Properties.DataSource = Data_Table
            .Properties.DisplayMember = "Code"
            .Properties.ValueMember = "Code"
            ' Same rule as for branches: with fewer than two rows the text is left as it is.
            If Data_Table.Rows.Count > 1 Then
                .Text = Data_Table.Rows(1).Item("Code").ToString
            End If
        End With

    End Sub

    Private Sub LeBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles LeBranch.KeyDown
        ' Pressing Space reloads the list from the database and resets the text to the second
        ' row's branch.
        If e.KeyCode = Keys.Space Then
            GetBranchCode()
        End If
    End Sub

    Private Sub LeExchange_KeyDown(sender As Object, e As KeyEventArgs) Handles LeExchange.KeyDown
        If e.KeyCode = Keys.Space Then
            GetExchange()
        End If
    End Sub

    Private Sub ChkAllBranch_CheckStateChanged(sender As Object, e As EventArgs) Handles ChkAllBranch.CheckStateChanged
        ' Checking All disables the editor, because its text is ignored when the SQL is built.
        ' Unchecking enables the editor and gives it focus.
        If ChkAllBranch.CheckState = CheckState.Checked Then
            LeBranch.Enabled = False
        Else
            LeBranch.Enabled = True
            LeBranch.Focus()
        End If
    End Sub

    Private Sub ChkAllExchange_CheckStateChanged(sender As Object, e As EventArgs) Handles ChkAllExchange.CheckStateChanged
        If ChkAllExchange.CheckState = CheckState.Checked Then
            LeExchange.Enabled = False
        Else
            LeExchange.Enabled = True
            LeExchange.Focus()
        End If
    End Sub
End Class
