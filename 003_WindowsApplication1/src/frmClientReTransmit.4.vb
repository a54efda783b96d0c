' Handles the Refresh click on the client retransmit form. It builds a SQL query against
' VW_RPT_ARRANGEMENT5 from the selected account type and the global query mode, then appends the
' optional maker and date filters. When the sensitivity level is "20", it adds a random suffix and
' encrypts the query. It fills the grid from the result, then enables the tab pages and sets the
' GL_ flags that match the account type. The user must pick an account type first, and
' NextRandomFraction supplies the random suffix value.
Option Compare Text

Imports CCMService
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors

Partial Public Class frmClientReTransmit

    ''' <summary>
    ''' Does nothing beyond a prompt until an account type is chosen; otherwise it runs the query
    ''' and reconfigures the form from the result.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ' With an empty account type the handler only prompts and refocuses the lookup, so no
        ' audit entry is written and no query runs.
        If leAcctType.Text = "" Then
            Dim dlgresult As DialogResult
            dlgresult = XtraMessageBox.Show("Please select the Account Type.", "CCM - " & Me.Text, MessageBoxButtons.OK)
            leAcctType.Enabled = True
            leAcctType.Focus()
        Else
            ' The audit entry is registered before the query runs, so it is recorded even when the
            ' query fails or returns no rows.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, ApplicationLayer.Menus.MenuKeys.mnuClientRetransmit)
            Dim strTrack_No As String = ""
            Dim StrOrderBy As String = ""
            Try

                ' pQueryMode "1" selects one set of SELECT statements and any other value selects
                ' the second set; both sets choose their branch by account type.
                If GlobalModule.pQueryMode = "1" Then
                    ' ItemIndex is zero-based, so the first list item gives case 1 and the seventh
                    ' gives case 7; an index of -1 gives 0, which matches no case and leaves the
                    ' query text empty.
                    Select Case (leAcctType.ItemIndex + 1)
                        Case 1
                            strTrack_No = "Select distinct DEPT_OR_ACCT_NO As Account_No,OPERATION_TYPE As ""Type"",PRODUCT As Product,"
                            ' Converting to text and back drops the time of day, so the posted
                            ' date shows only the calendar day.
                            strTrack_No = strTrack_No & " MOP As MOP,To_Date( TO_CHAR(TRN_DATE,'DD-MM-YYYY'),'DD-MM-YYYY') As Posted_Date,"
                            strTrack_No = strTrack_No & " AMOUNT As Amount,Cur As CUR,PROCESS_DATE As ""Proc_date"", Initmaker As ""Maker"", TRACK_NO As ""Ref#"" "
                            strTrack_No = strTrack_No & " From VW_RPT_ARRANGEMENT5"
                            strTrack_No = strTrack_No & " Where ACCT_TYPE = '" & leAcctType.EditValue & "'"
                            strTrack_No = strTrack_No & " and txn_type ='21' "
                        ' Unlike the other branches, these cases filter on the numeric
                        ' ACCT_TYPE_ID taken from the list position (the third item gives
                        ' ACCT_TYPE_ID = 3) instead of on EditValue.
                        Case 2, 3
                            strTrack_No = "Select distinct DEPT_OR_ACCT_NO As Account_No,"
                            strTrack_No = strTrack_No & "OPERATION_TYPE As ""Type"",PRODUCT As Product,"
                            strTrack_No = strTrack_No & "To_Date( TO_CHAR(TRN_DATE,'DD-MM-YYYY'),'DD-MM-YYYY') As Posted_Date,Cur As CUR,amount As Amount,MOP As MOP"
                            strTrack_No = strTrack_No & ", Initmaker As ""Maker"", TRACK_NO As ""Ref#"""
                            strTrack_No = strTrack_No & "  "
                            strTrack_No = strTrack_No & "  "
                            strTrack_No = strTrack_No & " From VW_RPT_ARRANGEMENT5"
                            strTrack_No = strTrack_No & " Where ACCT_TYPE_ID = " & CStr(leAcctType.ItemIndex + 1)
                            strTrack_No = strTrack_No & " and txn_type ='21' "
                            strTrack_No = strTrack_No & " and AMOUNT <> 0 "
                        ' These cases take the posted date from INITIATION_DATE and select rows by
                        ' direction '1' or '2' instead of by txn_type.
                        Case 4, 5
                            strTrack_No = "Select distinct DEPT_OR_ACCT_NO As Account_No,"
                            strTrack_No = strTrack_No & "OPERATION_TYPE As ""Type"",PRODUCT As Product,"
                            strTrack_No = strTrack_No & "To_Date( TO_CHAR(INITIATION_DATE,'DD-MM-YYYY'),'DD-MM-YYYY') As Posted_Date,Cur As CUR,amount As Amount,MOP As MOP"
                            strTrack_No = strTrack_No & ", Initmaker As ""Maker"", TRACK_NO As ""Ref#"""
                            strTrack_No = strTrack_No & " "
                            strTrack_No = strTrack_No & " "
                            strTrack_No = strTrack_No & " From VW_RPT_ARRANGEMENT5"
                            strTrack_No = strTrack_No & " Where ACCT_TYPE = '" & leAcctType.EditValue & "'"
                            strTrack_No = strTrack_No & " and direction in ('1','2') "
                            strTrack_No = strTrack_No & " and AMOUNT <> 0 "
                        ' Here the amount is ich_amount, falling back to code_amount when it is
                        ' null, and only rows with txn_type '80' and a section_date are returned.
                        Case 6, 7
                            strTrack_No = "Select distinct DEPT_OR_ACCT_NO As Account_No,"
                            strTrack_No = strTrack_No & "OPERATION_TYPE As ""Type"",PRODUCT As Product,"
                            strTrack_No = strTrack_No & "To_Date( TO_CHAR(section_date,'DD-MM-YYYY'),'DD-MM-YYYY') As Posted_Date,Cur As CUR,NVL(ich_amount,code_amount) As Amount,MOP As MOP"
                            strTrack_No = strTrack_No & ", Initmaker As ""Maker"", TRACK_NO As ""Ref#"""
                            strTrack_No = strTrack_No & " "
                            strTrack_No = strTrack_No & "  "
                            strTrack_No = strTrack_No & " From VW_RPT_ARRANGEMENT5"
                            strTrack_No = strTrack_No & " Where txn_type ='80' and ACCT_TYPE = '" & leAcctType.EditValue & "'"
                            strTrack_No = strTrack_No & " and section_date is not null "
                            strTrack_No = strTrack_No & " and AMOUNT <> 0 "
                    End Select
                Else
                    ' In this query mode, the case 1 SELECT has no Product column and skips rows
                    ' whose OPERATION_TYPE is null.
                    Select Case (leAcctType.ItemIndex + 1)
                        Case 1
                            strTrack_No = " Select DISTINCT DEPT_OR_ACCT_NO As Account_No, "
                            strTrack_No = strTrack_No & " OPERATION_TYPE As ""Type"", MOP As MOP, to_date( to_char(TRN_DATE,'dd-MM-yyyy'),'dd-mm-yyyy') Posted_Date, "
                            strTrack_No = strTrack_No & "AMOUNT Amount, Cur As CUR, PROCESS_DATE as ""Proc_date"" , Initmaker As ""Maker"" , TRACK_NO As ""Ref#"" From VW_RPT_ARRANGEMENT5 "
                            strTrack_No = strTrack_No & " where txn_type ='21' and ACCT_TYPE = '" & leAcctType.EditValue & "'"
                            strTrack_No = strTrack_No & " and OPERATION_TYPE is not null "
                        ' These cases also require an account number and a process date, and they
                        ' exclude zero amounts.
                        Case 2, 3
                            strTrack_No = " Select DISTINCT DEPT_OR_ACCT_NO As Account_No, "
                            strTrack_No = strTrack_No & "OPERATION_TYPE As ""Type"", PRODUCT As Product, MOP As MOP, "
                            strTrack_No = strTrack_No & "to_date( to_char(TRN_DATE,'dd-MM-yyyy'),'dd-mm-yyyy') Posted_Date, Cur As CUR, amount Amount, Initmaker As ""Maker"", TRACK_NO As ""Ref#"" From VW_RPT_ARRANGEMENT5 "
                            strTrack_No = strTrack_No & " where ACCT_TYPE = '" & leAcctType.EditValue & "'"
                            strTrack_No = strTrack_No & " and DEPT_OR_ACCT_NO is not null "
                            strTrack_No = strTrack_No & " and PROCESS_DATE is not null "
                            strTrack_No = strTrack_No & " and txn_type ='21' "
                            strTrack_No = strTrack_No & " and AMOUNT <> 0 "
                        Case 4, 5
                            strTrack_No = " Select DISTINCT DEPT_OR_ACCT_NO As Account_No, "
                            strTrack_No = strTrack_No & "OPERATION_TYPE As ""Type"", PRODUCT As Product, MOP As MOP, "
                            strTrack_No = strTrack_No & "to_date( to_char(INITIATION_DATE,'dd-MM-yyyy'),'dd-mm-yyyy') Posted_Date, Cur As CUR, amount Amount, Initmaker As ""Maker"", TRACK_NO As ""Ref#"" From VW_RPT_ARRANGEMENT5 "
                            strTrack_No = strTrack_No & " where txn_type ='21' and ACCT_TYPE = '" & leAcctType.EditValue & "'"
                            strTrack_No = strTrack_No & " "
                            strTrack_No = strTrack_No & " and INITIATION_DATE is not null "
                            strTrack_No = strTrack_No & " and direction in ('1','2') "
                            strTrack_No = strTrack_No & " and AMOUNT <> 0 "
                        ' In this mode the date column of cases 6 and 7 is aliased LASTUPDATE
                        ' rather than Posted_Date, and txn_type '21' is used instead of '80'.
                        Case 6, 7
                            strTrack_No = "Select distinct DEPT_OR_ACCT_NO As Account_No,"
                            strTrack_No = strTrack_No & "OPERATION_TYPE As ""Type"", PRODUCT As Product, "
                            strTrack_No = strTrack_No & " MOP As MOP,To_Date( TO_CHAR(trn_date,'DD-MM-YYYY'),'DD-MM-YYYY') As LASTUPDATE,"
                            strTrack_No = strTrack_No & "Cur As CUR,NVL(ich_amount,code_amount) Amount, Initmaker As ""Maker"", TRACK_NO As ""Ref#"" From VW_RPT_ARRANGEMENT5 "
                            strTrack_No = strTrack_No & " where txn_type ='21' and ACCT_TYPE = '" & leAcctType.EditValue & "'"
                            strTrack_No = strTrack_No & " and trunc(section_date) is not null "
                            strTrack_No = strTrack_No & " and code_amount is not null "
                            strTrack_No = strTrack_No & " and section_date is not null "
                            strTrack_No = strTrack_No & " and AMOUNT <> 0 "
                    End Select
                End If
                ' The maker filter is a prefix match on the trimmed Initmaker; an apostrophe typed
                ' by the user is doubled so it stays inside the SQL literal.
                If ctxtMaker.Text.Trim <> "" Then
                    strTrack_No = strTrack_No & " And trim(Initmaker) like '" & ctxtMaker.Text.Trim.Replace("'", "''") & "%'  "
                End If
                ' The date range is applied only when both dates are filled, and it always filters
                ' on TRN_DATE, even in the branches that display INITIATION_DATE or section_date.
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    ' Truncating TRN_DATE makes both bounds inclusive by whole day, so rows from
                    ' any time on the end date are kept.
                    strTrack_No = strTrack_No & " and  trunc(TRN_DATE) >=  to_date( to_char( '" & ddpfromdt.Text.Replace("'", "''") & "','dd-MM-yyyy'),'dd-mm-yyyy')"
                    strTrack_No = strTrack_No & " and   trunc(TRN_DATE) <=  to_date( to_char( '" & ddptodt.Text.Replace("'", "''") & "','dd-MM-yyyy'),'dd-mm-yyyy')"
                    ' The ORDER BY is appended only together with the date range, so without both
                    ' dates the rows come back unsorted. It sorts by select-list position, and
                    ' position 6 is a different column depending on the branch.
                    strTrack_No = strTrack_No & "  Order by  2,6 "
                End If

                'This is code for encryption of query
                If GlobalModule.pSensitivityLevel = "20" Then
                    ' The random fraction is kept in the shared global pRandomValue and appended
                    ' after a #RN# marker, so it becomes part of the text that is encrypted.
                    GlobalModule.pRandomValue = CStr(NextRandomFraction())
                    strTrack_No = strTrack_No & "#RN#" & GlobalModule.pRandomValue

                    Logger.WriteLog(LogCategory.Info, "Query before encryption : " & strTrack_No)
                    ' After this line the query text is ciphertext, and funGetDataTable receives
                    ' the same sensitivity level alongside it.
                    strTrack_No = CommonCryptoEngine.EncryptSql(strTrack_No, "<SQL_ENCRYPTION_KEY>")

                    Logger.WriteLog(LogCategory.Info, "Query after encryption : " & strTrack_No)

                End If

                ' dtReTransmit is a field of the form, so the loaded table stays available to
                ' other methods of the class after this handler returns.
                dtReTransmit = GlobalModule.funGetDataTable(strTrack_No, GlobalModule.pSensitivityLevel)
                If dtReTransmit.Rows.Count > 0 Then
                    grConReTransmit.DataSource = dtReTransmit.DefaultView
                    GlobalModule.FormatGridView(grVwReTransmit)
                    With grVwReTransmit
                        ' Odd account-type values (1, 3, 5 and 7) show the currency column in
                        ' second place; even values hide it and shift Type, MOP and Amount one
                        ' place left.
                        If leAcctType.EditValue = 1 Or leAcctType.EditValue = 3 Or leAcctType.EditValue = 5 Or leAcctType.EditValue = 7 Then
                            .Columns("CUR").Visible = True
                            .Columns("CUR").Width = 75
                            .Columns("Account_No").VisibleIndex = 0
                            .Columns("CUR").VisibleIndex = 1
                            .Columns("Type").VisibleIndex = 2
                            .Columns("MOP").VisibleIndex = 3
                            .Columns("Amount").VisibleIndex = 4
                        Else
                            .Columns("CUR").Visible = False
                            .Columns("Account_No").VisibleIndex = 0
                            .Columns("Type").VisibleIndex = 1

                            .Columns("MOP").VisibleIndex = 2
                            .Columns("Amount").VisibleIndex = 3
                        End If
                    End With
                    ' The total counts the rows of the grid view rather than the DataTable.
                    lblTotalRecords.Text = "Total Records : " & grVwReTransmit.RowCount.ToString.Trim
                Else
                    ' On an empty result the handler exits before the buttons, tabs and GL_ flags
                    ' are touched, so those keep their previous state and the grid keeps whatever
                    ' it showed before.
                    If cmdRefresh.Enabled = True Then
                        Dim dlgresult As DialogResult
                        dlgresult = XtraMessageBox.Show("No data found.", "CCM - " & Me.Text)
                    End If
                    ddpfromdt.Focus()
                    Exit Sub
                End If
                ' Reaching this point means rows were loaded, so Refresh is disabled and the save,
                ' Excel and exit actions are enabled.
                cmdRefresh.Enabled = False
                cmdSave.Enabled = True
                cmdExcel.Enabled = True
                cmdExit.Enabled = True

                ' The case number acts as a bit set: 1 enables page 1, 2 enables page 2 and 4
                ' enables page 3. For example, case 5 = 1 + 4 enables pages 1 and 3 and loads
                ' their data. The GL_ flags follow the same bits.
                Select Case (leAcctType.ItemIndex + 1)
                    Case 1
                        XtraTabPage1.PageEnabled = True
                        XtraTabPage2.PageEnabled = False
                        XtraTabPage3.PageEnabled = False
                        XtraTabControl1.FirstVisiblePageIndex = 0
                        LoadPage1Data()
                        GL_ACCEPT_SINGLE = "1"
                        GL_ACCEPT_MULTI = "0"
                        GL_ESCROW_MULTI = "0"
                    Case 2
                        XtraTabPage1.PageEnabled = False
                        XtraTabPage2.PageEnabled = True
                        XtraTabPage3.PageEnabled = False
                        XtraTabControl1.FirstVisiblePageIndex = 1
                        LoadPage2Data()
                        GL_ACCEPT_SINGLE = "0"
                        GL_ACCEPT_MULTI = "1"
                        GL_ESCROW_MULTI = "0"
                    Case 3
                        XtraTabPage1.PageEnabled = True
                        XtraTabPage2.PageEnabled = True
                        XtraTabPage3.PageEnabled = False
                        XtraTabControl1.FirstVisiblePageIndex = 0
                        LoadPage1Data()
                        LoadPage2Data()
                        GL_ACCEPT_SINGLE = "1"
                        GL_ACCEPT_MULTI = "1"
                        GL_ESCROW_MULTI = "0"
                    Case 4
                        XtraTabPage1.PageEnabled = False
                        XtraTabPage2.PageEnabled = False
                        XtraTabPage3.PageEnabled = True
                        XtraTabControl1.FirstVisiblePageIndex = 2
                        LoadPage3Data()
                        GL_ACCEPT_SINGLE = "0"
                        GL_ACCEPT_MULTI = "0"
                        GL_ESCROW_MULTI = "1"
                    Case 5
                        XtraTabPage1.PageEnabled = True
                        XtraTabPage2.PageEnabled = False
                        XtraTabPage3.PageEnabled = True
                        XtraTabControl1.FirstVisiblePageIndex = 0
                        LoadPage1Data()
                        LoadPage3Data()
                        GL_ACCEPT_SINGLE = "1"
                        GL_ACCEPT_MULTI = "0"
                        GL_ESCROW_MULTI = "1"
                    Case 6
                        XtraTabPage1.PageEnabled = False
                        XtraTabPage2.PageEnabled = True
                        XtraTabPage3.PageEnabled = True
                        XtraTabControl1.FirstVisiblePageIndex = 0
                        LoadPage2Data()
                        LoadPage3Data()
                        GL_ACCEPT_SINGLE = "0"
                        GL_ACCEPT_MULTI = "1"
                        GL_ESCROW_MULTI = "1"
                    Case 7
                        XtraTabPage1.PageEnabled = True
                        XtraTabPage2.PageEnabled = True
                        XtraTabPage3.PageEnabled = True
                        XtraTabControl1.FirstVisiblePageIndex = 0
                        LoadPage1Data()
                        LoadPage2Data()
                        LoadPage3Data()
                        GL_ACCEPT_SINGLE = "1"
                        GL_ACCEPT_MULTI = "1"
                        GL_ESCROW_MULTI = "1"
                End Select
                ' Option Compare Text makes this comparison case-insensitive, so "TRUE" or "True"
                ' also renames the Account_No caption.
                If GlobalModule.pParameters(16) = "true" Then
                    grVwReTransmit.Columns("Account_No").Caption = "Book Bal"
                End If


            Catch ex As Exception
                ' Any exception, including a missing grid column, goes to ManageException; if it
                ' is raised before the button updates, the buttons keep their earlier state.
                GlobalModule.ManageException(ex, Me)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Returns a uniformly distributed value in the range 0 (inclusive) to 1 (exclusive), drawn
    ''' from four bytes of the cryptographic random generator.
    ''' </summary>
    Private Shared Function NextRandomFraction() As Single
        Dim bytes(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        ' Shifting right by 8 keeps the top 24 bits, and dividing by 2^24 maps them into the range
        ' 0 to 1. The largest input, 16777215, gives 0.99999994, and because 24 bits fit a Single
        ' exactly the result never rounds up to 1.
        Return CSng((BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0)
    End Function

End Class
