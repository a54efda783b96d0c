' Fills the client transmit grid for the chosen account type when Refresh is clicked. It builds
' one of eight SQL queries, picked by the global franking flag and the lookup's list position, and
' loads the result into the form-level table moClientTransmit. On success it locks Refresh,
' enables Save and Excel, enables the tab pages for that account type and calls the matching Show
' routines. It then sets three "Y"/"N" flags recording which record sets were shown. Option
' Compare Text makes every string comparison here case-insensitive, so a franking flag of "y" also
' counts as "Y".
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System
Imports DevExpress.XtraEditors
Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Validates the selection, logs the refresh, builds and runs the query, then sets up the grid,
    ''' buttons and tabs; every failure path re-enables and focuses the account type lookup so the
    ''' user can pick again.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        ' An empty Text counts as no selection.
        If leAcctType.Text = "" Then
            ' Leaves before anything is audited or queried, so an empty selection never reaches
            ' the database.
            XtraMessageBox.Show("Please Select Account Type", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            leAcctType.Enabled = True
            leAcctType.Focus()
            Exit Sub
        End If
        Dim lcsql, lsSql As String
        lcsql = ""
        lsSql = ""
        ' The refresh is logged before the query runs, so refreshes that find no rows are logged
        ' too.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.Transmit)

        ' In franking mode every branch joins TBLFRANKING and keeps only clients whose
        ' DRECEIVEDDATE is filled in; the non-franking branches below drop that table entirely.
        If gcFranking = "Y" Then
            ' Positions are one-based (ItemIndex + 1). Position 1 uses TBLCLMAST alone with a
            ' trimmed form status of 'V', while positions 2 to 7 require form status 'DP' and join
            ' depository detail tables.
            If leAcctType.ItemIndex + 1 = 1 Then
                ' The SELECT order matters: CCLIENTCODE, CCLIENTNAME and the constant 0 AS CCHK1
                ' become grid columns 0, 1 and 2, which the AllowEdit settings further down
                ' address by index. STATUS, TDATE and SUCCESS start as blank placeholders.
                lcsql = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                lcsql = lcsql + " 0 AS CCHK1,' ' AS STATUS,TBLCLMAST.NCOMMONCLIENTNUMBER, TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,' ' as TDATE,' ' as SUCCESS "
                lcsql = lcsql & " FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND CCLIENTSTATUS = 'V' AND TRIM(TBLCLMAST.CFORMSTATUS) = 'V' "
                ' EditValue is concatenated straight into the SQL text, so the lookup's value must
                ' be a bare number for this clause to parse.
                lcsql = lcsql & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                lcsql = lcsql & " AND TBLCLMAST.CRESTRICTTRANSMIT='N'"
            ElseIf leAcctType.ItemIndex + 1 = 2 Or leAcctType.ItemIndex + 1 = 3 Then
                lcsql = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                lcsql = lcsql & "  0 AS CCHK1,' ' AS STATUS, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                lcsql = lcsql & " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,' ' as TDATE,' ' as SUCCESS  FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLCDSLCLDETAILS TBLCDSLCLDETAILS "
                lcsql = lcsql & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND CCLIENTSTATUS = 'V' "
                lcsql = lcsql & " AND (TBLCLMAST.CFORMSTATUS = 'DP') AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.ItemIndex + 1
                lcsql = lcsql & " AND TBLCDSLCLDETAILS.CCLIENTBOID <> '                '"
                lcsql = lcsql & " AND TBLCLMAST.CRESTRICTTRANSMIT='N'"
            ElseIf leAcctType.ItemIndex + 1 = 4 Or leAcctType.ItemIndex + 1 = 5 Then
                lcsql = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                lcsql = lcsql & "  0 AS CCHK1,' ' AS STATUS, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                lcsql = lcsql & " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,' ' as TDATE,' ' as SUCCESS  FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLNSDLCLDETAILS TBLNSDLCLDETAILS "
                lcsql = lcsql & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND CCLIENTSTATUS = 'V' "
                lcsql = lcsql & " AND (TBLCLMAST.CFORMSTATUS = 'DP') AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                lcsql = lcsql & " AND TBLNSDLCLDETAILS.CCLIENTBOID <> '        '"
                lcsql = lcsql & " AND TBLCLMAST.CRESTRICTTRANSMIT='N'"
            ElseIf leAcctType.ItemIndex + 1 = 6 Or leAcctType.ItemIndex + 1 = 7 Then
                lcsql = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                lcsql = lcsql & "  0 AS CCHK1,' ' AS STATUS, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                lcsql = lcsql & " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,' ' as TDATE,' ' as SUCCESS  FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLNSDLCLDETAILS TBLNSDLCLDETAILS, TBLCDSLCLDETAILS TBLCDSLCLDETAILS "
                lcsql = lcsql & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND CCLIENTSTATUS = 'V' "
                lcsql = lcsql & " AND (TBLCLMAST.CFORMSTATUS = 'DP') AND TBLCLMAST.NACCOUNTTYPE =  " & leAcctType.EditValue & " "
                lcsql = lcsql & " AND TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER!=0 AND TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER!=0 "
                lcsql = lcsql & " AND TBLCLMAST.CRESTRICTTRANSMIT='N'"
            End If
        Else
            If leAcctType.ItemIndex + 1 = 1 Then
                lcsql = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME,"
                lcsql = lcsql + "  0 AS CCHK1,' ' AS STATUS,TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                lcsql = lcsql + " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,' ' as TDATE,' ' as SUCCESS  FROM TBLCLMAST TBLCLMAST WHERE CCLIENTSTATUS = 'V' "
                lcsql = lcsql & " AND TRIM(TBLCLMAST.CFORMSTATUS)='V' AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                lcsql = lcsql & " AND TBLCLMAST.CRESTRICTTRANSMIT='N'"

            ElseIf leAcctType.ItemIndex + 1 = 2 Or leAcctType.ItemIndex + 1 = 3 Then
                lcsql = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME,"
                lcsql = lcsql & " 0 AS CCHK1,' ' AS STATUS,TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                lcsql = lcsql & " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,' ' as TDATE,' ' as SUCCESS  FROM TBLCLMAST TBLCLMAST, TBLCDSLCLDETAILS TBLCDSLCLDETAILS"
                lcsql = lcsql & " WHERE CCLIENTSTATUS = 'V' AND (TBLCLMAST.CFORMSTATUS = 'DP') AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER =  TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER!=0  "
                lcsql = lcsql & " AND TBLCLMAST.CRESTRICTTRANSMIT='N'"
                lcsql = lcsql & " AND TBLCDSLCLDETAILS.CCLIENTBOID <> '                '  ORDER BY TBLCLMAST.CCLIENTNAME "

            ElseIf leAcctType.ItemIndex + 1 = 4 Or leAcctType.ItemIndex + 1 = 5 Then
                lcsql = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME,"
                lcsql = lcsql & " 0 AS CCHK1,' ' AS STATUS,TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                lcsql = lcsql & " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,' ' as TDATE,' ' as SUCCESS  FROM TBLCLMAST TBLCLMAST, TBLNSDLCLDETAILS TBLNSDLCLDETAILS "
                lcsql = lcsql & " WHERE CCLIENTSTATUS = 'V' AND (TBLCLMAST.CFORMSTATUS = 'DP') AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER!=0 "
                lcsql = lcsql & " AND TBLCLMAST.CRESTRICTTRANSMIT='N'"
                lcsql = lcsql & " AND TBLNSDLCLDETAILS.CCLIENTBOID <> '        '  ORDER BY TBLCLMAST.CCLIENTNAME  "
            ElseIf leAcctType.ItemIndex + 1 = 6 Or leAcctType.ItemIndex + 1 = 7 Then
                lcsql = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                lcsql = lcsql & " 0 AS CCHK1,' ' AS STATUS, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                lcsql = lcsql & " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,' ' as TDATE,' ' as SUCCESS  FROM TBLCLMAST TBLCLMAST, "
                lcsql = lcsql & " TBLCDSLCLDETAILS TBLCDSLCLDETAILS, TBLNSDLCLDETAILS TBLNSDLCLDETAILS "
                lcsql = lcsql & " WHERE CCLIENTSTATUS = 'V' AND (TBLCLMAST.CFORMSTATUS='DP') AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER =  TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER =  TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER"
                ' Unlike the franking version, this branch applies both the nonzero-number checks
                ' and the blank BO id checks.
                lcsql = lcsql & " AND TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER!=0 AND TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER!=0 "
                lcsql = lcsql & " AND TBLCLMAST.CRESTRICTTRANSMIT='N'"
                lcsql = lcsql & " AND (TBLNSDLCLDETAILS.CCLIENTBOID <> '        ' AND TBLCDSLCLDETAILS.CCLIENTBOID <> '                ' )"
            End If
        End If



        ' For a position outside 1 to 7, lcsql is still the empty string set above when it reaches
        ' GetDataTable. The result goes into the form field moClientTransmit rather than a local,
        ' so it stays with the form after this handler returns.
        moClientTransmit = GetDataTable(lcsql)

        ' A Nothing result and an empty table take near-identical exits: both show "No data Found"
        ' only while Refresh is still enabled, and both return the focus to the lookup.
        If Not moClientTransmit Is Nothing Then
            If moClientTransmit.Rows.Count > 0 Then
                ' Only the client code and name are locked; the CCHK1 column stays editable so
                ' rows can be ticked.
                grConTransmit.DataSource = moClientTransmit.DefaultView
                With grVwTransmit
                    .Columns(0).OptionsColumn.AllowEdit = False
                    .Columns(1).OptionsColumn.AllowEdit = False
                    .Columns(2).OptionsColumn.AllowEdit = True
                    .ShowFindPanel()
                End With
                ' Applied after the per-column edit settings and the find panel are set up.
                SetGridFeatures(grVwTransmit)
                Dim lnResult As Integer
                Dim lcResult As String
                ' For example, 45 rows show "Total Records   45", and the transmitted counter is
                ' reset to 0 for the new list.
                lnResult = moClientTransmit.Rows.Count
                lcResult = lnResult.ToString
                lblTotalRecords.Text = "Total Records   " & lcResult
                lblRecordsTransmitted.Text = "Records Transmitted  0"
            Else
                ' The empty view is still bound so rows from an earlier refresh don't stay on
                ' screen.
                grConTransmit.DataSource = moClientTransmit.DefaultView
                If cmdRefresh.Enabled = True Then
                    XtraMessageBox.Show("No data Found", "ZENSATRO - " & Me.Text)
                End If
                leAcctType.Enabled = True
                leAcctType.Focus()
                Exit Sub
            End If
        Else
            If cmdRefresh.Enabled = True Then
                XtraMessageBox.Show("No data Found", "ZENSATRO - " & Me.Text)
            End If
            leAcctType.Enabled = True
            leAcctType.Focus()
            Exit Sub
        End If
        ' Reached only when at least one row loaded. Refresh stays disabled until something else
        ' turns it back on, and the JV transfer button is switched off.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True
        cmdJvTransfer.Enabled = False

        ' The position acts as a set of three bits: 1 is LD (page 1), 2 is CDSL (page 2) and 4 is
        ' NSDL (page 3). For example, 5 = 1 + 4, so LD and NSDL pages are enabled, both Show
        ' routines run and mcLDconn and mcNSDLconn become "Y". Any other position matches no Case,
        ' so the tabs and flags keep their earlier state.
        Select Case leAcctType.ItemIndex + 1

            Case 1
                XtraTabPage1.PageEnabled = True
                XtraTabPage2.PageEnabled = False
                XtraTabPage3.PageEnabled = False
                XtraTabControl1.FirstVisiblePageIndex = 0
                ShowLdRecords()
                ' The three conn flags mirror which Show routines ran for this refresh.
                mcLDconn = "Y"
                mcCDSLconn = "N"
                mcNSDLconn = "N"
            Case 2
                XtraTabPage1.PageEnabled = False
                XtraTabPage2.PageEnabled = True
                XtraTabPage3.PageEnabled = False
                ' Only CDSL is enabled here, so the first visible page moves to its index, 1.
                XtraTabControl1.FirstVisiblePageIndex = 1
                ShowCDSLRecords()
                mcLDconn = "N"
                mcCDSLconn = "Y"
                mcNSDLconn = "N"
            Case 3
                XtraTabPage1.PageEnabled = True
                XtraTabPage2.PageEnabled = True
                XtraTabPage3.PageEnabled = False
                XtraTabControl1.FirstVisiblePageIndex = 0
                ShowLdRecords()
                ShowCDSLRecords()
                mcLDconn = "Y"
                mcCDSLconn = "Y"
                mcNSDLconn = "N"
            Case 4
                XtraTabPage1.PageEnabled = False
                XtraTabPage2.PageEnabled = False
                XtraTabPage3.PageEnabled = True
                XtraTabControl1.FirstVisiblePageIndex = 2
                ShowNSDLRecords()
                mcLDconn = "N"
                mcCDSLconn = "N"
                mcNSDLconn = "Y"
            Case 5
                XtraTabPage1.PageEnabled = True
                XtraTabPage2.PageEnabled = False
                XtraTabPage3.PageEnabled = True
                XtraTabControl1.FirstVisiblePageIndex = 0
                ShowLdRecords()
                ShowNSDLRecords()
                mcLDconn = "Y"
                mcCDSLconn = "N"
                mcNSDLconn = "Y"
            Case 6
                XtraTabPage1.PageEnabled = False
                XtraTabPage2.PageEnabled = True
                XtraTabPage3.PageEnabled = True
                ' Page 1 is disabled for this position, yet the first visible page index is still
                ' set to 0.
                XtraTabControl1.FirstVisiblePageIndex = 0
                ShowCDSLRecords()
                ShowNSDLRecords()
                mcLDconn = "N"
                mcCDSLconn = "Y"
                mcNSDLconn = "Y"
            Case 7
                XtraTabPage1.PageEnabled = True
                XtraTabPage2.PageEnabled = True
                XtraTabPage3.PageEnabled = True
                XtraTabControl1.FirstVisiblePageIndex = 0
                ShowLdRecords()
                ShowCDSLRecords()
                ShowNSDLRecords()
                mcLDconn = "Y"
                mcCDSLconn = "Y"
                mcNSDLconn = "Y"
        End Select

        ' Runs after the grid is bound, since it renames the code column by its field name;
        ' company info entry 16 equal to "0028" changes the caption to "Form Code".
        If gCompanyinfo(16) = "0028" Then
            grVwTransmit.Columns("CCLIENTCODE").Caption = "Form Code"
        End If
    End Sub

End Class
