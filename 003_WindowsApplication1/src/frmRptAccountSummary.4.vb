' Fills the branch picker from the chosen regions and loads the account summary grid on refresh.
' Choosing regions in cboRegion builds an Oracle query over account_curr with branch names from
' two joins. That query is filtered by two-digit branch prefixes, run through
' MDIParent.AllRecordInfor1 (encrypted first when EncryptSQLInfoFlag is "Y"), and bound to
' cboBranch. Refresh needs both a firm number and a report option, takes its SQL from the
' procedure collection object, binds the rows to the grid, re-runs the form's load handler and
' then formats every column. Option Compare Text makes string comparisons such as EditValue <> ""
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts
Imports CCMService.Authentication
Imports System.Text.RegularExpressions

Partial Public Class frmRptAccountSummary
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Check and UnCheck events"

    Private Sub cboRegion_EditValueChanged(sender As Object, e As EventArgs) Handles cboRegion.EditValueChanged
        Try
            ' Only a non-empty region selection rebuilds the branch list; otherwise cboBranch
            ' keeps its current data source.
            If cboRegion.EditValue <> "" Then
                Dim dt = New DataTable
                Dim SQLStr As String = ""
                Dim Msg As String = String.Empty
                Dim regions() As String
                Dim count As Integer = 0
                ' The selection arrives as one comma-separated string, so splitting on "," gives
                ' one entry per checked region.
                regions = cboRegion.EditValue.ToString.Split(",")
                Dim li As Integer = regions.Count
                count = cboRegion.Properties.Items.Count
                SQLStr = "SELECT account_curr.branch_num AS ""No"", account_curr.branch_num || ' || ' || NVL(Oracle_Branch.Name,Oracle_BranchTemp.NAME) AS ""Name""
                                FROM account_curr 
LEFT OUTER JOIN ORACLE_BRANCH@UWISREAD  ON ORACLE_BRANCH.NUMBER_=ACCOUNT_CURR.BRANCH_NUM
                                LEFT OUTER JOIN ORACLE_BRANCH@UWISREAD  Oracle_BranchTemp ON Oracle_BranchTemp.NUMBER_=ACCOUNT_CURR.TEMP_BRANCHNUM
                                Where (account_curr.Branch_Num IS NULL or account_curr.Branch_Num!='dataonly')
                                 And account_curr.firm_num='05'"
                ' The prefix filter is added only when fewer than all items are checked; with 3
                ' items and 2 checked it applies, with all 3 checked every branch is listed.
                If cboRegion.EditValue.ToString <> "" And li <> count Then
                    SQLStr = SQLStr & " AND ("
                    For i As Integer = 0 To UBound(regions)
                        ' Single quotes are doubled so each region value stays inside its SQL
                        ' literal.
                        SQLStr = SQLStr & "substr(account_curr.branch_num,1,2)='" & regions(i).ToString.Replace("'", "''") & "' OR "
                    Next
                    ' Removes the trailing " OR " (4 characters), so regions 01 and 02 become
                    ' "(substr(...)='01' OR substr(...)='02')".
                    SQLStr = SQLStr.Substring(0, Len(SQLStr) - 4)

                    SQLStr += ")"
                End If

                ' String comparison keeps branch numbers up to '40' and from '50', dropping those
                ' that sort between them.
                SQLStr = SQLStr & " and ( account_curr.Branch_Num <= '40' or account_curr.Branch_Num >= '50')"

                If cboRegion.EditValue.ToString <> "" And li <> count Then
                    SQLStr = SQLStr & " AND ("
                    For i As Integer = 0 To UBound(regions)
                        SQLStr = SQLStr & "substr(account_curr.branch_num,1,2)='" & regions(i).ToString.Replace("'", "''") & "' OR "
                    Next
                    SQLStr = SQLStr.Substring(0, Len(SQLStr) - 4)

                    SQLStr += ")"
                End If

                If cboRegion.EditValue.ToString <> "" And li <> count Then
                    SQLStr = SQLStr & " AND ("
                    For i As Integer = 0 To UBound(regions)
                        SQLStr = SQLStr & "substr(account_curr.branch_num,1,2)='" & regions(i).ToString.Replace("'", "''") & "' OR "
                    Next
                    SQLStr = SQLStr.Substring(0, Len(SQLStr) - 4)

                    SQLStr += ")"
                End If

                ' Grouping on the number and its display text yields one row per branch, sorted by
                ' that text.
                SQLStr = SQLStr & " Group By account_curr.Branch_Num, account_curr.Branch_Num || ' || ' || NVL(Oracle_Branch.Name,Oracle_BranchTemp.NAME)
                               order by account_curr.branch_num || ' || ' || NVL(Oracle_Branch.Name,Oracle_BranchTemp.NAME)"

                ' With encryption on, a marker string and a random number from Rnd() are appended,
                ' the plain text is logged, and then the whole statement is encrypted with
                ' Compkey.
                If EncryptSQLInfoFlag = "Y" Then
                    Rnd_str = CStr(Rnd())
                    SQLStr = SQLStr & SQLinjectionStr & Rnd_str
                    Logger.WriteLog(LogCategory.Data, "cboRegion_EditValueChanged SQLStr plain: " & SQLStr)
                    SQLStr = CommonCryptoEngine.EncryptSql(SQLStr, Compkey)
                    Logger.WriteLog(LogCategory.Data, "cboRegion_EditValueChanged SQLStr encrypt: " & SQLStr)
                End If
                dt = MDIParent.AllRecordInfor1(SQLStr, gbl_LoginID, gbl_LoginRegion, gbl_BranchNum(0), Msg, EncryptSQLInfoFlag)

                ' The "No" column (branch number) becomes the stored value, while the "number ||
                ' name" text is what the user sees.
                cboBranch.Properties.DataSource = dt

                With cboBranch
                    .Properties.DisplayMember = "Name"
                    .Properties.ValueMember = "No"
                End With
            End If

        Catch ex As Exception
            ' On any error the message is shown and the branch list is left as it was.
            Call MsgEventCatch(ex, Me)
            Return
        End Try
    End Sub

#End Region

#Region " Refresh Data "
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        grvAccountSummary.BestFitColumns()

        Dim sSQL As String = ""
        Dim dt As New DataTable
        grvAccountSummary.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.False
        Dim err As String

        Try
            ' The firm number is checked before the report option, so only the first missing
            ' selection is reported.
            If cboFirmNumber.EditValue <> "" Then

                If cboReportOption.EditValue <> "" Then
                    sSQL = _Procedure_Collection_Object.Account_Summary_Date_Range()
                    dt = New DataTable

                    WaitForm.Instance.WaitMsg = "Loading..."
                    WaitForm.Instance.Show()

                    dt = MDIParent.AllRecordInfor1(sSQL, gbl_LoginID, gbl_LoginRegion, gbl_BranchNum(0), err, EncryptSQLInfoFlag)
                    ' Old columns are cleared so the grid builds new ones from the returned table.
                    grvAccountSummary.Columns.Clear()
                    If Not IsNothing(dt) Then

                        If dt.Rows.Count > 0 Then
                            grAccountSummary.DataSource = dt
                            Call frmRptAccountSummary_Load(Me, e)

                            ' Grid columns are addressed by the same index as the DataTable
                            ' columns, so this relies on the grid holding one column per table
                            ' column in the same order.
                            For i = 0 To dt.Columns.Count - 1
                                grvAccountSummary.Columns(i).Width = 105
                                grvAccountSummary.Columns(i).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                                grvAccountSummary.Columns(i).AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                                grvAccountSummary.Columns(i).AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                            Next

                            ' Each outcome sets IsToClose so the "Loading..." wait form does not
                            ' stay open.
                            WaitForm.Instance.IsToClose = True

                        Else 'No Record Found
                            WaitForm.Instance.IsToClose = True
                            Dim s As DialogResult = XtraMessageBox.Show(_NoRecordFound, MsgTitle)
                        End If

                    Else 'No Record Found
                        WaitForm.Instance.IsToClose = True
                        Dim s As DialogResult = XtraMessageBox.Show(_NoRecordFound, MsgTitle)
                    End If

                Else
                    Dim ss As DialogResult = XtraMessageBox.Show("Select Date Range ", MsgTitle)
                End If

            Else
                Dim saa As DialogResult = XtraMessageBox.Show("Select Firm number", MsgTitle)
            End If

            ' Runs after every non-exception path, including the prompts for missing selections.
            Call HideGroupByBox(grvAccountSummary)

        Catch ex As Exception
            ' The wait form is closed here too, since an exception can occur after it was shown.
            WaitForm.Instance.IsToClose = True
            Call MsgEventCatch(ex, Me)
            Return
        End Try
    End Sub
#End Region

End Class
