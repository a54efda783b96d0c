' Keeps the DP details grid in step with the DP code, DP id and beneficiary account typed on this
' control, running each time the beneficiary box is validated. It first refreshes the grid through
' FrmClientMaster, then rebuilds the grid source whenever row 0 no longer matches the typed codes:
' a default row goes on top, followed by copies of the existing grid rows unless gdr(16) reads
' "True". A second pass, gated by txtdpallowedstatus and gcclientstatus, rewrites row 0 in place,
' moves FrmClientMaster.c_dpindex, and queries the firm's DP records to choose which
' beneficiary-id fields to show. A last pass seeds an empty grid with one default row and a blank
' row after it. With Option Compare Text, every string test here ignores case, so "yes" matches
' "Yes".
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' e.Cancel is never set, so this handler only updates the grid and never keeps focus in the
    ''' box.
    ''' </summary>
    Private Sub ctxtbeneficiaryac_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtbeneficiaryac.Validating
        Dim strsql As String = String.Empty
        Dim strerror As String = String.Empty

        ' With no beneficiary id on the client master form the grid is left as it is. Otherwise
        ' the grid is made editable before any of the SetRowCellValue calls below.
        If FrmClientMaster.BenId = "" Then
            Exit Sub
        Else
            Me.grVwdpdetails.OptionsBehavior.Editable = True
        End If

        Dim dtdetailsold As DataTable
        Dim dtdetails As DataTable
        Try
            ' sender is late-bound as Object, so Text is resolved at run time. If all three boxes
            ' are blank, the grid is unbound and the method stops before any query.
            If sender.Text.ToString().Trim = "" And ctxtdpcode.Text.Trim = "" And ctxtdpid.Text = "" Then
                Me.grConDpDetails.DataSource = Nothing
                FrmClientMaster.DisplayGridcontrol("grConDpDetails")
                Exit Sub
            Else
                FrmClientMaster.DisplayGridcontrol("grConDpDetails")
                ' Runs on every non-blank pass, before row 0 is compared, using the typed codes
                ' and the selected firm.
                FrmClientMaster.SetDPPoa(Me.ctxtdpcode.Text, Me.ctxtdpid.Text, Me.leldfirmname.EditValue)

                ' The rebuild happens only when the grid has rows and row 0 differs from the typed
                ' DP code or DP id. Example: typed "A1"/"77" against row 0 "A1"/"78" rebuilds,
                ' while an exact match skips to the next block.
                If Me.grVwdpdetails.RowCount > 0 AndAlso (Me.ctxtdpcode.Text.Trim <> Me.grVwdpdetails.GetRowCellValue(0, "gccdpcode").ToString().Trim Or Me.ctxtdpid.Text.Trim <> Me.grVwdpdetails.GetRowCellValue(0, "gcdpid").ToString().Trim) Then
                    strsql = String.Empty
                    strsql = strsql & " SELECT BENEFICIARY_ID,SCHEME_CODE,IWELL_CODE,CONTRACT_NUMBER,PARTY_CODE,EXCH_SEG_NAME, "
                    strsql = strsql & " DP_TYPE,DP_CODE,DPID,CLIENT_ID,BO_SBA,BO_NAME,CONTRACT_DATE,CONTRACT_EXCH_PDF_ID,CONTRACT_CDSL_PDF_ID,"
                    strsql = strsql & " TER_COND_EXCH_PDF_ID,TER_COND_CDSL_PDF_ID,BENEFICIARY_AC,CLIENT_CODE,CREATE_BY,CREATE_DATE FROM CONDPDETAILS WHERE 2=2 "
                    strsql = strsql & " AND CONTRACT_NUMBER='"
                    strsql = strsql & "'"
                    ' For company 1, a random SESSION_ID from Rnd (a Single between 0 and 1) is
                    ' appended. The plain SQL is logged first and then encrypted, so the log holds
                    ' readable text.
                    If CONCOMPANYID = 1 Then
                        gcrndid = Rnd()
                        strsql = strsql & " AND SESSION_ID=" & gcrndid
                        Logger.WriteLog(LogCategory.LDC_TASK_TRANSACTION, " Logs: " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
                    End If

                    dtdetails = Oraconnector.ExeSelQuery(strsql, CONSTRING, Dataset, dt1(0), strerror, CONCOMPANYID)

                    ' The rows returned are discarded at once. Only the table's column layout is
                    ' kept as a template for the rows built here.
                    dtdetails.Clear()
                    Dim drnewrow As DataRow
                    ' The new top row carries the typed codes and beneficiary, the client name,
                    ' zero amounts and "Yes" status. Columns 21 to 24 are filled only if the
                    ' returned table has that many columns.
                    drnewrow = dtdetails.NewRow()
                    drnewrow(0) = Me.ctxtdpcode.Text.Trim
                    drnewrow(1) = Me.ctxtdpid.Text.Trim
                    drnewrow(2) = Me.ctxtbeneficiaryac.Text.ToString
                    drnewrow(3) = "DEFAULT"
                    drnewrow(4) = FrmClientMaster.ClientName
                    drnewrow(5) = ""
                    drnewrow(6) = ""
                    drnewrow(7) = "DEFAULT"
                    drnewrow(8) = ""
                    drnewrow(9) = 0
                    drnewrow(10) = 0
                    drnewrow(11) = "Yes"
                    drnewrow(12) = 0
                    drnewrow(13) = ""
                    drnewrow(14) = ""
                    drnewrow(15) = ""
                    drnewrow(16) = 0
                    drnewrow(17) = 0
                    drnewrow(18) = ""
                    drnewrow(19) = ""
                    drnewrow(20) = ""
                    If dtdetails.Columns.Count > 21 Then drnewrow(21) = ""
                    If dtdetails.Columns.Count > 22 Then drnewrow(22) = ""
                    If dtdetails.Columns.Count > 23 Then drnewrow(23) = ""
                    If dtdetails.Columns.Count > 24 Then drnewrow(24) = ""
                    ' Inserting at 0 puts the default row ahead of any row copied below.
                    dtdetails.Rows.InsertAt(drnewrow, 0)

                    ' When gdr(16) is "True", the grid is rebound to the table holding only the
                    ' new row. Before that, a blank client name in the old row 0 gets its order
                    ' type set to "Yes".
                    If gdr(16) = "True" Then
                        If Me.grVwdpdetails.GetRowCellValue(0, "gcclientname").ToString().Trim = "" Then Me.grVwdpdetails.SetRowCellValue(0, "gcstordertype", "Yes")
                        DisplayGridcontrol(grConDpDetails, dtdetails)
                        grConDpDetails.DataSource = dtdetails.DefaultView()
                        dtdetails = Nothing
                    Else
                        ' Otherwise each old grid row with a DP code is copied under the new row,
                        ' field by field, in the same column positions.
                        Dim gvView As GridView = grVwdpdetails
                        For i As Integer = 0 To gvView.RowCount - 1
                            ' Rows whose DP code is blank are skipped. Their index i is still used
                            ' below, so a skip can leave i + 1 past the row count, and InsertAt
                            ' then appends at the end.
                            If Me.grVwdpdetails.GetRowCellValue(i, "gccdpcode").ToString().Trim = "" Then Continue For
                            drnewrow = dtdetails.NewRow()
                            drnewrow(0) = gvView.GetRowCellValue(i, "gccdpcode").ToString().Trim
                            drnewrow(1) = gvView.GetRowCellValue(i, "gcdpid").ToString().Trim
                            drnewrow(2) = gvView.GetRowCellValue(i, "gcbeneficiary").ToString().Trim
                            drnewrow(3) = gvView.GetRowCellValue(i, "gcbeneficiaryid")
                            drnewrow(4) = gvView.GetRowCellValue(i, "gcclientname").ToString().Trim
                            drnewrow(5) = gvView.GetRowCellValue(i, "gcdpname").ToString().Trim
                            ' Column 6 copies the order-type cell: "Yes" when it reads "Yes",
                            ' otherwise blank.
                            If gvView.GetRowCellValue(i, "gcstordertype").ToString().Trim = "Yes" Then
                                drnewrow(6) = "Yes"
                            Else
                                drnewrow(6) = ""
                            End If
                            drnewrow(7) = gvView.GetRowCellValue(i, "gcdpcdsldpid").ToString().Trim
                            drnewrow(8) = gvView.GetRowCellValue(i, "gcpoa").ToString().Trim
                            drnewrow(9) = gvView.GetRowCellValue(i, "gcRepayAmnt").ToString().Trim
                            drnewrow(10) = gvView.GetRowCellValue(i, "gcDisbursalAmnt").ToString().Trim
                            drnewrow(11) = gvView.GetRowCellValue(i, "gccdsldpstatus").ToString().Trim
                            ' Each copied row gets its own id, c_dpindex + i + 1.
                            drnewrow(12) = FrmClientMaster.c_dpindex + i + 1
                            drnewrow(13) = ""
                            drnewrow(14) = ""
                            drnewrow(15) = ""
                            drnewrow(16) = 0
                            drnewrow(17) = 0
                            drnewrow(18) = ""
                            ' Example: with rows 0 and 1 copied, the table order is new row, old
                            ' row 0, old row 1.
                            dtdetails.Rows.InsertAt(drnewrow, i + 1)
                        Next
                        gvView = Nothing
                        ' The grid is unbound before it is rebound to the rebuilt table's default
                        ' view.
                        Me.grConDpDetails.DataSource = Nothing
                        Me.grConDpDetails.DataSource = dtdetails.DefaultView()
                        dtdetails = Nothing
                    End If
                End If
            End If

            ' This pass runs only when txtdpallowedstatus is blank and gcclientstatus is "Yes",
            ' whether or not the rebuild above happened.
            If txtdpallowedstatus = "" Then
                If gcclientstatus = "Yes" Then
                    FrmClientMaster.DisplayGridcontrol("grConDpDetails")
                    dtdetailsold = Nothing
                    Me.grVwdpdetails.OptionsBehavior.Editable = True
                    If (Me.ctxtdpcode.Text <> "" And Me.ctxtdpid.Text <> "") Then
                        ' c_dpindex is shared with FrmClientMaster. It is reset to 0 so that row 0
                        ' is the one compared and overwritten.
                        FrmClientMaster.c_dpindex = 0
                        ' Row 0 is overwritten with defaults only when it differs from the typed
                        ' codes. gcrowid becomes c_dpindex + 1, which is 1 here.
                        If Me.grVwdpdetails.RowCount > 0 AndAlso (Me.ctxtdpcode.Text.Trim <> Me.grVwdpdetails.GetRowCellValue(FrmClientMaster.c_dpindex, "gccdpcode").ToString().Trim Or Me.ctxtdpid.Text.Trim <> Me.grVwdpdetails.GetRowCellValue(FrmClientMaster.c_dpindex, "gcdpid").ToString().Trim) Then
                            With grVwdpdetails
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gccdpcode", Me.ctxtdpcode.Text.ToString())
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcdpid", Me.ctxtdpid.Text.ToString())
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcbeneficiary", Me.ctxtbeneficiaryac.Text.ToString())
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcbeneficiaryid", "DEFAULT")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcclientname", FrmClientMaster.ClientName)
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcdpname", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcstordertype", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcdpcdsldpid", "DEFAULT")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcpoa", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcRepayAmnt", 0)
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcDisbursalAmnt", 0)
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gccdsldpstatus", "Yes")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcrowid", FrmClientMaster.c_dpindex + 1)
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gccontactdetails", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcbo_sba", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcbo_name", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcprevdpcdsldpid", 0)
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gccontractnumber", 0)
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gccdsldp_clnt_add_flag", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcnsdl_bo_sba", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gccontractdate", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcnsdl_contract_date", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcexchcondoc", "")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gccdslcondoc", "Yes")
                                .SetRowCellValue(FrmClientMaster.c_dpindex, "gcnsdlcondoc", "")
                            End With
                        End If
                        ' After the typed codes are applied, c_dpindex points past row 0 (1),
                        ' whether or not row 0 was overwritten.
                        FrmClientMaster.c_dpindex = FrmClientMaster.c_dpindex + 1
                    End If
                    strsql = String.Empty
                    strsql = strsql & " SELECT DP_CODE,DPID,BENEFICIARY_AC FROM CONDPDETAILS "
                    strsql = strsql & " WHERE 2=2 "
                    strsql = strsql & " AND DP_TYPE IS NOT NULL "
                    ' Single quotes in the firm name are doubled so that it stays one SQL string
                    ' literal.
                    strsql = strsql & (" AND LD_FIRM_NAME='" & Convert.ToString(Me.leldfirmname.EditValue).Replace("'", "''") & "'")
                    If CONCOMPANYID = 1 Then
                        gcrndid = Rnd()
                        strsql = strsql & " AND SESSION_ID=" & gcrndid
                        Logger.WriteLog(LogCategory.LDC_TASK_TRANSACTION, " Logs: " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
                    End If
                    ' The result is stored on FrmClientMaster.dtdpdetails so that the Show…BenId
                    ' calls can read it. It is set back to Nothing afterwards.
                    FrmClientMaster.dtdpdetails = Oraconnector.ExeSelQuery(strsql, CONSTRING, Dataset, dt1(0), strerror, CONCOMPANYID)
                    If FrmClientMaster.dtdpdetails IsNot Nothing Then
                        If FrmClientMaster.dtdpdetails.Rows.Count > 0 Then
                            ' When the firm has DP records, a new grid row is added. gcdpcategory
                            ' then picks the calls: 1 or 7 runs both ShowCDSLBenId and
                            ' ShowNSDLBenId, 3 runs only CDSL, 5 runs only NSDL, and any other
                            ' value runs neither.
                            Me.grVwdpdetails.AddNewRow()
                            If gcdpcategory = 1 Or gcdpcategory = 7 Then
                                FrmClientMaster.ShowCDSLBenId()
                                FrmClientMaster.ShowNSDLBenId()
                            ElseIf gcdpcategory = 3 Then
                                FrmClientMaster.ShowCDSLBenId()
                            ElseIf gcdpcategory = 5 Then
                                FrmClientMaster.ShowNSDLBenId()
                            End If
                        End If
                        FrmClientMaster.dtdpdetails = Nothing
                    End If
                End If
            End If

            ' An empty grid is seeded only when both DP code and DP id are typed. Beneficiary
            ' editing is switched on for that row.
            If Me.grVwdpdetails.RowCount = 0 Then
                If Me.ctxtdpcode.Text.Trim <> "" And Me.ctxtdpid.Text.Trim <> "" Then
                    Me.grVwdpdetails.OptionsBehavior.Editable = True
                    If Me.grVwdpdetails.RowCount = 0 Then Me.grVwdpdetails.AddNewRow()
                    FrmClientMaster.SetDPPoa(Me.ctxtdpcode.Text, Me.ctxtdpid.Text, Me.leldfirmname.EditValue)
                    With Me.grVwdpdetails
                        .Columns("gcbeneficiary").OptionsColumn.AllowEdit = True
                        .SetRowCellValue(0, "gccdpcode", Me.ctxtdpcode.Text.ToString())
                        .SetRowCellValue(0, "gcdpid", Me.ctxtdpid.Text.ToString())
                        .SetRowCellValue(0, "gcbeneficiary", Me.ctxtbeneficiaryac.Text.ToString())
                        .SetRowCellValue(0, "gcbeneficiaryid", "DEFAULT")
                        .SetRowCellValue(0, "gcclientname", FrmClientMaster.ClientName)
                        .SetRowCellValue(0, "gcdpname", "")
                        .SetRowCellValue(0, "gcstordertype", "")
                        .SetRowCellValue(0, "gcdpcdsldpid", "DEFAULT")
                        .SetRowCellValue(0, "gcpoa", "")
                        .SetRowCellValue(0, "gcRepayAmnt", 0)
                        .SetRowCellValue(0, "gcDisbursalAmnt", 0)
                        .SetRowCellValue(0, "gccdsldpstatus", "Yes")
                        ' The seeded row always gets gcrowid 1, independent of c_dpindex.
                        .SetRowCellValue(0, "gcrowid", 1)
                        .SetRowCellValue(0, "gccontactdetails", "")
                        .SetRowCellValue(0, "gcbo_sba", "")
                        .SetRowCellValue(0, "gcprevdpcdsldpid", 0)
                        .SetRowCellValue(0, "gccontractnumber", 0)
                        .SetRowCellValue(0, "gccdsldp_clnt_add_flag", "")
                        .SetRowCellValue(0, "gcnsdl_bo_sba", "")
                        .SetRowCellValue(0, "gccontractdate", "")
                        .SetRowCellValue(0, "gcnsdl_contract_date", "")
                        .SetRowCellValue(0, "gcexchcondoc", "")
                        .SetRowCellValue(0, "gccdslcondoc", "Yes")
                        .SetRowCellValue(0, "gcnsdlcondoc", "")
                        ' A blank row is appended after the seeded row, and focus moves to that
                        ' last row.
                        If .RowCount = 1 Then .AddNewRow()
                        .FocusedRowHandle = .RowCount - 1
                    End With
                End If
            End If

        Catch ex As Exception
            ' Any exception stops the remaining steps and goes to ErrorMsg. Grid changes already
            ' made stay in place.
            ErrorMsg(ex, Nothing)
        End Try
    End Sub
End Class
