' Runs the Refresh click for client verification: it loads the clients awaiting a verify decision
' for the chosen account type into the editable main grid, then fills three read-only grids with
' back-office, CDSL and NSDL details for that account type. The main query is picked by
' gcVerifyoption, the record-type radio group, gcFranking and the account type, then extended with
' company, maker, date and ordering clauses. Every query goes through ModDataCall.LD_DataTable,
' and the results stay in the form fields moClientVerify, moLDBackOffice, moCDSL and moNSDL. An
' empty or failed main load clears grids and returns early. A full load resets the verify
' counters, swaps the Refresh button for Save and Excel, sets mcUCAT and calls Lock_TabPage.
' Option Compare Text makes every "=" and "<>" string test here case-insensitive, so a gcFranking
' of "y" counts as "Y".
Option Compare Text

Imports System.Drawing.Printing
Imports CCMSecurityLib.AuthenticationClass
Imports System.Math
Imports DevExpress
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters

Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Work is done in a fixed order: validate, audit, build and run the main query, lay out the
    ''' main grid and signature boxes, update counters and buttons, then load the three detail grids
    ''' and lock the tabs.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Dim lcQuery As String
        ' Holds the view's row count, which is only turned into the label text.
        Dim lnTotalRecCount As Object
      ' The same error holder is passed to all four LD_DataTable calls and is never read here.
      Dim lcErrorField As String = ""

      ' Only a Text of exactly one space stops the refresh here. Any other text, including an
      ' empty one, goes on to the query.
      If leAcctType.Text = " " Then
         DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Account Type", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
         leAcctType.Enabled = True
         leAcctType.Focus()
         Exit Sub
      End If

         ' This is a local alias that is set to grVwVerifyClient after a successful load and set
         ' back to Nothing once the columns are arranged.
         Dim grVwViewClient As DevExpress.XtraGrid.Views.Grid.GridView

      ' The refresh is logged before any query runs, so a refresh that finds no data is still
      ' recorded.
      ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.VerifyInfi)
      ' When gcVerifyoption is empty, the radio group is ignored and the status 'A' queries
      ' further down are always used.
      If gcVerifyoption <> "" Then
            ' Index 1 lists active ('A') clients with CENTRYFROMINWARD = 'N'. Any other index
            ' lists clients with status 'T' and form status 'U', and only that path can take the
            ' date-range filter.
            If rdgrprecordtype.SelectedIndex = 1 Then
            If gcFranking = "Y" Then
                ' The franking join keeps only clients whose franking row has a received date.
                lcQuery = ""
                lcQuery = lcQuery & " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                ' The constant columns (0 NVERIFY, ' ' CSTATUS, 0 NREJECT, ' ' CVERIFYDATE) give
                ' the grid blank cells to edit. Every variant returns the same column names so the
                ' column setup below can address them by name.
                lcQuery = lcQuery & " 0 AS NVERIFY,' ' AS CSTATUS,0 AS NREJECT,NVL(TBLREASON.CREASON, '') AS CREASON, "
                lcQuery = lcQuery & " NVL(TBLCLMAST.NREASONCD, '') AS NREASONCODE,' ' AS CVERIFYDATE, "
                lcQuery = lcQuery & " TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER ,TBLCLMAST.CMAKER AS CMAKER"
                lcQuery = lcQuery & " FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLREASON TBLREASON "
                lcQuery = lcQuery & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER  "
                ' "(+)" is Oracle's outer-join marker, so a client with no matching reason row
                ' still appears. NVL then turns its missing reason into ''.
                lcQuery = lcQuery & " AND TBLCLMAST.NREASONCD = TBLREASON.NREASONCODE(+) AND TBLCLMAST.CCLIENTSTATUS = 'A' "
                ' The account type is concatenated as a bare number. An EditValue of 3 produces
                ' "AND TBLCLMAST.NACCOUNTTYPE =3".
                lcQuery = lcQuery & " AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                lcQuery = lcQuery & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND TBLCLMAST.CENTRYFROMINWARD='N' "
            Else
                ' Without franking, TBLFRANKING is not joined, so no received date is required.
                lcQuery = ""
                lcQuery = lcQuery & " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                lcQuery = lcQuery & " 0 AS NVERIFY,' ' AS CSTATUS,0 AS NREJECT,NVL(TBLREASON.CREASON, '') AS CREASON, "
                lcQuery = lcQuery & " NVL(TBLCLMAST.NREASONCD, '') AS NREASONCODE, ' ' AS CVERIFYDATE, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER, TBLCLMAST.CMAKER AS CMAKER"
                lcQuery = lcQuery & " FROM TBLCLMAST TBLCLMAST, TBLREASON TBLREASON WHERE TBLCLMAST.CCLIENTSTATUS = 'A' AND TBLCLMAST.CENTRYFROMINWARD='N' "
                lcQuery = lcQuery & " AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                lcQuery = lcQuery & " AND TBLCLMAST.NREASONCD = TBLREASON.NREASONCODE(+)  "
            End If

        Else
            If gcFranking = "Y" Then
               ' For types 1, 3, 5 and 7 the query also joins TBLLDCLDETAILS to return
               ' CTERMINALID. DISTINCT drops identical rows that this extra join can repeat.
               If leAcctType.EditValue = 1 Or leAcctType.EditValue = 3 Or leAcctType.EditValue = 5 Or leAcctType.EditValue = 7 Then
                  lcQuery = ""
                  lcQuery = lcQuery & " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                  lcQuery = lcQuery & " 0 AS NVERIFY,' ' AS CSTATUS,0 AS NREJECT,NVL(TBLREASON.CREASON, '') AS CREASON, "
                  lcQuery = lcQuery & " NVL(TBLCLMAST.NREASONCD, '') AS NREASONCODE,' ' AS CVERIFYDATE, "
                  lcQuery = lcQuery & " TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER,TBLLDCLDETAILS.CTERMINALID,TBLCLMAST.CMAKER AS CMAKER "
                  lcQuery = lcQuery & " FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLREASON TBLREASON,TBLLDCLDETAILS "
                  lcQuery = lcQuery & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER  "
                  lcQuery = lcQuery & " AND TBLCLMAST.NREASONCD = TBLREASON.NREASONCODE(+) AND TBLCLMAST.CCLIENTSTATUS = 'T' "
                  ' CFORMSTATUS = 'U' further narrows the status 'T' clients in all four of these
                  ' variants.
                  lcQuery = lcQuery & " AND TBLCLMAST.CFORMSTATUS='U' "
                  lcQuery = lcQuery & " AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                  lcQuery = lcQuery & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL "
                  lcQuery = lcQuery & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER  "
               Else
                  lcQuery = ""
                  lcQuery = lcQuery & " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                  lcQuery = lcQuery & " 0 AS NVERIFY,' ' AS CSTATUS,0 AS NREJECT,NVL(TBLREASON.CREASON, '') AS CREASON, "
                  lcQuery = lcQuery & " NVL(TBLCLMAST.NREASONCD, '') AS NREASONCODE,' ' AS CVERIFYDATE, "
                  lcQuery = lcQuery & " TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER,TBLCLMAST.CMAKER AS CMAKER "
                  lcQuery = lcQuery & " FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLREASON TBLREASON "
                  lcQuery = lcQuery & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER  "
                  lcQuery = lcQuery & " AND TBLCLMAST.NREASONCD = TBLREASON.NREASONCODE(+) AND TBLCLMAST.CCLIENTSTATUS = 'T' "
                  lcQuery = lcQuery & " AND TBLCLMAST.CFORMSTATUS='U' "
                  lcQuery = lcQuery & " AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                  lcQuery = lcQuery & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL "
               End If
            Else
                  If leAcctType.EditValue = 1 Or leAcctType.EditValue = 3 Or leAcctType.EditValue = 5 Or leAcctType.EditValue = 7 Then
                      lcQuery = ""
                      lcQuery = lcQuery & " SELECT DISTINCT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                      lcQuery = lcQuery & " 0 AS NVERIFY,' ' AS CSTATUS,0 AS NREJECT,NVL(TBLREASON.CREASON, '') AS CREASON, "
                      ' The non-franking 'T' variants take the displayed CMAKER from CMODIFYUSER,
                      ' while the other variants use TBLCLMAST.CMAKER.
                      lcQuery = lcQuery & " NVL(TBLCLMAST.NREASONCD, '') AS NREASONCODE, ' ' AS CVERIFYDATE, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER,TBLLDCLDETAILS.CTERMINALID ,TBLCLMAST.CMODIFYUSER AS CMAKER"
                      lcQuery = lcQuery & " FROM TBLCLMAST TBLCLMAST, TBLREASON TBLREASON,TBLLDCLDETAILS WHERE TBLCLMAST.CCLIENTSTATUS = 'T' "
                      lcQuery = lcQuery & " AND TBLCLMAST.CFORMSTATUS='U' "
                      lcQuery = lcQuery & " AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                      lcQuery = lcQuery & " AND TBLCLMAST.NREASONCD = TBLREASON.NREASONCODE(+) "
                      lcQuery = lcQuery & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER  "
                  Else
                      lcQuery = ""
                      lcQuery = lcQuery & " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                      lcQuery = lcQuery & " 0 AS NVERIFY,' ' AS CSTATUS,0 AS NREJECT,NVL(TBLREASON.CREASON, '') AS CREASON, "
                      lcQuery = lcQuery & " NVL(TBLCLMAST.NREASONCD, '') AS NREASONCODE, ' ' AS CVERIFYDATE, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER,TBLCLMAST.CMODIFYUSER AS CMAKER "
                      lcQuery = lcQuery & " FROM TBLCLMAST TBLCLMAST, TBLREASON TBLREASON WHERE TBLCLMAST.CCLIENTSTATUS = 'T' "
                      lcQuery = lcQuery & " AND TBLCLMAST.CFORMSTATUS='U' "
                      lcQuery = lcQuery & " AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                      lcQuery = lcQuery & " AND TBLCLMAST.NREASONCD = TBLREASON.NREASONCODE(+) "
                  End If
              End If
              ' The date filter is added only when both date boxes have text; with either one
              ' empty, no date range is applied. Quotes are doubled before the text is embedded.
              If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                  ' Converting dmodifieddate to dd/mm/yyyy text and back drops its time of day. A
                  ' record modified late on the to-date therefore still passes the "<=" test.
                  lcQuery = lcQuery & ("and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','dd/mm/yyyy') ")
                  lcQuery = lcQuery & ("and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & ddptodt.Text.Replace("'", "''") & "','dd/mm/yyyy') ")
              End If
          End If


      Else
            ' These two queries repeat the status 'A' variants used for radio index 1.
            If gcFranking = "Y" Then
                lcQuery = ""
                lcQuery = lcQuery & " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                lcQuery = lcQuery & " 0 AS NVERIFY,' ' AS CSTATUS,0 AS NREJECT,NVL(TBLREASON.CREASON, '') AS CREASON, "
                lcQuery = lcQuery & " NVL(TBLCLMAST.NREASONCD, '') AS NREASONCODE,' ' AS CVERIFYDATE, "
                lcQuery = lcQuery & " TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER,TBLCLMAST.CMAKER AS CMAKER "
                lcQuery = lcQuery & " FROM TBLCLMAST TBLCLMAST, TBLFRANKING TBLFRANKING, TBLREASON TBLREASON "
                lcQuery = lcQuery & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLFRANKING.NCOMMONCLIENTNUMBER  "
                lcQuery = lcQuery & " AND TBLCLMAST.NREASONCD = TBLREASON.NREASONCODE(+) AND TBLCLMAST.CCLIENTSTATUS = 'A' "
                lcQuery = lcQuery & " AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                lcQuery = lcQuery & " AND TBLFRANKING.DRECEIVEDDATE IS NOT NULL AND TBLCLMAST.CENTRYFROMINWARD='N'"
            Else
                lcQuery = ""
                lcQuery = lcQuery & " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCLMAST.CCLIENTNAME AS CCLIENTNAME, "
                lcQuery = lcQuery & " 0 AS NVERIFY,' ' AS CSTATUS,0 AS NREJECT,NVL(TBLREASON.CREASON, '') AS CREASON, "
                lcQuery = lcQuery & " NVL(TBLCLMAST.NREASONCD, '') AS NREASONCODE, ' ' AS CVERIFYDATE, TBLCLMAST.NCOMMONCLIENTNUMBER AS NCOMMONCLIENTNUMBER,TBLCLMAST.CMAKER AS CMAKER "
                lcQuery = lcQuery & " FROM TBLCLMAST TBLCLMAST, TBLREASON TBLREASON WHERE TBLCLMAST.CCLIENTSTATUS = 'A' AND TBLCLMAST.CENTRYFROMINWARD='N'"
                lcQuery = lcQuery & " AND TBLCLMAST.NACCOUNTTYPE =" & leAcctType.EditValue & " "
                lcQuery = lcQuery & " AND TBLCLMAST.NREASONCD = TBLREASON.NREASONCODE(+)  "
            End If
        End If

        ' For company code "0022" in gCompanyinfo(16), clients with an import-log entry that has
        ' no counterpart in tblccmkracldetails are left out. For example, if the log holds (C1,
        ' holder 1) and (C1, holder 2) and the details hold only (C1, holder 1), MINUS leaves (C1,
        ' 2), so C1 is excluded.
        If lcQuery.ToString.Trim <> "" And gCompanyinfo(16) = "0022" Then
            lcQuery = lcQuery & " AND trim(TBLCLMAST.CCLIENTCODE) Not In ( Select CCLIENTCODE"
            lcQuery = lcQuery & " from (select trim(cclientcode) as cclientcode,nholder from tblimportlog"
            lcQuery = lcQuery & " minus "
            lcQuery = lcQuery & " select trim(capplicationnumber) as cclientcode ,nholder from tblccmkracldetails)) "
        End If
        ' The maker filter compares against the trimmed CMODIFYUSER in every variant, including
        ' those whose displayed CMAKER comes from TBLCLMAST.CMAKER.
        If ctxtMaker.Text.Trim <> "" Then
            lcQuery = lcQuery & (" AND trim(TBLCLMAST.CMODIFYUSER) ='" & ctxtMaker.Text.Trim.Replace("'", "''") & "' ")
        End If
        ' ORDER BY is appended last because every AND clause above must come before it.
        If lcQuery.ToString.Trim <> "" Then
            lcQuery = lcQuery & (" ORDER BY TBLCLMAST.CCLIENTCODE ")

        End If

        ' The result is kept in moClientVerify. Nothing means the call failed; a table with zero
        ' rows means no client matched.
        moClientVerify = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorField)
        If moClientVerify IsNot Nothing Then
            If moClientVerify.Rows.Count > 0 Then

                ' Binding to the table's DefaultView means edits made in the grid land in the rows
                ' of moClientVerify.
                grConVerifyClient.DataSource = moClientVerify.DefaultView
                grVwViewClient = grVwVerifyClient

               ' The terminal layout is used only when the options match a query variant that
               ' selects CTERMINALID: a verify option is set, radio index 0 is chosen, and the
               ' account type is 1, 3, 5 or 7.
               If (gcVerifyoption <> "") And (rdgrprecordtype.SelectedIndex = 0) And (leAcctType.EditValue = 1 Or leAcctType.EditValue = 3 Or leAcctType.EditValue = 5 Or leAcctType.EditValue = 7) Then
                    grVwViewClient.Columns("CTERMINALID").Visible = True
                    grVwViewClient.Columns("CTERMINALID").OptionsColumn.AllowEdit = False
                    grVwViewClient.Columns("CREASON").Visible = False
                    grVwViewClient.Columns("CTERMINALID").Width = 100
                    ' The VisibleIndex values fix the left-to-right order, with CTERMINALID placed
                    ' right after the client code.
                    grVwViewClient.Columns("CCLIENTCODE").VisibleIndex = 0
                    grVwViewClient.Columns("CTERMINALID").VisibleIndex = 1
                    grVwViewClient.Columns("CCLIENTNAME").VisibleIndex = 2
                    grVwViewClient.Columns("NVERIFY").VisibleIndex = 3
                    grVwViewClient.Columns("NREJECT").VisibleIndex = 4
                    grVwViewClient.Columns("CMAKER").VisibleIndex = 5
               Else
                    grVwViewClient.Columns("CTERMINALID").Visible = False
                    grVwViewClient.Columns("CREASON").Visible = True
                    grVwViewClient.Columns("CCLIENTCODE").VisibleIndex = 0
                    grVwViewClient.Columns("CCLIENTNAME").VisibleIndex = 1
                    grVwViewClient.Columns("NVERIFY").VisibleIndex = 2
                    grVwViewClient.Columns("NREJECT").VisibleIndex = 3
                    grVwViewClient.Columns("CREASON").VisibleIndex = 4
                    grVwViewClient.Columns("CMAKER").VisibleIndex = 5
                    ' A VisibleIndex of -1 takes CTERMINALID out of the visible order.
                    grVwViewClient.Columns("CTERMINALID").VisibleIndex = -1
               End If


                ' Columns(n) addresses columns by their position in the view's collection, not by
                ' the VisibleIndex order set above.
                grVwViewClient.Columns(0).OptionsColumn.AllowEdit = False
                grVwViewClient.Columns(1).OptionsColumn.AllowEdit = False
                grVwViewClient.Columns(2).OptionsColumn.AllowEdit = True
                grVwViewClient.Columns(3).OptionsColumn.AllowEdit = True
                grVwViewClient.Columns(4).OptionsColumn.AllowEdit = True
                grVwViewClient.Columns(5).OptionsColumn.AllowEdit = False

                ' The find panel and auto-filter row let the user narrow the list. Focusing
                ' AutoFilterRowHandle puts the cursor in the filter row rather than on the first
                ' client.
                grVwViewClient.ShowFindPanel()

                SetGridFeatures(grVwVerifyClient)
                grVwViewClient.OptionsView.ShowAutoFilterRow = True
                grVwViewClient.FocusedRowHandle = DevExpress.XtraGrid.GridControl.AutoFilterRowHandle
                ' Only the local reference is cleared; grVwVerifyClient keeps the settings just
                ' applied.
                grVwViewClient = Nothing

                ' The signature area is laid out by account type. A single picture gets the group
                ' width minus 10 at (6, 29). Two pictures each get half of (width − 10), at x = 6
                ' and x = 185. A group 360 wide gives two 175-pixel boxes.
                If leAcctType.EditValue = 1 Then
                    grpCDSLAccountSignature.Text = "Trading Signature"



                    picldsignature.Width = grpCDSLAccountSignature.Width - 10
                    picldsignature.Location = New Point(6, 29)


                    picBonsdlSignature.Visible = False
                    picBocdslSignature.Visible = False
                    picldsignature.Visible = True

                ElseIf leAcctType.EditValue = 2 Then
                    grpCDSLAccountSignature.Text = "CDSL BO Signature"

                    picBocdslSignature.Width = grpCDSLAccountSignature.Width - 10
                    picBocdslSignature.Location = New Point(6, 29)
                    picBonsdlSignature.Visible = False
                    picldsignature.Visible = False
                    picBocdslSignature.Visible = True

                ElseIf leAcctType.EditValue = 3 Then
                    grpCDSLAccountSignature.Text = "CDSL Bo and Trading  Signature"
                    picBocdslSignature.Location = New Point(6, 29)
                    picldsignature.Location = New Point(185, 29)
                    ' CInt rounds a half to the even number, so a group 365 wide gives (355 / 2) =
                    ' 177.5, which becomes 178.
                    picBocdslSignature.Width = CInt((grpCDSLAccountSignature.Width - 10) / 2)
                    picldsignature.Width = CInt((grpCDSLAccountSignature.Width - 10) / 2)

                    picBonsdlSignature.Visible = False
                    picBocdslSignature.Visible = True
                    picldsignature.Visible = True
                ElseIf leAcctType.EditValue = 5 Then
                    grpCDSLAccountSignature.Text = "NSDL Bo and Trading Signature"

                    picBonsdlSignature.Location = New Point(6, 29)
                    picldsignature.Location = New Point(185, 29)
                    picBonsdlSignature.Width = CInt((grpCDSLAccountSignature.Width - 10) / 2)
                    picldsignature.Width = CInt((grpCDSLAccountSignature.Width - 10) / 2)


                    picBocdslSignature.Visible = False
                    picBonsdlSignature.Visible = True
                    picldsignature.Visible = True
                ElseIf leAcctType.EditValue = 4 Then
                    grpCDSLAccountSignature.Text = "NSDL Bo Signature"


                    picBonsdlSignature.Location = New Point(6, 29)
                    picBonsdlSignature.Width = grpCDSLAccountSignature.Width - 10
                    picldsignature.Visible = False
                    picBonsdlSignature.Visible = True
                    picBocdslSignature.Visible = False
                Else
                    grpCDSLAccountSignature.Text = "CDSL and NSDL Bo Signature"

                    picBocdslSignature.Width = CInt((grpCDSLAccountSignature.Width - 10) / 2)
                    picBonsdlSignature.Width = CInt((grpCDSLAccountSignature.Width - 10) / 2)
                    picBocdslSignature.Location = New Point(6, 29)
                    picBonsdlSignature.Location = New Point(185, 29)
                    picBonsdlSignature.Visible = True
                    picBocdslSignature.Visible = True
                    picldsignature.Visible = False

                End If

            Else
                ' The "No Data found" message appears only while cmdRefresh is enabled; the grids
                ' are cleared either way.
                If cmdRefresh.Enabled = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(" No Data found ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
                leAcctType.Enabled = True
                leAcctType.Focus()
                ' All four grids are cleared so no rows from an earlier refresh stay on screen.
                grConVerifyClient.DataSource = Nothing
                GrConLDBackOffice.DataSource = Nothing
                GrConLDCDSL.DataSource = Nothing
                GrConLDNSDL.DataSource = Nothing
                Exit Sub
            End If
        Else
            ' A Nothing result (the data call has shown its error) clears only the main grid and
            ' leaves the method before the counter and button code below.
            grConVerifyClient.DataSource = Nothing
            leAcctType.Enabled = True
            leAcctType.Focus()
            Exit Sub
        End If

        ' The count is read from the view, so it is the number of rows the view currently shows.
        lnTotalRecCount = (grVwVerifyClient.RowCount)
        lblTotalRecordstoVerify.Text = CStr(lnTotalRecCount)
        ' The verified counter restarts at zero on every successful refresh.
        mnCount = 0
        lblRecordsVerified.Text = CStr(0)


        ' After a load, Refresh is disabled and Save, Excel and Exit are enabled.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True
        lblTotalRecordstoVerify.Visible = True
        lblRecordsVerified.Visible = True

        ' The back-office query needs matching details, bank and cheque rows for each active
        ' client. With franking it also needs a franking row that has a received date.
        If gcFranking = "Y" Then
            lcQuery = ""
            lcQuery = lcQuery & " Select tblClmast.cClientcode as CCLIENTCODE,trim(tblclmast.cclientname) as cclientname, tblLDClDetails.cTerminalid as CTERMINALID,"
            lcQuery = lcQuery & " tblLDClDpBank.cBranchcode as CBRANCHCODE, tblLDClDpBank.cFamilycode as CFAMILYCODE,"
            lcQuery = lcQuery & " tblLDClDetails.cSubcode as CSUBCODE,tblLDClDpBank.nCommonclientnumber as NCOMMONCLIENTNUMBER,"
            lcQuery = lcQuery & " Upper(tblClmast.cMaker) as CMAKER  From tblLDClDpBank tblLDClDpBank, tblLDClDetails tblLDClDetails,"
            lcQuery = lcQuery & " tblClmast tblClmast, tblfranking tblfranking, tblldclchqprdet tblldclchqprdet "
            lcQuery = lcQuery & " where tblclmast.cclientstatus = 'A' and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber "
            lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber "
            lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber "
            ' Matching cfirmnumber pairs each bank row with the cheque row of the same firm.
            lcQuery = lcQuery & " and tblldcldpbank.cfirmnumber = tblldclchqprdet.cfirmnumber "
            lcQuery = lcQuery & " and tblClmast.nCommonclientnumber = tblfranking.nCommonclientnumber "
            lcQuery = lcQuery & " and tblfranking.dReceiveddate is not null "
            ' This query uses the lookup's ItemIndex + 1 rather than EditValue, so the item at
            ' index 2 is queried as account type 3.
            lcQuery = lcQuery & " and tblclmast.naccounttype = " & leAcctType.ItemIndex + 1
            lcQuery = lcQuery & " Order by tblclmast.cClientcode "
        Else
            ' Without franking, the back-office query lists every active client of the chosen
            ' account type that has details, bank and cheque rows.
            lcQuery = ""
            lcQuery = lcQuery & " Select tblClmast.cClientcode as cClientcode,trim(tblclmast.cclientname) as cclientname, tblLDClDetails.cTerminalid as cTerminalid, "
            lcQuery = lcQuery & " tblLDClDpBank.cBranchcode as cBranchcode, tblLDClDpBank.cFamilycode as cFamilycode,"
            lcQuery = lcQuery & " tblLDClDetails.cSubcode as cSubcode, tblLDClDpBank.nCommonclientnumber as nCommonclientnumber,"
            lcQuery = lcQuery & " Upper(tblClmast.cMaker) as cMaker "
            lcQuery = lcQuery & " From tblLDClDpBank tblLDClDpBank,tblLDClDetails tblLDClDetails, tblClmast tblClmast,tblldclchqprdet tblldclchqprdet "
            lcQuery = lcQuery & " Where tblclmast.cclientstatus = 'A' "
            lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber "
            lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber "
            lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber "
            lcQuery = lcQuery & " and tblldcldpbank.cfirmnumber = tblldclchqprdet.cfirmnumber "
            lcQuery = lcQuery & " and tblclmast.naccounttype = " & leAcctType.ItemIndex + 1
            lcQuery = lcQuery & " Order by tblclmast.cClientcode  "
        End If

        ' When this query returns Nothing or no rows, GrConLDBackOffice is neither bound nor
        ' cleared and keeps its earlier source.
        moLDBackOffice = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorField)
        If moLDBackOffice IsNot Nothing Then
            If moLDBackOffice.Rows.Count > 0 Then

                GrConLDBackOffice.DataSource = moLDBackOffice.DefaultView
                GrVwLDBackOffice.OptionsBehavior.Editable = False

                GrConLDBackOffice.DataSource = moLDBackOffice.DefaultView
                GrVwLDBackOffice.OptionsBehavior.Editable = False

                SetGridFeatures(GrVwLDBackOffice)
            End If
        End If


        ' The CDSL lookups are read through the cmcdsllink database link from the dpcdsl schema.
        ' The franking variant outer-joins the category, so clients without one stay listed.
        If gcFranking = "Y" Then
            lcQuery = ""

            lcQuery = lcQuery & " Select tblclmast.cClientcode as cClientcode,trim(tblclmast.cclientname) as cclientname, TBLCUSTOMERSTATUSLOOKUP.cCustomerstatus as cStatus, "
            lcQuery = lcQuery & " TBLCUSTOMERSUBSTATUSLOOKUP.cCustomerstatus as cSubstatus, TBLCUSTOMERCATEGORYLOOKUP.cCustomercategory as cCustomerCategory, "
            lcQuery = lcQuery & " tblCDSLClDetails.dAccountopeningdate as dAccountopeningdate, tblCDSLClDetails.cbranchcode as cBranchcode,"
            lcQuery = lcQuery & " tblCDSLClDetails.cfamilycode as cFamilycode, tblclmast.ncommonclientnumber as nCommonclientnumber "
            lcQuery = lcQuery & " from tblclmast tblclmast, tblCDSLClDetails tblCDSLClDetails, dpcdsl.TBLCUSTOMERSTATUSLOOKUP@cmcdsllink,"
            lcQuery = lcQuery & " dpcdsl.TBLCUSTOMERSUBSTATUSLOOKUP@cmcdsllink, dpcdsl.TBLCUSTOMERCATEGORYLOOKUP@cmcdsllink, "
            lcQuery = lcQuery & " tblfranking tblfranking Where tblclmast.nCommonclientnumber = tblcdslcldetails.nCommonclientnumber "
            lcQuery = lcQuery & " and tblclmast.nCommonclientnumber = tblfranking.nCommonclientnumber  and tblclmast.cclientstatus = 'A'"
            lcQuery = lcQuery & " and tblclmast.naccounttype = " & leAcctType.ItemIndex + 1 & " and tblfranking.dReceivedDate Is Not null "
            lcQuery = lcQuery & " and tblCDSLClDetails.nCustomerstatuscode = TBLCUSTOMERSTATUSLOOKUP.ncustomerstatuscode "
            ' The sub-status row must match on both the status code and nBosubstatus.
            lcQuery = lcQuery & " and tblCDSLClDetails.nCustomerstatuscode = TBLCUSTOMERSUBSTATUSLOOKUP.ncustomerstatuscode "
            lcQuery = lcQuery & " and tblCDSLClDetails.nBosubstatus = TBLCUSTOMERSUBSTATUSLOOKUP.ncustomersubstatuscode "
            lcQuery = lcQuery & " and tblCDSLClDetails.ncustomercategorycode = TBLCUSTOMERCATEGORYLOOKUP.ncustomercategorycode(+) "
            lcQuery = lcQuery & " Order by tblclmast.cClientcode "
        Else
            lcQuery = ""
            lcQuery = lcQuery & " Select tblClmast.cclientcode,trim(tblclmast.cclientname) as cclientname, TBLCUSTOMERSTATUSLOOKUP.ccustomerstatus as Status, "
            lcQuery = lcQuery & " TBLCUSTOMERSUBSTATUSLOOKUP.ccustomerstatus as Substatus, "
            lcQuery = lcQuery & " TBLCUSTOMERCATEGORYLOOKUP.ccustomercategory as CustomerCategory, "
            lcQuery = lcQuery & " tblCDSLClDetails.daccountopeningdate, tblCDSLClDetails.cbranchcode, tblCDSLClDetails.cfamilycode,"
            lcQuery = lcQuery & " tblclmast.ncommonclientnumber from tblclmast tblclmast, tblCDSLClDetails tblCDSLClDetails,"
            lcQuery = lcQuery & " dpcdsl.TBLCUSTOMERSTATUSLOOKUP@cmcdsllink, dpcdsl.TBLCUSTOMERSUBSTATUSLOOKUP@cmcdsllink,"
            lcQuery = lcQuery & " dpcdsl.TBLCUSTOMERCATEGORYLOOKUP@cmcdsllink "
            lcQuery = lcQuery & " Where tblclmast.nCommonclientnumber = tblcdslcldetails.ncommonclientnumber"
            lcQuery = lcQuery & " and tblclmast.cClientstatus = 'A' and tblclmast.nAccounttype = " & leAcctType.ItemIndex + 1
            lcQuery = lcQuery & " and tblCDSLClDetails.nCustomerstatuscode = TBLCUSTOMERSTATUSLOOKUP.ncustomerstatuscode "
            lcQuery = lcQuery & " and tblCDSLClDetails.nCustomerstatuscode = TBLCUSTOMERSUBSTATUSLOOKUP.ncustomerstatuscode "
            lcQuery = lcQuery & " and tblCDSLClDetails.nBosubstatus = TBLCUSTOMERSUBSTATUSLOOKUP.ncustomersubstatuscode "
            ' Here the category join is an inner join, so a client with no matching category is
            ' dropped.
            lcQuery = lcQuery & " and tblCDSLClDetails.nCustomercategorycode = TBLCUSTOMERCATEGORYLOOKUP.ncustomercategorycode "
            lcQuery = lcQuery & " Order by tblclmast.cClientcode "
        End If

        ' As with the back-office grid, an empty or failed result leaves GrConLDCDSL unchanged.
        moCDSL = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorField)
        If moCDSL IsNot Nothing Then
            If moCDSL.Rows.Count > 0 Then

                GrConLDCDSL.DataSource = moCDSL.DefaultView
                GrVwLDCDSL.OptionsBehavior.Editable = False
                SetGridFeatures(GrVwLDCDSL)
            End If
        End If

        ' The NSDL lookups come through the cmnsdllink database link from the dpnsdl schema, with
        ' inner joins on status, sub-status and category in both variants.
        If gcFranking = "Y" Then
            lcQuery = ""
            lcQuery = lcQuery & " Select tblclmast.cClientcode as cClientcode,trim(tblclmast.cclientname) as cclientname, TBLCUSTOMERSTATUSLOOKUP.cCustomerstatus as cStatus, "
            lcQuery = lcQuery & " TBLCUSTOMERSUBSTATUSLOOKUP.cCustomerstatus as cSubstatus, "
            lcQuery = lcQuery & " TBLCUSTOMERCATEGORYLOOKUP.cCustomercategory as cCustomercategory, "
            lcQuery = lcQuery & " tblNSDLClDetails.dAccountopeningdate as dAccountopeningdate, "
            lcQuery = lcQuery & " tblNSDLClDetails.cbranchcode as cBranchcode, tblNSDLClDetails.cfamilycode as cFamilycode "
            lcQuery = lcQuery & " from tblclmast tblclmast, tblNSDLClDetails tblNSDLClDetails, "
            lcQuery = lcQuery & " dpnsdl.TBLCUSTOMERSTATUSLOOKUP@cmnsdllink, dpnsdl.TBLCUSTOMERSUBSTATUSLOOKUP@cmnsdllink, "
            lcQuery = lcQuery & " dpnsdl.TBLCUSTOMERCATEGORYLOOKUP@cmnsdllink, tblfranking tblfranking "
            lcQuery = lcQuery & " Where tblclmast.ncommonclientnumber = tblNSDLClDetails.ncommonclientnumber "
            lcQuery = lcQuery & " and tblNSDLClDetails.ncustomerstatuscode = TBLCUSTOMERSTATUSLOOKUP.ncustomerstatuscode "
            lcQuery = lcQuery & " and tblNSDLClDetails.nbosubstatus = TBLCUSTOMERSUBSTATUSLOOKUP.ncustomersubstatuscode "
            lcQuery = lcQuery & " and tblNSDLClDetails.ncustomerstatuscode = TBLCUSTOMERSUBSTATUSLOOKUP.ncustomerstatuscode "
            lcQuery = lcQuery & " and tblNSDLClDetails.ncustomercategorycode = TBLCUSTOMERCATEGORYLOOKUP.ncustomercategorycode "
            lcQuery = lcQuery & " and tblclmast.cclientstatus = 'A' and tblclmast.naccounttype = " & leAcctType.ItemIndex + 1
            ' Like the CDSL franking query, this one needs a franking row with DRECEIVEDDATE set.
            lcQuery = lcQuery & " and tblclmast.ncommonclientnumber = tblfranking.ncommonclientnumber and tblfranking.dReceivedDate Is Not null "
            lcQuery = lcQuery & " Order by tblclmast.cclientcode "
        Else
            lcQuery = ""
            lcQuery = lcQuery & " Select tblclmast.cClientcode as cClientcode,trim(tblclmast.cclientname) as cclientname, TBLCUSTOMERSTATUSLOOKUP.cCustomerstatus as cStatus, "
            lcQuery = lcQuery & " TBLCUSTOMERSUBSTATUSLOOKUP.cCustomerstatus as cSubstatus, "
            lcQuery = lcQuery & " TBLCUSTOMERCATEGORYLOOKUP.cCustomercategory as cCustomercategory, "
            lcQuery = lcQuery & " tblNSDLClDetails.dAccountopeningdate as dAccountopeningdate, "
            lcQuery = lcQuery & " tblNSDLClDetails.cbranchcode as cBranchcode, tblNSDLClDetails.cfamilycode as cFamilycode "
            lcQuery = lcQuery & " from tblclmast tblclmast, tblNSDLClDetails tblNSDLClDetails, dpnsdl.TBLCUSTOMERSTATUSLOOKUP@cmnsdllink, "
            lcQuery = lcQuery & " dpnsdl.TBLCUSTOMERSUBSTATUSLOOKUP@cmnsdllink, dpnsdl.TBLCUSTOMERCATEGORYLOOKUP@cmnsdllink "
            lcQuery = lcQuery & " Where tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber "
            lcQuery = lcQuery & " and tblclmast.cclientstatus = 'A' and tblclmast.naccounttype = " & leAcctType.ItemIndex + 1
            lcQuery = lcQuery & " and tblNSDLClDetails.ncustomerstatuscode = TBLCUSTOMERSTATUSLOOKUP.ncustomerstatuscode "
            lcQuery = lcQuery & " and tblNSDLClDetails.nbosubstatus = TBLCUSTOMERSUBSTATUSLOOKUP.ncustomersubstatuscode "
            lcQuery = lcQuery & " and tblNSDLClDetails.ncustomerstatuscode = TBLCUSTOMERSUBSTATUSLOOKUP.ncustomerstatuscode "
            lcQuery = lcQuery & " and tblNSDLClDetails.ncustomercategorycode = TBLCUSTOMERCATEGORYLOOKUP.ncustomercategorycode "
            lcQuery = lcQuery & " Order by tblclmast.cclientcode "
        End If

        ' As with the other detail grids, an empty or failed result leaves GrConLDNSDL unchanged.
        moNSDL = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrorField)
        If moNSDL IsNot Nothing Then
            If moNSDL.Rows.Count > 0 Then


                GrConLDNSDL.DataSource = moNSDL.DefaultView
                GrVwLDNSDL.OptionsBehavior.Editable = False

                SetGridFeatures(GrVwLDNSDL)
            End If
        End If
        ' mcUCAT is set and Lock_TabPage is called only after all four loads, and only on the path
        ' where the main grid received rows.
        mcUCAT = "U"
        Lock_TabPage()

      ' For company code "0028" the client-code column is captioned "Form Code". The early exits
      ' above skip this step.
      If gCompanyinfo(16) = "0028" Then
         grVwVerifyClient.Columns("CCLIENTCODE").Caption = "Form Code"
      End If

    End Sub


End Class
