' Refreshes the client transmit grid for the account type picked in leAcctType. It builds one SQL
' query whose table, filters and ordering depend on the selected position and on whether
' strCentralAccess is "Y", then runs it through CCMModule.pFillDatatable and binds the result to
' grVwTransmit. When strCCMFlavor is "CCM", the query is tagged with a random trailing comment and
' encrypted before it is sent. A non-empty result locks Refresh, enables Save, Excel and Exit, and
' loads the tab pages matching the selection, recording that choice in three Y/N fields. Option
' Compare Text makes every string "=" test here case-insensitive, so "y", "ccm" and "true" also
' match.
Option Compare Text

Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.TextEdit

Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the last query result; the grid is bound to its DefaultView, so the grid shows this
    ''' table's rows.
    ''' </summary>
    Private dtTransmitted As DataTable
    ''' <summary>
    ''' Set to "Y" or "N" at the end of a successful refresh to record whether the property section
    ''' was loaded; the juridical and deposit fields follow the same rule.
    ''' </summary>
    Private sPropertyTab As String
    Private sJuridicalTab As String
    Private sDepositTab As String
    ''' <summary>
    ''' Random text added as a trailing SQL comment on the CCM path, so the query string differs
    ''' from one refresh to the next without changing its result.
    ''' </summary>
    Private sQueryNonce As String

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil; Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Shared Function QuoteSql(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ' An empty text or an index below zero means nothing was picked from the list, so no query
        ' is built and the lookup gets focus again.
        If leAcctType.Text = "" OrElse leAcctType.ItemIndex < 0 Then
            Dim dlg = XtraMessageBox.Show("Please select the Account Description from the dropdown list before clicking the Submit button!", "CCM - " & Text, MessageBoxButtons.OK)
            leAcctType.Enabled = True
            leAcctType.Focus()
            Return
        End If
        Dim sCriteria As String = ""
        Dim strWhere As String = ""
        ' The refresh is audited once validation passes, before the query runs, so it is recorded
        ' even when no rows come back.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, ModuleNames.Entrance.ClientLevel.Transmit)
        ' The central-access branch queries without branch codes; the other branch adds a
        ' ListofbranchCode column to every row.
        If strCentralAccess = "Y" Then
            ' ItemIndex + 1 turns the zero-based list position into the 1 to 7 codes used by every
            ' branch and by the Select Case below.
            If leAcctType.ItemIndex + 1 = 1 Then
                sCriteria = " select * from ("
                sCriteria = sCriteria & " select idcif,Retrieveno, NULL fapcn, fullname,NVL(nextapraisal, nextreview) asproc,"
                sCriteria = sCriteria & " description acctype, accesscomputer, (select signon_id from jv_users where signon_nm = accessuser) accessuser"
                sCriteria = sCriteria & " from  clienttrparam_w"
                sCriteria &= " where acctype <> '" & QuoteSql(leAcctType.EditValue) & "'"
                ' The outer "where 1 = 1" gives a fixed WHERE clause that more "and" conditions
                ' could be appended to.
                sCriteria = sCriteria & " ) a where 1 = 1  "
            ElseIf leAcctType.ItemIndex + 1 = 2 Or leAcctType.ItemIndex + 1 = 3 Then
                sCriteria = "select * from ("
                sCriteria = sCriteria & " select idcif, retrieveno, fapcn, corpname fullname, NVL(nextapraisal, nextreview) asproc,"
                sCriteria = sCriteria & " description acctype, accesscomputer, accessuser"
                sCriteria = sCriteria & " from"
                ' The line breaks only add whitespace between FROM and the table name; the tabs in
                ' the later cases do the same.
                sCriteria = sCriteria & vbCrLf
                sCriteria = sCriteria & vbCrLf
                sCriteria = sCriteria & " clientcollparam_w b where 1 = 1"
                ' Here the numeric position is compared, not the edit value, and nvl maps a null
                ' acctcode to 0; for position 3 this yields "nvl(acctcode, 0) <> 3", so rows with
                ' no code also pass.
                sCriteria = sCriteria & " and nvl(acctcode, 0) <> " & CStr(leAcctType.ItemIndex + 1)
                sCriteria = sCriteria & " and corpname is not null"
                sCriteria = sCriteria & " ) a where 1 = 1  "
            ElseIf leAcctType.ItemIndex + 1 = 4 Or leAcctType.ItemIndex + 1 = 5 Then
                sCriteria = "select * from ("
                sCriteria = sCriteria & " select idcif, retrieveno, fapcn, corpname fullname, NVL(nextapraisal, nextreview) asproc,"
                sCriteria = sCriteria & " dbpurpose acctype, accesscomputer, accessuser"
                sCriteria = sCriteria & " from"
                sCriteria = sCriteria & vbTab
                sCriteria = sCriteria & vbTab
                sCriteria = sCriteria & " clientcollparam_w b where 1 = 1"
                sCriteria &= " and acctype <> '" & QuoteSql(leAcctType.EditValue) & "'"
                sCriteria = sCriteria & " and fapcn is not null"
                sCriteria = sCriteria & " ) a where 1 = 1  "
            ElseIf leAcctType.ItemIndex + 1 = 6 Or leAcctType.ItemIndex + 1 = 7 Then
                sCriteria = "select * from ("
                sCriteria = sCriteria & " select idcif, retrieveno, fapcn, corpname fullname, NVL(nextapraisal, nextreview) asproc,"
                sCriteria = sCriteria & " description acctype, accesscomputer, accessuser, ref"
                sCriteria = sCriteria & " from"
                sCriteria = sCriteria & vbTab
                sCriteria = sCriteria & vbCrLf
                sCriteria = sCriteria & " clientcollparam_w b where 1 = 1"
                sCriteria &= " and acctype = '" & QuoteSql(leAcctType.EditValue) & "'"
                sCriteria = sCriteria & " and nvl(nextapraisal, nextreview) is not null"
                sCriteria = sCriteria & " ) a where 1 = 1  "
            End If
        Else
            If leAcctType.ItemIndex + 1 = 1 Then
                sCriteria = "select * from  "
                sCriteria = sCriteria & " (select ListofbranchCode,idcif,retrieveno,NULL fapcn,fullname,NVL(nextapraisal, nextreview) asproc,dbpurpose acctype,accesscomputer,accessuser  "
                ' The listagg subquery returns one row, a comma-separated list of quoted codes
                ' such as 'A','B', which the comma join repeats on every client row.
                sCriteria = sCriteria & " from clienttrparam_w a,  (select listagg ('''' || branchCode|| '''' , ',')  within group (order by 1) as  ListofbranchCode from ccmdb.fstbl_branch)"
                sCriteria &= " Where acctype <> '" & QuoteSql(leAcctType.EditValue) & "'"
                sCriteria = sCriteria & " ) a where 1 = 1  "
            ElseIf leAcctType.ItemIndex + 1 = 2 Or leAcctType.ItemIndex + 1 = 3 Then
                sCriteria = "select * from  "
                sCriteria = sCriteria & " (select ListofbranchCode, idcif, retrieveno, fapcn, corpname fullname, NVL(nextapraisal, nextreview) asproc, dbpurpose acctype, accesscomputer, accessuser  "
                sCriteria = sCriteria & " from clientcollparam_w a,  (select listagg ('''' || branchCode|| '''' , ',')  within group (order by 1) as ListofbranchCode from ccmdb.fstbl_branch)"
                sCriteria &= " where a.acctype <> '" & QuoteSql(leAcctType.EditValue) & "'"
                sCriteria = sCriteria & " and a.fapcn is not null"
                sCriteria = sCriteria & " and a.corpname is not null"
                sCriteria = sCriteria & " ) a where 1 = 1  "
                ' ORDER BY goes on the outer select, so it uses the inner alias fullname.
                sCriteria = sCriteria & " order by fullname"
            ElseIf leAcctType.ItemIndex + 1 = 4 Or leAcctType.ItemIndex + 1 = 5 Then
                sCriteria = "select * from  "
                sCriteria = sCriteria & " (select ListofbranchCode, idcif, retrieveno, fapcn, corpname fullname, NVL(nextapraisal, nextreview) asproc, dbpurpose acctype, accesscomputer, accessuser  "
                ' Limiting the branch table to HOBR leaves at most that one code in
                ' ListofbranchCode.
                sCriteria = sCriteria & " from clientdepparam_w a,  (select listagg ('''' || branchCode|| '''' , ',')  within group (order by 1) as ListofbranchCode from ccmdb.fstbl_branch where branchCode ='HOBR')"
                sCriteria &= " where a.acctype = '" & QuoteSql(leAcctType.EditValue) & "'"
                sCriteria = sCriteria & vbTab
                sCriteria = sCriteria & " and a.idcif is not null"
                sCriteria = sCriteria & " ) a where 1 = 1  "
                sCriteria = sCriteria & " order by idcif"
            ElseIf leAcctType.ItemIndex + 1 = 6 Or leAcctType.ItemIndex + 1 = 7 Then
                sCriteria = "select * from ("
                sCriteria = sCriteria & " select ListofbranchCode, idcif, retrieveno, fapcn, corpname fullname, NVL(nextapraisal, nextreview) asproc,"
                sCriteria = sCriteria & " dbpurpose acctype, accesscomputer, accessuser"
                sCriteria = sCriteria & " from clientcollparam_w a,  (select listagg ('''' || branchCode|| '''' , ',')  within group (order by 1) as ListofbranchCode from ccmdb.fstbl_branch where branchCode ='HOBR')"
                ' NOT IN is built with a single element, so it behaves like "<>" on the edit
                ' value.
                sCriteria &= " where a.acctype not in ('" & QuoteSql(leAcctType.EditValue) & "'"
                sCriteria = sCriteria & ")"
                sCriteria = sCriteria & " and a.fapcn <> '0'"
                sCriteria = sCriteria & " and nvl(nextapraisal, nextreview) is not null"
                sCriteria = sCriteria & " ) a where 1 = 1  "
                sCriteria = sCriteria & " order by corpname"
            End If
        End If
        ' Only the CCM flavor adds the nonce and encrypts the query; other flavors pass plain SQL
        ' to pFillDatatable.
        If strCCMFlavor = "CCM" Then
            sQueryNonce = CStr(Rnd())
            ' The "--" comment has to be the last text, after any ORDER BY, because anything
            ' appended after it would be commented out.
            sCriteria = sCriteria & " --" & sQueryNonce
            Logger.WriteLog(LogCategory.System, "acctDate: " & sCriteria)
            ' The query is logged in plain form first and again after encryption with EncryptSql,
            ' so both forms appear in the system log.
            sCriteria = CommonCryptoEngine.EncryptSql(sCriteria, "YOUR_SQL_KEY")
            Logger.WriteLog(LogCategory.System, "acctEncryptedDate: " & sCriteria)
        End If
        dtTransmitted = CCMModule.pFillDatatable(sCriteria, strCCMFlavor)
        ' A Nothing result and an empty table take separate paths, but both show "No Records
        ' Found" and return early, leaving the button states as they were.
        If dtTransmitted Is Nothing = False Then
            If dtTransmitted.Rows.Count > 0 Then
                grConTransmit.DataSource = dtTransmitted.DefaultView
                Dim dtTotalRecord As String
                With grVwTransmit
                    ' Columns are addressed by position, so edit rights follow the query's column
                    ' order; in the branch queries column 0 is ListofbranchCode, not idcif.
                    .Columns(0).OptionsColumn.AllowEdit = False
                    .Columns(1).OptionsColumn.AllowEdit = False
                    .Columns(2).OptionsColumn.AllowEdit = True
                    .ShowFindPanel()
                End With
                FormatGridColumn(grVwTransmit)
                dtTotalRecord = dtTransmitted.Rows.Count.ToString

                lblTotalRecords.Text = "Total Records: " & dtTotalRecord
                lblRecordsTransmitted.Text = "Updates  "
            Else
                ' An empty table is still bound so the grid clears out rows from the previous
                ' refresh.
                grConTransmit.DataSource = dtTransmitted.DefaultView
                ' The message appears only while Refresh is enabled.
                If cmdRefresh.Enabled = True Then
                    XtraMessageBox.Show("No Records Found", "CCM - " & Text)
                End If
                leAcctType.Enabled = True
                leAcctType.Focus()
                Return
            End If
        Else
            If cmdRefresh.Enabled = True Then
                Dim dlgx = XtraMessageBox.Show("No Records Found", "CCM - " & Text)
            End If
            leAcctType.Enabled = True
            Dim bVal = leAcctType.Focus()
            Return
        End If

        ' Refresh stays disabled after a successful load, so the grid cannot be re-queried until
        ' some other code enables the button again.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True
        cmdJvTransfer.Enabled = False

        ' The codes combine three sections like bit flags: property is 1, juridical 2 and deposit
        ' 4, so 6 = 2 + 4 enables the juridical and deposit pages and calls both of their loaders.
        Select Case leAcctType.ItemIndex + 1
            Case 1
                XtraTabPage1.PageEnabled = True
                XtraTabPage2.PageEnabled = False
                XtraTabPage3.PageEnabled = False
                ' When more than one page is enabled, the first visible page is reset to 0; only
                ' single-section codes 2 and 4 start at their own page.
                XtraTabControl1.FirstVisiblePageIndex = 0
                LoadPropertyReg()
                sPropertyTab = "Y"
                sJuridicalTab = "N"
                sDepositTab = "N"
            Case 2
                XtraTabPage1.PageEnabled = False
                XtraTabPage2.PageEnabled = True
                XtraTabPage3.PageEnabled = False
                XtraTabControl1.FirstVisiblePageIndex = 1
                LoadJuridical()
                sPropertyTab = "N"
                sJuridicalTab = "Y"
                sDepositTab = "N"
            Case 3
                XtraTabPage1.PageEnabled = True
                XtraTabPage2.PageEnabled = True
                XtraTabPage3.PageEnabled = False
                XtraTabControl1.FirstVisiblePageIndex = 0
                LoadPropertyReg()
                LoadJuridical()
                sPropertyTab = "Y"
                sJuridicalTab = "Y"
                sDepositTab = "N"
            Case 4
                XtraTabPage1.PageEnabled = False
                XtraTabPage2.PageEnabled = False
                XtraTabPage3.PageEnabled = True
                XtraTabControl1.FirstVisiblePageIndex = 2
                LoadDeposit()
                sPropertyTab = "N"
                sJuridicalTab = "N"
                sDepositTab = "Y"
            Case 5
                XtraTabPage1.PageEnabled = True
                XtraTabPage2.PageEnabled = False
                XtraTabPage3.PageEnabled = True
                XtraTabControl1.FirstVisiblePageIndex = 0
                LoadPropertyReg()
                LoadDeposit()
                sPropertyTab = "Y"
                sJuridicalTab = "N"
                sDepositTab = "Y"
            Case 6
                XtraTabPage1.PageEnabled = False
                XtraTabPage2.PageEnabled = True
                XtraTabPage3.PageEnabled = True
                XtraTabControl1.FirstVisiblePageIndex = 0
                LoadJuridical()
                LoadDeposit()
                sPropertyTab = "N"
                sJuridicalTab = "Y"
                sDepositTab = "Y"
            Case 7
                XtraTabPage1.PageEnabled = True
                XtraTabPage2.PageEnabled = True
                XtraTabPage3.PageEnabled = True
                XtraTabControl1.FirstVisiblePageIndex = 0
                LoadPropertyReg()
                LoadJuridical()
                LoadDeposit()
                sPropertyTab = "Y"
                sJuridicalTab = "Y"
                sDepositTab = "Y"
        End Select

        ' The facility value is compared as text, and under Option Compare Text "true" matches as
        ' well, which renames the 01_YrsStat column caption.
        If drFacility(16) = "True" Then
            grVwTransmit.Columns("01_YrsStat").Caption = "Date Republished"
        End If
    End Sub
End Class
