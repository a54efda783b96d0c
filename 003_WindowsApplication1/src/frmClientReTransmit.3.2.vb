' Loads the client master rows that can be retransmitted for one chosen account type, shows them
' in a grid, and switches on the detail tabs and connection flags for that type. The refresh
' handler builds an Oracle-style SQL string whose joins depend on the global franking flag and the
' account type. It adds optional maker and date filters, fills moClientReTransmit through
' GetDataTable and binds the grid to that table's default view. The account type acts as a sum of
' parts: 1 adds LD details, 2 adds CDSL details and 4 adds NSDL details, so 7 means all three. On
' success it sets the grid column order, toggles buttons and tabs, calls the matching Show methods
' and sets mcLDconn, mcCDSLconn and mcNSDLconn to "Y" or "N". Option Compare Text makes every
' string = and <> in this file case-insensitive, so a franking flag of "y" also counts as "Y".
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraExport
Imports DevExpress.Export
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' leAcctType's ItemIndex is zero-based, so ItemIndex + 1 gives the type number 1 to 7 that the
    ''' branches and the Select Case below test. The audit entry is written only after the type
    ''' check passes, so a refresh with no type selected is not logged.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Dim lcCMain As String
        Dim lcC As String

        ' Empty text counts as no selection.
        If leAcctType.Text = "" Then
            XtraMessageBox.Show("Please Select Account Type", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ' The lookup is enabled and focused so the user can choose a type right away before
            ' pressing Refresh again.
            leAcctType.Enabled = True
            leAcctType.Focus()
            Exit Sub
        End If
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuClientRetransmit)
        lcCMain = ""

        lcC = ""
        Try

            ' With franking on, every branch also joins TBLFRANKING and keeps only clients whose
            ' received date is set. Otherwise, client status, form status and account type alone
            ' filter the master rows.
            If gcFranking = "Y" Then
                ' Type 1 (LD only) joins TBLLDCLDETAILS with a plain equality, so a client with no
                ' LD detail row is dropped rather than shown with an empty terminal ID.
                If leAcctType.ItemIndex + 1 = 1 Then
                    lcCMain = " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                    lcCMain = lcCMain & " 0 AS CCHK1,' ' AS STATUS,TBLCLMAST.NCOMMONCLIENTNUMBER, TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,TBLLDCLDETAILS.CTERMINALID,TBLCLMAST.CMODIFYUSER  "
                    lcCMain = lcCMain & " FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING,TBLLDCLDETAILS WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain + " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND CCLIENTSTATUS = 'V' AND CFORMSTATUS = 'U'"
                    lcCMain = lcCMain & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER  "
                ElseIf leAcctType.ItemIndex + 1 = 2 Or leAcctType.ItemIndex + 1 = 3 Then
                    ' Types 2 and 3 need a CDSL detail row whose BO ID is not blank. The trailing
                    ' (+) makes the LD join an Oracle outer join, so clients without LD details
                    ' still appear with a null CTERMINALID.
                    lcCMain = " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                    lcCMain = lcCMain & "  0 AS CCHK1,' ' AS STATUS, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                    lcCMain = lcCMain + " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,TBLLDCLDETAILS.CTERMINALID,TBLCLMAST.CMODIFYUSER FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLCDSLCLDETAILS TBLCDSLCLDETAILS,TBLLDCLDETAILS "
                    lcCMain = lcCMain & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain + " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND CCLIENTSTATUS = 'V' AND CFORMSTATUS = 'U'"
                    ' In this branch the type number written into the SQL comes from the list
                    ' position, ItemIndex + 1, while the other branches use EditValue.
                    lcCMain = lcCMain + " AND  TBLCLMAST.NACCOUNTTYPE =" & leAcctType.ItemIndex + 1
                    lcCMain = lcCMain + " AND TBLCDSLCLDETAILS.CCLIENTBOID <> '                '"
                    lcCMain = lcCMain + " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)  "

                ElseIf leAcctType.ItemIndex + 1 = 4 Or leAcctType.ItemIndex + 1 = 5 Then
                    ' Types 4 and 5 follow the same pattern as 2 and 3, but they use the NSDL
                    ' detail table and its own blank BO ID literal.
                    lcCMain = " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                    lcCMain = lcCMain & "  0 AS CCHK1,' ' AS STATUS, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                    lcCMain = lcCMain + " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,TBLLDCLDETAILS.CTERMINALID,TBLCLMAST.CMODIFYUSER FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLNSDLCLDETAILS TBLNSDLCLDETAILS,TBLLDCLDETAILS "
                    lcCMain = lcCMain & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain + " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND CCLIENTSTATUS = 'V' AND CFORMSTATUS = 'U'"
                    lcCMain = lcCMain & " AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                    lcCMain = lcCMain + " AND TBLNSDLCLDETAILS.CCLIENTBOID <> '        '"
                    lcCMain = lcCMain + " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)  "

                ElseIf leAcctType.ItemIndex + 1 = 6 Or leAcctType.ItemIndex + 1 = 7 Then
                    ' Types 6 and 7 need both an NSDL and a CDSL detail row with non-zero client
                    ' numbers. No BO ID test is applied here.
                    lcCMain = " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                    lcCMain = lcCMain + "  0 AS CCHK1,' ' AS STATUS, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                    lcCMain = lcCMain + " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,TBLLDCLDETAILS.CTERMINALID,TBLCLMAST.CMODIFYUSER FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLNSDLCLDETAILS TBLNSDLCLDETAILS, TBLCDSLCLDETAILS TBLCDSLCLDETAILS,TBLLDCLDETAILS "
                    lcCMain = lcCMain & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain + " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND CCLIENTSTATUS = 'V' AND CFORMSTATUS = 'U'"
                    lcCMain = lcCMain & " AND TBLCLMAST.NACCOUNTTYPE =  " & leAcctType.EditValue & " "
                    lcCMain = lcCMain + " AND TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER!=0 AND TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER!=0 "
                    lcCMain = lcCMain + " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)  "
                End If
            Else
                ' The branches without franking mirror the ones above, minus the TBLFRANKING join
                ' and the received-date test.
                If leAcctType.ItemIndex + 1 = 1 Then
                    lcCMain = " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME,"
                    lcCMain = lcCMain + "  0 AS CCHK1,' ' AS STATUS,TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                    lcCMain = lcCMain & " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,TBLLDCLDETAILS.CTERMINALID ,TBLCLMAST.CMODIFYUSER FROM TBLCLMAST TBLCLMAST,TBLLDCLDETAILS  "
                    lcCMain = lcCMain & " WHERE CCLIENTSTATUS = 'V' AND CFORMSTATUS = 'U' AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER "
                ElseIf leAcctType.ItemIndex + 1 = 2 Or leAcctType.ItemIndex + 1 = 3 Then
                    lcCMain = " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME,"
                    lcCMain = lcCMain + " 0 AS CCHK1,' ' AS STATUS,TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                    lcCMain = lcCMain + " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,TBLLDCLDETAILS.CTERMINALID,TBLCLMAST.CMODIFYUSER FROM TBLCLMAST TBLCLMAST, TBLCDSLCLDETAILS TBLCDSLCLDETAILS,TBLLDCLDETAILS"
                    lcCMain = lcCMain & " WHERE CCLIENTSTATUS = 'V'  AND CFORMSTATUS = 'U' AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER =  TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER "
                    ' The non-zero check excludes detail rows whose common client number is 0,
                    ' even if such a row could otherwise match.
                    lcCMain = lcCMain + " AND TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER!=0 "
                    lcCMain = lcCMain + " AND TBLCDSLCLDETAILS.CCLIENTBOID <> '                '"
                    lcCMain = lcCMain + " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)  "
                ElseIf leAcctType.ItemIndex + 1 = 4 Or leAcctType.ItemIndex + 1 = 5 Then
                    lcCMain = " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME,"
                    lcCMain = lcCMain + " 0 AS CCHK1,' ' AS STATUS,TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                    lcCMain = lcCMain & " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,TBLLDCLDETAILS.CTERMINALID,TBLCLMAST.CMODIFYUSER FROM TBLCLMAST TBLCLMAST, TBLNSDLCLDETAILS TBLNSDLCLDETAILS,TBLLDCLDETAILS "
                    lcCMain = lcCMain & " WHERE CCLIENTSTATUS = 'V' AND CFORMSTATUS = 'U' AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain + " AND TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER!=0 "
                    lcCMain = lcCMain + " AND TBLNSDLCLDETAILS.CCLIENTBOID <> '        '"
                    lcCMain = lcCMain + " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)  "
                ElseIf leAcctType.ItemIndex + 1 = 6 Or leAcctType.ItemIndex + 1 = 7 Then
                    lcCMain = " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE, TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                    lcCMain = lcCMain + " 0 AS CCHK1,' ' AS STATUS, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, "
                    lcCMain = lcCMain + " TBLCLMAST.NACCOUNTTYPE AS NACCOUNTTYPE,TBLLDCLDETAILS.CTERMINALID,TBLCLMAST.CMODIFYUSER FROM TBLCLMAST TBLCLMAST, "
                    lcCMain = lcCMain + " TBLCDSLCLDETAILS TBLCDSLCLDETAILS, TBLNSDLCLDETAILS TBLNSDLCLDETAILS ,TBLLDCLDETAILS"
                    lcCMain = lcCMain & " WHERE CCLIENTSTATUS = 'V' AND CFORMSTATUS = 'U' AND TBLCLMAST.NACCOUNTTYPE = " & leAcctType.EditValue & " "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER =  TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
                    lcCMain = lcCMain & " AND TBLCLMAST.NCOMMONCLIENTNUMBER =  TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER"
                    lcCMain = lcCMain + " AND TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER!=0 AND TBLCDSLCLDETAILS.NCOMMONCLIENTNUMBER!=0 "
                    lcCMain = lcCMain + " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)  "
                End If
            End If
            ' A blank or whitespace-only maker adds no filter. Single quotes are doubled so the
            ' name stays inside the SQL literal, e.g. O'Neil is sent as 'O''Neil'.
            If Not ctxtMaker.Text.Trim() = "" Then
                lcCMain = lcCMain + " AND trim(TBLCLMAST.CMODIFYUSER) ='" & ctxtMaker.Text.Trim().Replace("'", "''") & "' "
            End If
            ' The date range applies only when both ends are filled; one date alone is ignored.
            ' Round-tripping dmodifieddate through to_char and to_date drops the time of day, so
            ' both bounds are inclusive whole days. The same from and to date returns every row
            ' modified on that day.
            If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                lcCMain = lcCMain & "and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','dd/mm/yyyy') "
                lcCMain = lcCMain & "and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & ddptodt.Text.Replace("'", "''") & "','dd/mm/yyyy') "
                ' ORDER BY is appended only inside this block, after all the WHERE conditions.
                ' Without a date range, the rows come back in no set order.
                lcCMain = lcCMain & " ORDER BY TBLCLMAST.CCLIENTNAME "
            End If
            ' The table is kept in the form-level field moClientReTransmit, so it outlives this
            ' handler.
            moClientReTransmit = GetDataTable(lcCMain)
            If moClientReTransmit.Rows.Count > 0 Then
                grConReTransmit.DataSource = moClientReTransmit.DefaultView
                SetGridFeatures(grVwReTransmit)
                With grVwReTransmit
                    ' Odd values (1, 3, 5, 7) include the LD part, so the terminal ID column is
                    ' shown second. Even values hide it and shift the later columns left by one;
                    ' e.g. 6 = 2 + 4 has no LD part.
                    If leAcctType.EditValue = 1 Or leAcctType.EditValue = 3 Or leAcctType.EditValue = 5 Or leAcctType.EditValue = 7 Then

                        .Columns.Item("CTERMINALID").Visible = True
                        .Columns.Item("CTERMINALID").Width = 75
                        .Columns.Item("CCLIENTCODE").VisibleIndex = 0
                        .Columns.Item("CTERMINALID").VisibleIndex = 1
                        .Columns.Item("CCLIENTNAME").VisibleIndex = 2
                        .Columns.Item("CMODIFYUSER").VisibleIndex = 3
                        .Columns.Item("CCHK1").VisibleIndex = 4
                    Else
                        .Columns.Item("CTERMINALID").Visible = False
                        .Columns.Item("CCLIENTCODE").VisibleIndex = 0
                        .Columns.Item("CCLIENTNAME").VisibleIndex = 1
                        .Columns.Item("CMODIFYUSER").VisibleIndex = 2
                        .Columns.Item("CCHK1").VisibleIndex = 3
                    End If
                End With
                ' The count is taken from the grid view after binding, not from the table.
                lblTotalRecords.Text = "Total Records : " & grVwReTransmit.RowCount.ToString.Trim
            Else
                ' "No data found" is shown only while Refresh is enabled. In either case, the
                ' handler exits before the buttons, tabs and connection flags below change, so
                ' they keep their earlier state.
                If cmdRefresh.Enabled Then
                    XtraMessageBox.Show("No data found", "ZENSATRO - " & Me.Text)
                End If
                ddpfromdt.Focus()
                Exit Sub
            End If
            ' After a successful load, Refresh stays disabled, and Save, Excel and Exit become
            ' available. These buttons change only when rows were returned.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = True
            cmdExcel.Enabled = True
            cmdExit.Enabled = True


            ' Tabs 1, 2 and 3 and the three Show calls follow the LD, CDSL and NSDL parts of the
            ' type. For example, type 5 = 1 + 4 enables the LD and NSDL tabs, calls ShowLdrecord
            ' then ShowNsdlrecord, and sets mcLDconn and mcNSDLconn to "Y" and mcCDSLconn to "N".
            Select Case leAcctType.ItemIndex + 1
                Case 1
                    XtraTabPage1.PageEnabled = True
                    XtraTabPage2.PageEnabled = False
                    XtraTabPage3.PageEnabled = False
                    XtraTabControl1.FirstVisiblePageIndex = 0
                    Call ShowLdrecord()
                    ' The flags are assigned after the Show calls, so while those calls run the
                    ' flags still hold the values from the previous refresh. The same order holds
                    ' in every case below.
                    mcLDconn = "Y"
                    mcCDSLconn = "N"
                    mcNSDLconn = "N"
                Case 2
                    XtraTabPage1.PageEnabled = False
                    XtraTabPage2.PageEnabled = True
                    XtraTabPage3.PageEnabled = False
                    ' For type 2, the only enabled tab is the CDSL page at index 1, so it becomes
                    ' the first visible page.
                    XtraTabControl1.FirstVisiblePageIndex = 1
                    Call ShowCdslrecord()
                    mcLDconn = "N"
                    mcCDSLconn = "Y"
                    mcNSDLconn = "N"
                Case 3
                    XtraTabPage1.PageEnabled = True
                    XtraTabPage2.PageEnabled = True
                    XtraTabPage3.PageEnabled = False
                    XtraTabControl1.FirstVisiblePageIndex = 0
                    Call ShowLdrecord()
                    Call ShowCdslrecord()
                    mcLDconn = "Y"
                    mcCDSLconn = "Y"
                    mcNSDLconn = "N"
                Case 4
                    XtraTabPage1.PageEnabled = False
                    XtraTabPage2.PageEnabled = False
                    XtraTabPage3.PageEnabled = True
                    ' For type 4, the only enabled tab is the NSDL page at index 2.
                    XtraTabControl1.FirstVisiblePageIndex = 2
                    Call ShowNsdlrecord()
                    mcLDconn = "N"
                    mcCDSLconn = "N"
                    mcNSDLconn = "Y"
                Case 5
                    XtraTabPage1.PageEnabled = True
                    XtraTabPage2.PageEnabled = False
                    XtraTabPage3.PageEnabled = True
                    XtraTabControl1.FirstVisiblePageIndex = 0
                    Call ShowLdrecord()
                    Call ShowNsdlrecord()
                    mcLDconn = "Y"
                    mcCDSLconn = "N"
                    mcNSDLconn = "Y"
                Case 6
                    XtraTabPage1.PageEnabled = False
                    XtraTabPage2.PageEnabled = True
                    XtraTabPage3.PageEnabled = True
                    XtraTabControl1.FirstVisiblePageIndex = 0
                    Call ShowCdslrecord()
                    Call ShowNsdlrecord()
                    mcLDconn = "N"
                    mcCDSLconn = "Y"
                    mcNSDLconn = "Y"
                Case 7
                    XtraTabPage1.PageEnabled = True
                    XtraTabPage2.PageEnabled = True
                    XtraTabPage3.PageEnabled = True
                    XtraTabControl1.FirstVisiblePageIndex = 0
                    Call ShowLdrecord()
                    Call ShowCdslrecord()
                    Call ShowNsdlrecord()
                    mcLDconn = "Y"
                    mcCDSLconn = "Y"
                    mcNSDLconn = "Y"
            End Select
            ' The client code column is relabelled "Form Code" only when entry 16 of gCompanyinfo
            ' equals "0028". This runs after the grid has been bound and laid out, so the caption
            ' change sticks for this load.
            If gCompanyinfo(16) = "0028" Then
                grVwReTransmit.Columns("CCLIENTCODE").Caption = "Form Code"
            End If
        Catch ex As Exception
            ' Any failure while building the query, loading data, laying out the grid or running
            ' the Show calls ends up here. Buttons, tabs and flags already changed before the
            ' failure stay as they are.
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The row handle is resolved to its data row through the view, so sorting and filtering
    ''' keep the style on the right row. Rows with no data row are left unstyled.
    ''' </summary>
    Private Sub grVwReTransmit_RowCellStyle(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs)
        Dim loRow As System.Data.DataRow = grVwReTransmit.GetDataRow(e.RowHandle)
        If loRow Is Nothing Then Exit Sub
        ' A value of 1 paints the cell yellow with black text. Any other value leaves the grid's
        ' default appearance untouched, because no else branch resets the colours.
        If loRow("NSELECTED") = 1 Then
            e.Appearance.ForeColor = Color.Black
            e.Appearance.BackColor = Color.Yellow
        End If
    End Sub
End Class
