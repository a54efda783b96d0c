' Builds one Oracle query from the form's firm, account code, batch, reference and period values,
' runs it through clsDataAccess, and binds the rows to GrVwJVFileimp. The query returns one row
' per matching TCTBACCT account, with debit and credit totals for that company's rows in the
' batch. SubLoadJVFileimp shows the wait form first and clears it in Finally, so it is removed
' even if the query fails. Option Compare Text makes VB string comparisons in this file
' case-insensitive, including the encryption flag check.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Entity
Imports CCMService.CCMWebService
Imports CCMService.Common
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraGrid.Views.Grid
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.DataProcessing.InMemoryDataProcessor.GroupAlgorithms
Imports DevExpress.XtraSpellChecker.Parser

Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SubLoadJVFileimp()
        ' The wait form stays up with its cancel button until the Finally block clears it.
        WaitForm.Instance("BtnCancel", Me) = True
        Try


        Dim FmtStrSql As String = ""
        Dim strAcctCode As String = ""
        Dim strAcctDesc As String = ""

        ' Each fragment ends with Chr(13), so the text stays readable in the debug log. Every
        ' embedded value has its single quotes doubled before it is placed inside a SQL literal.
        FmtStrSql = FmtStrSql & "SELECT '' AS RECTYPE, " & Chr(13)
        FmtStrSql = FmtStrSql & "REPLACE(TGBCOMP.CompName, '.', ' ') AS COMPANYNAME, " & Chr(13)
        FmtStrSql = FmtStrSql & "CASE " & Chr(13)
        ' Oracle treats substr position 0 as 1. For example, '1234-5678-21-0001' has 17 characters
        ' and its last hyphen at position 13, so the result is '1234' plus substr(5, 8) =
        ' '1234-5678-21'.
        FmtStrSql = FmtStrSql & " WHEN LENGTH (trim(TCTBACCT.AcctCode)) > 12 THEN substr(trim(TCTBACCT.AcctCode), 0, 4) || substr(trim(TCTBACCT.AcctCode), 5, (INSTR(trim(TCTBACCT.AcctCode), '-', -1)) - 5) " & Chr(13)
        FmtStrSql = FmtStrSql & " WHEN LENGTH (trim(TCTBACCT.AcctCode)) = 12 THEN substr(trim(TCTBACCT.AcctCode), 0, 11) " & Chr(13)
        FmtStrSql = FmtStrSql & " ELSE substr(trim(TCTBACCT.AcctCode), 0, 6) " & Chr(13)
        FmtStrSql = FmtStrSql & "END AS COSTCODE, " & Chr(13)
        FmtStrSql = FmtStrSql & "CASE " & Chr(13)
        FmtStrSql = FmtStrSql & " WHEN LENGTH (trim(TCTBACCT.AcctCode)) >= 12 THEN substr (trim (TCTBACCT.AcctCode) , 12) " & Chr(13)
        FmtStrSql = FmtStrSql & " ELSE substr (trim (TCTBACCT.AcctCode) , 7) " & Chr(13)
        FmtStrSql = FmtStrSql & " END AS ACCTGRP, " & Chr(13)
        FmtStrSql = FmtStrSql & "TTWCCOMP.DIGITCODE AS  ACNO , " & Chr(13)
        ' This is a correlated subquery that sums type-1 amounts for this company in the batch.
        ' NVL returns 0 when there are none, so the row still appears with a zero debit.
        FmtStrSql = FmtStrSql & "(SELECT NVL(SUM(CASE WHEN TRXTYPE = 1 THEN AMOUNT ELSE 0 END), 0) FROM TTWCDTL   WHERE TTWCDTL.BATCHNUM =    '" & HidRefNo.Value.ToString.Trim.Replace("'", "''") & "'     AND TTWCDTL.TRXTYPE =     1    AND TTWCDTL.COMPCD =      TTWCCOMP.COMPCD) AS DEBIT ," & Chr(13)
        ' This mirrors DEBIT for type-2 amounts.
        FmtStrSql = FmtStrSql & "(SELECT NVL(SUM(CASE WHEN TRXTYPE = 2 THEN AMOUNT ELSE 0 END), 0)  FROM TTWCDTL   WHERE TTWCDTL.BATCHNUM =    '" & HidRefNo.Value.ToString.Trim.Replace("'", "''") & "'     AND TTWCDTL.TRXTYPE =     2      AND TTWCDTL.COMPCD =      TTWCCOMP.COMPCD) AS CREDIT, " & Chr(13)
        FmtStrSql = FmtStrSql & "('" & HidCcmparef.Value.ToString.Trim.Replace("'", "''") & "') AS REFERENCE1, " & Chr(13)
        FmtStrSql = FmtStrSql & "('" & HidPeriod.Value.ToString.Trim.Replace("'", "''") & "') AS REFERENCE2 " & Chr(13)
        FmtStrSql = FmtStrSql & "FROM TCTBACCT " & Chr(13)
        FmtStrSql = FmtStrSql & "INNER JOIN TTWCCOMP ON TTWCCOMP.COMPID = TCTBACCT.COMPID " & Chr(13)
        FmtStrSql = FmtStrSql & "INNER JOIN TMSBGEN ON TMSBGEN.PARACD = TTWCCOMP.BANKCD AND TMSBGEN.PARAGRPCD = '04' " & Chr(13)
        FmtStrSql = FmtStrSql & "INNER JOIN TGBCOMP ON TGBCOMP.CompFirm = '" & leFirm.EditValue.ToString.Trim.Replace("'", "''") & "' AND TGBCOMP.compcode = '" & LEAcctcode.Text.Replace("'", "''") & "' " & Chr(13)
        ' The batch master is joined by batch number alone, so its PAYCD and JTYPE are available
        ' to the AcFloat filter below.
        FmtStrSql = FmtStrSql & "INNER JOIN TTWCMST ON TTWCMST.BATCHNUM = '" & HidRefNo.Value.ToString.Replace("'", "''") & "' " & Chr(13)
        FmtStrSql = FmtStrSql & "WHERE TCTBACCT.AcFirm = '" & leFirm.EditValue.ToString.Trim.Replace("'", "''") & "' " & Chr(13)
        FmtStrSql = FmtStrSql & "AND 1 = (CASE " & Chr(13)
        ' Accounts ending in '00' are dropped unless AcDefault is 'P'. A null AcDefault is treated
        ' as a blank, so it is dropped.
        FmtStrSql = FmtStrSql & "WHEN TCTBACCT.AcctCode LIKE '%00' " & Chr(13)
        FmtStrSql = FmtStrSql & "and NVL(TCTBACCT.AcDefault, ' ') <> 'P' THEN 0 " & Chr(13)
        FmtStrSql = FmtStrSql & "ELSE 1 " & Chr(13)
        FmtStrSql = FmtStrSql & "END) " & Chr(13)
        FmtStrSql = FmtStrSql & "AND 1 = (CASE " & Chr(13)
        ' Only the '02' branch yields 1. A row passes this filter only when the selected company's
        ' group is '02'.
        FmtStrSql = FmtStrSql & "WHEN TGBCOMP.COMPGROUP IN ('02') THEN 1 " & Chr(13)
        FmtStrSql = FmtStrSql & "WHEN TCTBACCT.ACCTCODE LIKE '%23-0002%' THEN 2 " & Chr(13)
        FmtStrSql = FmtStrSql & "ELSE 3 " & Chr(13)
        FmtStrSql = FmtStrSql & "END) " & Chr(13)
        FmtStrSql = FmtStrSql & "AND 1 = (CASE " & Chr(13)
        FmtStrSql = FmtStrSql & "WHEN TCTBACCT.AcFloat = CASE " & Chr(13)
        ' If PAYCD and JTYPE match neither branch, the comparison is against '', which Oracle
        ' treats as NULL. Equality then never holds, and no rows are returned.
        FmtStrSql = FmtStrSql & "WHEN NVL(TTWCMST.PAYCD, ' ') = 'j' AND TTWCMST.JTYPE = 0 THEN 'ABKCR' " & Chr(13)
        FmtStrSql = FmtStrSql & "WHEN NVL(TTWCMST.PAYCD, ' ') IN ('j', 'k') AND TTWCMST.JTYPE = 1 THEN 'IBKCR' " & Chr(13)
        FmtStrSql = FmtStrSql & "ELSE '' " & Chr(13)
        FmtStrSql = FmtStrSql & "END THEN 1 ELSE 0 END) " & Chr(13)
        FmtStrSql = FmtStrSql & "AND CASE " & Chr(13)
        ' The first WHEN that matches decides the result. For a group '02' company, an account
        ' like '%21-0001%' is kept before the later patterns are tested. Any result other than 0
        ' keeps the row.
        FmtStrSql = FmtStrSql & " WHEN NVL((SELECT COMPGROUP FROM TGBCOMP WHERE TGBCOMP.COMPCODE = '" & LEAcctcode.Text.Replace("'", "''") & "' AND TGBCOMP.COMPFIRM = '" & leFirm.EditValue.ToString.Trim.Replace("'", "''") & "'),'') = '02' AND TCTBACCT .ACCTCODE LIKE '%21-0001%' THEN 1 " & Chr(13)
        FmtStrSql = FmtStrSql & " WHEN TCTBACCT.ACCTCODE LIKE '%12-0001%' THEN 3 " & Chr(13)
        FmtStrSql = FmtStrSql & " WHEN TCTBACCT.ACCTCODE LIKE '%18-0005%' THEN 3 " & Chr(13)
        FmtStrSql = FmtStrSql & " WHEN NVL((SELECT COMPGROUP FROM TGBCOMP WHERE TGBCOMP.COMPCODE = '" & LEAcctcode.Text.Replace("'", "''") & "' AND TGBCOMP.COMPFIRM = '" & leFirm.EditValue.ToString.Trim.Replace("'", "''") & "') , ' ') " & Chr(13)
        FmtStrSql = FmtStrSql & " in ('02', '10', '11') AND TCTBACCT .ACCTCODE LIKE '%15-0002%' then 3 " & Chr(13)
        FmtStrSql = FmtStrSql & " when TCTBACCT .ACCTCODE  LIKE '%06-0002%' then 3 " & Chr(13)
        FmtStrSql = FmtStrSql & " when TCTBACCT .ACCTCODE  LIKE '%08-0002%' then 3 " & Chr(13)
        FmtStrSql = FmtStrSql & " when TCTBACCT .ACCTCODE  LIKE '%18-0002%' then 3 " & Chr(13)
        FmtStrSql = FmtStrSql & " when NVL((SELECT COMPGROUP FROM TGBCOMP WHERE TGBCOMP.COMPCODE = '" & LEAcctcode.Text.Replace("'", "''") & "' AND TGBCOMP.COMPFIRM = '" & leFirm.EditValue.ToString.Trim.Replace("'", "''") & "'), '') " & Chr(13)
        FmtStrSql = FmtStrSql & " in ('02', '07') and TCTBACCT .ACCTCODE  LIKE '%15-0005%' then 3 " & Chr(13)
        FmtStrSql = FmtStrSql & " ELSE 0 " & Chr(13)
        FmtStrSql = FmtStrSql & " END <> 0 "

        If modGlobal.gstrSqlEncrypt = "Y" Then
            ' The random nonce is appended as a SQL comment. It makes each encrypted text differ
            ' without changing what the query does.
            modGlobal.gstrSqlNonce = CStr(Rnd())
            FmtStrSql = FmtStrSql & " --" & modGlobal.gstrSqlNonce
            Logger.WriteLog(LogCategory.Debug, "SQL before encryption : " & FmtStrSql)
            FmtStrSql = CommonCryptoEngine.EncryptSql(FmtStrSql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "SQL after encryption : " & FmtStrSql)
        End If

        ' When the flag is "Y", the encrypted text is sent, and the same flag is passed so the
        ' service can handle it.
        dtJVFileimp = clsDataAccess.FetchDataTable(FmtStrSql, modGlobal.gstrServiceUrl, modGlobal.gstrUserId, modGlobal.garrDbInfo(0), strAcctDesc, modGlobal.gstrSqlEncrypt)
        ' The message only informs the user. The grid is still cleared below, so an empty result
        ' leaves an empty, read-only grid.
        If dtJVFileimp.Rows.Count = 0 Then DevExpress.XtraEditors.XtraMessageBox.Show("No Record Found", "Message - " & Text, MessageBoxButtons.OK)
        GrConJVFileimp.DataSource = Nothing
        ' Clearing the columns lets the new data source generate a fresh set of columns.
        GrVwJVFileimp.Columns.Clear()
        GrVwJVFileimp.OptionsBehavior.Editable = False
        If dtJVFileimp.Rows.Count > 0 Then
            GrConJVFileimp.DataSource = dtJVFileimp.DefaultView
            GrVwJVFileimp.OptionsBehavior.Editable = True
            SubFormatJVFileimpGrid()
            ' Columns are hidden by position, so reordering the SELECT or the columns set up by
            ' SubFormatJVFileimpGrid changes which fields stay visible.
            GrVwJVFileimp.Columns(0).Visible = False
            GrVwJVFileimp.Columns(2).Visible = False
            GrVwJVFileimp.Columns(3).Visible = False
            GrVwJVFileimp.Columns(4).Visible = False
            GrVwJVFileimp.Columns(5).Visible = False
            GrVwJVFileimp.Columns(6).Visible = False
            GrVwJVFileimp.Columns(7).Visible = False
            GrVwJVFileimp.Columns(8).Visible = False
            GrVwJVFileimp.Columns(12).Visible = False
            GrVwJVFileimp.Columns(13).Visible = False
            GrVwJVFileimp.Columns(25).Visible = False
            GrVwJVFileimp.Columns(26).Visible = False
            GrVwJVFileimp.Columns(27).Visible = False
            GrVwJVFileimp.Columns(28).Visible = False
            GrVwJVFileimp.BestFitColumns()
            ' This needs a column named SELECT to exist after formatting. Without it, the lookup
            ' by name fails.
            GrVwJVFileimp.Columns("SELECT").ColumnEdit = RepItemJVFileimp
        End If
        Finally
        ' This runs on both success and exception, so the wait form never stays open after the
        ' query.
        WaitForm.Instance("BtnCancel", Nothing) = False
        End Try
    End Sub
End Class
