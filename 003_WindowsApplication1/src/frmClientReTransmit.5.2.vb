' Lists client records for a chosen account type in three read-only grids (back office, CDSL,
' NSDL), each optionally limited to a modified-date range. A separate retransmit grid lets the
' user mark or unmark rows, show signature images for the clicked client and export the grid to a
' spreadsheet. A maker field accepts an operator picked from an F2 search dialog or typed in, and
' the typed value is checked against the user-level table. Shared state includes the three query
' tables, the marked-row counter mncount and mCucat. Clearform resets all of these through the
' grids and controls. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports DevExpress.Utils
Imports System.Math
Imports System.ComponentModel

Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the client code and common client number from the focused row, not from the clicked
    ''' cell's row argument. CInt needs a numeric value in NCOMMONCLIENTNUMBER. Account types 2 and
    ''' 3 show the two CDSL signatures, and 6 and 7 add the NSDL signature. Any other type shows
    ''' nothing.
    ''' </summary>
    Private Sub grVwReTransmit_RowCellClick(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwReTransmit.RowCellClick
        Dim lcClientCode As String = CStr(grVwReTransmit.GetRowCellValue(grVwReTransmit.FocusedRowHandle, "CCLIENTCODE"))
        Dim lnNccn As Integer = CInt(grVwReTransmit.GetRowCellValue(grVwReTransmit.FocusedRowHandle, "NCOMMONCLIENTNUMBER"))
        If (Me.leAcctType.EditValue = 2 Or Me.leAcctType.EditValue = 3) Then
            Me.ShowscannedBosign(lcClientCode, lnNccn, "BoCdslSignature", "1", "", 1, "0000000")
            Me.ShowscannedBosign(lcClientCode, lnNccn, "BoCdslpoaSignature", "1", "", 1, "0000000")
        ElseIf (Me.leAcctType.EditValue = 6 Or Me.leAcctType.EditValue = 7) Then
            Me.ShowscannedBosign(lcClientCode, lnNccn, "BoCdslSignature", "1", "", 1, "0000000")
            Me.ShowscannedBosign(lcClientCode, lnNccn, "BoCdslpoaSignature", "1", "", 1, "0000000")
            Me.ShowscannedBosign(lcClientCode, lnNccn, "BoNsdlSignature", "1", "", 1, "0000000")
        End If
    End Sub
    Private Sub Clearform()
        ' Nothing changes unless the user answers Yes. All four grids are unbound and the account
        ' type is unlocked for a new choice. Refresh, save and Excel stay disabled until other
        ' code enables them again, while Exit stays available.
        If DevExpress.XtraEditors.XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Me.GrConLDBackOffice.DataSource = Nothing
            Me.GrConLDCDSL.DataSource = Nothing
            Me.GrConLDNSDL.DataSource = Nothing
            Me.grConReTransmit.DataSource = Nothing
            mCucat = ""
            Me.leAcctType.Enabled = True
            Me.leAcctType.Focus()
            Me.cmdRefresh.Enabled = False
            Me.cmdSave.Enabled = False
            Me.cmdExcel.Enabled = False
            Me.cmdExit.Enabled = True
            Me.ddpfromdt.Text = ""
            Me.ddptodt.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Builds the back-office query. The client master is joined to three LD tables by common
    ''' client number, and the firm number must also agree across those three tables. Only verified
    ''' clients ('V') with account types 1, 3 or 5 are kept. The result is stored in moLDBackOffice
    ''' and shown read-only, ordered by client code.
    ''' </summary>
    Private Sub ShowLdrecord()
        'moLDBackOffice, moCDSL, moNSDL
        Dim lcsql, lcfields As String
        lcsql = "" : lcfields = ""
        lcsql = ""
        lcsql = lcsql & " SELECT TBLLDCLDETAILS.COWNCODE AS COWNCODE, TBLLDCLDETAILS.CTERMINALID AS CTERMINALID, "
        lcsql = lcsql & " TBLLDCLCHQPRDET.CFIRMNUMBER AS CFIRMNUMBER, TBLLDCLDPBANK.CBRANCHCODE AS CBRANCHCODE, "
        lcsql = lcsql & " TBLLDCLDPBANK.CFAMILYCODE AS CFAMILYCODE, TBLLDCLDETAILS.CSUBCODE AS CSUBCODE, TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,"
        lcsql = lcsql & " TBLCLMAST.CMAKER "
        lcsql = lcsql & " FROM TBLLDCLDPBANK TBLLDCLDPBANK, TBLLDCLDETAILS TBLLDCLDETAILS, TBLCLMAST TBLCLMAST, "
        lcsql = lcsql & " TBLLDCLCHQPRDET TBLLDCLCHQPRDET WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER "
        lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLDPBANK.NCOMMONCLIENTNUMBER "
        lcsql = lcsql & " AND TBLCLMAST.NCOMMONCLIENTNUMBER = TBLLDCLCHQPRDET.NCOMMONCLIENTNUMBER "
        lcsql = lcsql & " And Tblldclchqprdet.Cfirmnumber=tblldcldpbank.cfirmnumber "
        lcsql = lcsql & " and Tblldclchqprdet.Cfirmnumber=tblldcldetails.cfirmnumber "
        lcsql = lcsql & " AND TBLCLMAST.CCLIENTSTATUS = 'V' "
        lcsql = lcsql & " AND tblclmast.naccounttype in (1,3,5) "
        ' The date filter applies only when both dates are filled in, so a single date is ignored.
        ' Each date is formatted to day precision before comparing, so a record modified at any
        ' time on the to-date still matches. Quotes in the typed text are doubled so the value
        ' stays one SQL literal, and the text must be in dd/mm/yyyy form.
        If Me.ddpfromdt.Text <> "" And Me.ddptodt.Text <> "" Then
            lcsql = lcsql & "and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','dd/mm/yyyy') "
            lcsql = lcsql & "and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & ddptodt.Text.Replace("'", "''") & "','dd/mm/yyyy') "
        End If
        lcsql = lcsql & " ORDER BY TBLCLMAST.CCLIENTCODE "
        Me.moLDBackOffice = GetDataTable(lcsql)
        Me.GrConLDBackOffice.DataSource = Me.moLDBackOffice.DefaultView
        Me.GrVwLDBackOffice.OptionsBehavior.Editable = False
        Call SetGridFeatures(Me.GrVwLDBackOffice)
    End Sub
    ''' <summary>
    ''' CDSL query for account types 2, 3, 6 and 7. Status, sub-status and category names come from
    ''' lookup tables over the CMCDSLLINK database link. The sub-status row must match on status
    ''' code, sub-status code and product number together. Unlike the NSDL query, it also returns
    ''' NCOMMONCLIENTNUMBER.
    ''' </summary>
    Private Sub ShowCdslrecord()
        Dim lcsql, lcfields As String
        lcsql = "" : lcfields = ""
        lcsql = " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,tblclmast.NCOMMONCLIENTNUMBER as NCOMMONCLIENTNUMBER, TBLCUSTOMERSTATUSLOOKUP.CCUSTOMERSTATUS AS CSTATUS,TBLCUSTOMERSUBSTATUSLOOKUP.CCUSTOMERSTATUS AS CSUBSTATUS, "
        lcsql = lcsql & " TBLCUSTOMERCATEGORYLOOKUP.CCUSTOMERCATEGORY AS CCUSTOMERCATEGORY, TBLCDSLCLDETAILS.DACCOUNTOPENINGDATE AS DACCOUNTOPENINGDATE, "
        lcsql = lcsql & " TBLCDSLCLDETAILS.CBRANCHCODE AS CBRANCHCODE, TBLCDSLCLDETAILS.CFAMILYCODE AS CFAMILYCODE "
        lcsql = lcsql & " FROM TBLCLMAST TBLCLMAST, "
        lcsql = lcsql & " TBLCDSLCLDETAILS TBLCDSLCLDETAILS, DPCDSL.TBLCUSTOMERSTATUSLOOKUP@CMCDSLLINK TBLCUSTOMERSTATUSLOOKUP, "
        lcsql = lcsql & " DPCDSL.TBLCUSTOMERSUBSTATUSLOOKUP@CMCDSLLINK TBLCUSTOMERSUBSTATUSLOOKUP, "
        lcsql = lcsql & " DPCDSL.TBLCUSTOMERCATEGORYLOOKUP@CMCDSLLINK TBLCUSTOMERCATEGORYLOOKUP "
        lcsql = lcsql & " where tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber "
        lcsql = lcsql & " and tblclmast.CCLIENTSTATUS = 'V' "
        lcsql = lcsql & " and tblcdslcldetails.ncustomercategorycode=TBLCUSTOMERCATEGORYLOOKUP.NCUSTOMERCATEGORYCODE "
        lcsql = lcsql & " and tblcdslcldetails.ncustomerstatuscode=TBLCUSTOMERSTATUSLOOKUP.NCUSTOMERSTATUSCODE "
        lcsql = lcsql & " and tblcdslcldetails.ncustomerstatuscode=TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSTATUSCODE "
        lcsql = lcsql & " and tblcdslcldetails.nbosubstatus=TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSUBSTATUSCODE  "
        lcsql = lcsql & " and tblcdslcldetails.ncustomerproductno=TBLCUSTOMERSUBSTATUSLOOKUP.ncustomerproductno "
        lcsql = lcsql & " AND tblclmast.naccounttype in (2,3,6,7) "
        If Me.ddpfromdt.Text <> "" And Me.ddptodt.Text <> "" Then
            lcsql = lcsql & "and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','dd/mm/yyyy') "
            lcsql = lcsql & "and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & ddptodt.Text.Replace("'", "''") & "','dd/mm/yyyy') "
        End If
        lcsql = lcsql & " ORDER BY TBLCLMAST.CCLIENTCODE "
        Me.moCDSL = GetDataTable(lcsql)
        Me.GrConLDCDSL.DataSource = Me.moCDSL.DefaultView
        Me.GrVwLDCDSL.OptionsBehavior.Editable = False
        Call SetGridFeatures(Me.GrVwLDCDSL)
    End Sub
    ''' <summary>
    ''' NSDL query for account types 4, 5, 6 and 7, using lookups over CMNSDLLINK. The sub-status
    ''' join here matches only status and sub-status codes, without a product number. CCLIENTCODE is
    ''' selected twice under the same alias. Types 3, 5, 6 and 7 each fall in two of the three
    ''' queries, so such a client appears in more than one grid.
    ''' </summary>
    Private Sub ShowNsdlrecord()
        Dim lcsql, lcfields As String
        lcsql = "" : lcfields = ""
        lcsql = ""
        lcsql = lcsql & " SELECT TBLCLMAST.CCLIENTCODE AS CCLIENTCODE,TBLCUSTOMERSTATUSLOOKUP.CCUSTOMERSTATUS AS CSTATUS,TBLCUSTOMERSUBSTATUSLOOKUP.CCUSTOMERSTATUS AS CSUBSTATUS,"
        lcsql = lcsql & " TBLCUSTOMERCATEGORYLOOKUP.CCUSTOMERCATEGORY AS CCUSTOMERCATEGORY, "
        lcsql = lcsql & " TBLNSDLCLDETAILS.DACCOUNTOPENINGDATE AS DACCOUNTOPENINGDATE, "
        lcsql = lcsql & " TBLNSDLCLDETAILS.CBRANCHCODE AS CBRANCHCODE, TBLNSDLCLDETAILS.CFAMILYCODE AS CFAMILYCODE, "
        lcsql = lcsql & " TBLCLMAST.CCLIENTCODE AS CCLIENTCODE FROM TBLCLMAST TBLCLMAST, "
        lcsql = lcsql & " TBLNSDLCLDETAILS TBLNSDLCLDETAILS, DPNSDL.TBLCUSTOMERSTATUSLOOKUP@CMNSDLLINK TBLCUSTOMERSTATUSLOOKUP, "
        lcsql = lcsql & " DPNSDL.TBLCUSTOMERSUBSTATUSLOOKUP@CMNSDLLINK TBLCUSTOMERSUBSTATUSLOOKUP, "
        lcsql = lcsql & " DPNSDL.TBLCUSTOMERCATEGORYLOOKUP@CMNSDLLINK TBLCUSTOMERCATEGORYLOOKUP "
        lcsql = lcsql & " WHERE TBLCLMAST.NCOMMONCLIENTNUMBER = TBLNSDLCLDETAILS.NCOMMONCLIENTNUMBER "
        lcsql = lcsql & " AND TBLCLMAST.CCLIENTSTATUS = 'V' "
        lcsql = lcsql & " AND TBLNSDLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSTATUSLOOKUP.NCUSTOMERSTATUSCODE "
        lcsql = lcsql & " AND TBLNSDLCLDETAILS.NBOSUBSTATUS = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSUBSTATUSCODE "
        lcsql = lcsql & " AND TBLNSDLCLDETAILS.NCUSTOMERSTATUSCODE = TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSTATUSCODE "
        lcsql = lcsql & " AND TBLNSDLCLDETAILS.NCUSTOMERCATEGORYCODE = TBLCUSTOMERCATEGORYLOOKUP.NCUSTOMERCATEGORYCODE "
        lcsql = lcsql & " AND tblclmast.naccounttype in (4,5,6,7) "
        If Me.ddpfromdt.Text <> "" And Me.ddptodt.Text <> "" Then
            lcsql = lcsql & "and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','dd/mm/yyyy') "
            lcsql = lcsql & "and to_date(to_char(tblclmast.dmodifieddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & ddptodt.Text.Replace("'", "''") & "','dd/mm/yyyy') "
        End If
        lcsql = lcsql & " ORDER BY TBLCLMAST.CCLIENTCODE "
        Me.moNSDL = GetDataTable(lcsql)
        Me.GrConLDNSDL.DataSource = Me.moNSDL.DefaultView
        Me.GrVwLDNSDL.OptionsBehavior.Editable = False
        Call SetGridFeatures(Me.GrVwLDNSDL)
    End Sub
    ''' <summary>
    ''' Records the Excel action in the audit log before exporting the retransmit grid, so every
    ''' export is logged even if the export itself fails.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Call ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.mnuClientRetransmit)
        FrmSpreadSheet.ShowDocument(grVwReTransmit, Me, True, Nothing, Nothing, False, True, False)
    End Sub
    Private Sub RepositoryTransmit_CheckedChanged(sender As Object, e As System.EventArgs) Handles RepositoryTransmit.CheckedChanged
        Dim lccclientcode As String
        Dim lnrowidx As Integer
        ' Negative row handles (group or filter rows) are skipped.
        If Me.grVwReTransmit.FocusedRowHandle >= 0 Then
            lccclientcode = Me.grVwReTransmit.GetRowCellValue(Me.grVwReTransmit.FocusedRowHandle(), "CCLIENTCODE").ToString
            ' Searches column 0 from row 0 for the focused client code, so the first row with that
            ' code is the one toggled. If column 0 does not hold the client code, the search
            ' returns a negative handle and no row changes.
            lnrowidx = Me.grVwReTransmit.LocateByValue(0, Me.grVwReTransmit.Columns(0), lccclientcode)
            With Me.grVwReTransmit
                If lnrowidx >= 0 Then
                    ' A value of 1 means the row is marked, and it is unmarked here. Any other
                    ' value, including 0 or empty, goes to the marking branch. Example: with two
                    ' rows marked, unmarking one sets CCHK1 to 0, blanks STATUS and TDATE to a
                    ' single space, and mncount drops from 2 to 1.
                    If .GetRowCellValue(lnrowidx, "CCHK1") = 1 Then
                        .SetRowCellValue(lnrowidx, "CCHK1", 0)
                        .SetRowCellValue(lnrowidx, "STATUS", " ")
                        .SetRowCellValue(lnrowidx, "TDATE", " ")
                        mncount = mncount - 1
                    Else
                        .SetRowCellValue(lnrowidx, "CCHK1", 1)
                        .SetRowCellValue(lnrowidx, "STATUS", "T")
                        ' Marking stamps status "T" and today's date as text in dd/MM/yyyy form.
                        .SetRowCellValue(lnrowidx, "TDATE", Format(Now, "dd/MM/yyyy"))
                        mncount = mncount + 1
                    End If
                End If
            End With
            ' The label is refreshed even when no row was found, showing the unchanged count.
            Me.lblRecordsTransmitted.Text = "Records Transmitted   " & mncount
        End If
    End Sub
    Private Sub frmClientReTransmit_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        ' Only when this form is maximized are the menu form's logo and motto controls sent to the
        ' back of the z-order.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub
    Private Sub PanelControl1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelControl1.Paint
    End Sub
    Private Sub ctxtMaker_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtMaker.KeyDown
        Try
            ' F2 opens a search dialog of distinct operators at MAKER level, leaving out the
            ' listed built-in database accounts. The Using block disposes the dialog after it
            ' closes.
            If e.KeyCode = Keys.F2 Then
                Using loHelp As New frmCommonSearch
                Dim lcSql1 As String
                lcSql1 = ""
                lcSql1 = ""
                lcSql1 = lcSql1 & "select distinct(tbluserlevel.coperator) as ""User Name"" from tbluserlevel "
                lcSql1 = lcSql1 & " where tbluserlevel.coperator not in ('MGMT_VIEW','SYSMAN','WMSYS','DBSNMP','TSMSYS','DIP','OUTLN','SYSTEM','SYS','ORACLE_OCM') "
                lcSql1 = lcSql1 & " and cuserlevel='MAKER'"
                pHelpon = ""
                With loHelp
                    .pcSearchFormCap = "Find : Maker"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = lcSql1
                    ' In the field list, § separates a caption from its column and ¥ separates one
                    ' field from the next.
                    .SearchFiledsList = "User Name§tbluserlevel.coperator¥User Level§tbluserlevel.cuserlevel "
                    .OrderBy = " order by coperator"
                End With
                loHelp.grvwSearch.OptionsView.ShowAutoFilterRow = True
                loHelp.ShowDialog(Me)
                If loHelp.pcSearchRetString <> "" Then
                    Dim lcPickedStrArr As String()
                    ' The returned row is ¥-separated, and its first part, the operator name, is
                    ' trimmed into the field. An empty return string leaves the field unchanged.
                    lcPickedStrArr = Split(loHelp.pcSearchRetString, "¥")
                    Me.ctxtMaker.Text = lcPickedStrArr(0).Trim
                End If
                End Using
            End If
        Catch ex As System.Exception
            ' Any error in building or showing the search is passed to CatchOperations instead of
            ' propagating out of the key handler.
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtMaker_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtMaker.Validating
        ' An empty maker is accepted without a lookup.
        If Me.ctxtMaker.Text.ToString.Trim = "" Then
        Else
            Dim lcErrStr As String
            Dim lcMakerid As String
            ' The lookup succeeds only if the typed operator exists with level MAKER. Quotes are
            ' doubled before the name is placed in the query.
            lcMakerid = "select coperator from tbluserlevel where coperator='" & Me.ctxtMaker.Text.Trim.Replace("'", "''") & "' and cuserlevel='MAKER'"
            Dim loValidate As New clsValidate
            lcErrStr = ""
            lcErrStr = loValidate.GetRecord(lcMakerid)
            ' An empty result from GetRecord means no match was found. The field is then cleared
            ' and refocused rather than setting e.Cancel, so a bad value is wiped instead of
            ' blocking the focus change.
            If lcErrStr = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Maker Does Not Exist , Press F2 for help", Me.Text) : Me.ctxtMaker.Text = "" : Me.ctxtMaker.Focus()
                Exit Sub
            Else
            End If
        End If
    End Sub
End Class
