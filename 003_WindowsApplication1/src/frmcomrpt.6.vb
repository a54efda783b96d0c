' Builds a report query for the menu option held in pnMenuIndex and runs it over the date range
' typed into the two date editors. When rows come back, it hands the criteria to the embedded
' filter control UsrRptComFilter1. The criteria button drives the whole flow: it shows the wait
' form, logs the refresh, assembles the SQL, checks the status text returned through xMsg, and
' only then fills the filter control. A separate routine previews an XtraReport, first loading a
' watermark image stored in the database. Option Compare Text makes every string test here
' case-insensitive, including the "MDX" and "##" checks.
Option Compare Text
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Partial Public Class frmcomrpt
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Status text filled by ClsMain.fillDataTab. The click handler treats it as success only when
    ''' its first two characters are "##"; otherwise it shows the text from the fourth character on.
    ''' </summary>
    Private xMsg As String
    ''' <summary>
    ''' Caption chosen from a radio group and passed to the filter control as pcRdtext. Only menu
    ''' options 5 and 20 assign it, so other options reuse whatever value an earlier click left
    ''' here.
    ''' </summary>
    Private xRdtext As String

#Region "Procedure"
    ''' <summary>
    ''' Forwards a table to a late-bound datasourcE member on data_name, so the call is resolved at
    ''' run time and fails there if the object has no matching member. "MDX" adds an empty fourth
    ''' argument; "MDX1" and any other type make the same three-argument call. The function always
    ''' returns Nothing.
    ''' </summary>
    Public Function datafill(ByRef data_name As Object, ByVal data_text As String, ByVal field_name As String, ByVal moreport As Object, ByVal moData As DataTable, Optional ByVal motype As String = " ")
        If motype = "MDX" Then
            data_name.datasourcE(data_text, moData, field_name, "")
        ElseIf motype = "MDX1" Then
            data_name.datasourcE(data_text, moData, field_name)
        Else
            data_name.datasourcE(data_text, moData, field_name)
        End If
        Return Nothing
    End Function
#End Region

#Region "Button Click"
    Private Sub btncriteria_Click(sender As Object, e As EventArgs) Handles btncriteria.Click
        Dim strsql As String
        Dim dtTab As New DataTable
        ' Shown before the query runs; the Finally block hides it again on every exit path,
        ' including the early Returns below.
        WaitForm.Instance.ProgressPanel1.Description = "Executing Please wait ...."
        WaitForm.Instance.Visible = True

        ' Records the refresh before any query work, so it is logged even if the query later
        ' fails.
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, btncriteria)

        ' Any pnMenuIndex without a matching Case below leaves strsql empty when it reaches
        ' fillDataTab.
        strsql = ""
        Try
            Select Case pnMenuIndex
                ' Options 1 to 4 read the same header/detail pair and differ only in the last cess
                ' column selected; options 1 and 4 build identical text. b.inv_sr_no=0 limits the
                ' join to detail rows with serial zero.
                Case 1
                    strsql = strsql & "select a.challan_no,a.challan_date,a.rg,a.ecess,"
                    strsql = strsql & "a.itax,a.sbcess,a.cess,b.user_idno,b.last_upd_date,a.ac_kishan_kalyan_cess from mgrahead  a ,mgrdetail b where a.vr_no=b.vr_no and a.vr_date=b.vr_date and b.inv_sr_no=0 and"
                    ' The From and To texts are concatenated directly between the xdgview_check
                    ' fragments, so the resulting clause depends on those fragments and on the
                    ' editors' text format.
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 2
                    strsql = strsql & "select a.challan_no,a.challan_date,a.rg,a.ecess,"
                    strsql = strsql & "a.itax,a.sbcess,a.cess,b.user_idno,b.last_upd_date,a.ac_laxmi_sewa_tax from mgrahead  a ,mgrdetail b where a.vr_no=b.vr_no and a.vr_date=b.vr_date and b.inv_sr_no=0 and"
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 3

                    strsql = strsql & "select a.challan_no,a.challan_date,a.rg,a.ecess,"
                    strsql = strsql & "a.itax,a.sbcess,a.cess,b.user_idno,b.last_upd_date,a.ac_swachha_sech_vidhya_cess from mgrahead  a ,mgrdetail b where a.vr_no=b.vr_no and a.vr_date=b.vr_date and b.inv_sr_no=0 and"
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 4
                    strsql = strsql & "select a.challan_no,a.challan_date,a.rg,a.ecess,"
                    strsql = strsql & "a.itax,a.sbcess,a.cess,b.user_idno,b.last_upd_date,a.ac_kishan_kalyan_cess from mgrahead  a ,mgrdetail b where a.vr_no=b.vr_no and a.vr_date=b.vr_date and b.inv_sr_no=0 and"
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 5
                    ' Index 0 of the inward radio group selects "SEWA TAX"; any other index,
                    ' including -1 when nothing is selected, selects "VAT". The query itself does
                    ' not change with the choice.
                    If rdoptionInward.SelectedIndex = 0 Then
                        xRdtext = "SEWA TAX"
                    Else
                        xRdtext = "VAT"
                    End If
                    ' b.qty<>0 drops zero-quantity detail lines before their amounts are summed.
                    strsql = strsql & "select a.challan_no,a.challan_date,sum(a.amount) amount from mgrahead  a ,mgrdetail b where a.vr_no=b.vr_no and   a.vr_date=b.vr_date and  b.qty<>0 and"
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                Case 6
                    ' Option 6 joins item_mast on srno so each line shows its item name and
                    ' subgroup. Its range uses xdgview_check3 instead of xdgview_check1, as
                    ' options 15, 17 and 19 do.
                    strsql = strsql & "select c.subgroup_name, b.inv_name,sum(a.qty) qty,sum(a.amount) amount,a.tax from mgrahead  c,mgrdetail a,item_mast b where c.vr_no=a.vr_no and c.vr_date=a.vr_date and b.srno=a.inv_sr_no and"
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check3 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 7

                    ' Option 7 reads return tables keyed by cm_no and cm_date instead of vr_no and
                    ' vr_date, and filters on cm_date.
                    strsql = strsql & "select a.challan_no,a.challan_date,a.rg,a.ecess,"
                    strsql = strsql & "a.itax,a.sbcess,a.cess,b.user_idno,b.last_upd_date,a.vat from mreturhead  a,mreturdetail b where a.cm_no=b.cm_no and a.cm_date=b.cm_date and"
                    strsql = strsql & " a.cm_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 8

                    ' Options 8, 9 and 10 share vat_sale_inward and pick rows by its cat value:
                    ' 'Sale' and 'Inward' against msahead, 'SRET' against msretuhead.
                    strsql = strsql & "select a.challan_no,a.challan_date,a.rg,a.ecess,"
                    strsql = strsql & "a.itax,a.sbcess,b.saleamt,b.rategross,b.taxable_amt,b.cgst_rate,b.sgst_rate,b.igstrate,b.user_idno,b.last_upd_date from msahead  a,vat_sale_inward b where a.vr_no=b.vr_no and a.vr_date=b.vr_date and b.cat='Sale' and"
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 9
                    strsql = strsql & "select a.challan_no,a.challan_date,a.rg,a.ecess,"
                    strsql = strsql & "a.itax,a.sbcess,b.saleamt,b.rategross,b.taxable_amt,b.cgst_rate,b.sgst_rate,b.igstrate,b.user_idno,b.last_upd_date from msahead  a,vat_sale_inward b where a.vr_no=b.vr_no and a.vr_date=b.vr_date and b.cat='Inward' and"
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 10

                    strsql = strsql & "select a.challan_no,a.challan_date,a.rg,a.ecess,"
                    strsql = strsql & "a.itax,a.sbcess,b.saleamt,b.rategross,b.taxable_amt,b.cgst_rate,b.sgst_rate,b.igstrate,b.user_idno,b.last_upd_date from msretuhead  a,vat_sale_inward b where a.vr_no=b.vr_no and a.vr_date=b.vr_date and b.cat='SRET' and"
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 15
                    ' Options 15 to 17 follow a payment or receipt through its invoice or head
                    ' tables to detail rows, summing c_amt and filtering on c_date rather than a
                    ' voucher date.
                    strsql = strsql & "select a.c_vrno,a.c_date,a.c_noref,sum(a.c_amt) c_amt,d.user_idno,d.last_upd_date from payment a ,paymas b ,mgrahead c ,mgrdetail d where a.c_No=b.cl_noref and b.vr_no=c.vr_no and  c.vr_no=d.vr_no and c.vr_date=d.vr_date and d.inv_sr_no=0 and"
                    strsql = strsql & " a.c_date between " & xdgview_check & ddpFromdate.Text & xdgview_check3 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 16
                    strsql = strsql & "select a.c_vrno,a.c_date,a.c_noref, sum(a.c_amt) c_amt,d.user_idno,d.last_upd_date from os_receipt a ,os_invhead b,msahead c ,msadetail d where a.c_No=b.cl_noref and b.inv_no=c.inv_no and c.vr_no=d.vr_no and c.vr_date=d.vr_date and d.inv_sr_no=0 and"
                    strsql = strsql & " a.c_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 17

                    strsql = strsql & "select a.c_vrno,a.c_date,a.c_noref, sum(a.c_amt) c_amt,d.user_idno,d.last_upd_date from os_receipt a ,os_invhead b,os_timesheet_head c ,os_timesheet_det d where a.c_No=b.cl_noref and b.inv_no=c.inv_no and c.vr_date=d.vr_date and d.inv_sr_no=0 and"
                    strsql = strsql & " a.c_date between " & xdgview_check & ddpFromdate.Text & xdgview_check3 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 18
                    strsql += "select * from"
                    strsql += "))"
                Case 19
                    ' Refund is the summed facility amount times 14.50/100, so a sum of 2000 gives
                    ' 290.
                    strsql = strsql & "select a.fa_no,a.vr_date,sum(c.faci_amount),a.user_idno,a.last_upd_date,sum(c.faci_amount)*14.50/100 as Refund from FA_RCM_TAX_ADP_HEAD  a, FA_RCM_TAX_ADP_DETAIL b, fa_gp_app_audit c  where  a.fa_no=b.fa_no and a.vr_date=b.vr_date  and b.gp_app_appno=c.app_no and b.gp_app_date=c.app_date   and b.GP_APP_PBP_SRNO=c.PBP_LOG_SRNO and b.GP_APP_PBP_MAST_ID=c.PBP_MAST_ID and b.GP_APP_FACI_ID=c.faci_id and b.GP_APP_SUB_IDNO=c.sub_id and"
                    strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check3 & ddpTodate.Text & xdgview_check2
                    strsql += "))"
                Case 20
                    ' Index 0 picks purchase bills and anything else picks delivery challans. The
                    ' choice both sets the caption and decides which vr_bit rows are read.
                    If rdoption.SelectedIndex = 0 Then
                        xRdtext = "PURCHASE BILLS"
                    Else
                        xRdtext = "DELIVERY CHALLAN"
                    End If
                    If xRdtext = "DELIVERY CHALLAN" Then
                        ' Keeps only rows with vr_bit 'DC'. assessable_amount is the bill total
                        ' minus extras, so bills of 1000 with extras of 150 give 850. This branch
                        ' uses xdgview_check4, the other uses xdgview_check1.
                        strsql = strsql & "select 'DELIVERY CHALLAN' rdotext,a.fa_no,a.vr_date,a.vr_bit,sum(a.bill_amount) bill_amount,sum(a.bill_amount)-sum(a.amount_extra) assessable_amount,sum(amount_extra) others,a.user_idno,a.last_upd_date from FA_RCM_TAX_ADP_HEAD a where "
                        strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check4 & ddpTodate.Text & xdgview_check2
                        strsql = strsql & " and a.vr_bit='DC'  group by a.fa_no,a.vr_date,a.vr_bit,a.user_idno,a.last_upd_date"
                    Else
                        ' The purchase-bill branch is the complement, keeping every vr_bit other
                        ' than 'DC' with the same totals and grouping.
                        strsql = strsql & "select 'PURCHASE BILL' rdotext,a.fa_no,a.vr_date,a.vr_bit,sum(a.bill_amount) bill_amount,sum(a.bill_amount)-sum(a.amount_extra) assessable_amount,sum(amount_extra) others,a.user_idno,a.last_upd_date from FA_RCM_TAX_ADP_HEAD a where "
                        strsql = strsql & " a.vr_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                        strsql = strsql & " and a.vr_bit<>'DC'  group by a.fa_no,a.vr_date,a.vr_bit,a.user_idno,a.last_upd_date"
                    End If
                Case 42
                    ' Option 42 totals weights, bill amounts, fawt and itax per service and HSN
                    ' invoice, remark and description. It matches fa_model to fa_gp_app on both
                    ' service code and description.
                    strsql = strsql & "SELECT  "
                    strsql = strsql & "a.serv_descr,a.serv_code, "
                    strsql = strsql & "b.HSN_inv_no, "
                    strsql = strsql & "b.HSN_remark, b.descr, "
                    strsql = strsql & "SUM(b.total) AS total_weight, "
                    strsql = strsql & "SUM(b.bill_amount) AS weight_bill_amount, "
                    strsql = strsql & "SUM(b.fawt) AS fawt, "
                    strsql = strsql & "SUM(b.itax) AS itax "
                    strsql = strsql & "FROM "
                    strsql = strsql & "fa_model a, "
                    strsql = strsql & "fa_gp_app b "
                    strsql = strsql & "WHERE "
                    strsql = strsql & "a.serv_code = b.GP_APP_SERV_GRPID_ID "
                    strsql = strsql & "and a.serv_descr=b.DESCR "
                    strsql = strsql & "AND "
                    strsql = strsql & "b.app_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    ' xGodownTag1 is inserted verbatim after the date range and before GROUP BY,
                    ' so any text it holds becomes part of the WHERE clause.
                    strsql = strsql & " " + xGodownTag1 + " "

                    strsql = strsql & " GROUP BY "
                    strsql = strsql & "a.serv_descr,a.serv_code,"
                    strsql = strsql & "b.HSN_inv_no, b.HSN_remark, b.descr "

                    strsql = strsql & " ORDER BY "
                    strsql = strsql & "a.serv_descr,a.serv_code,"
                    strsql = strsql & "b.HSN_inv_no, "
                    strsql = strsql & "b.HSN_remark, b.descr "
                Case 46
                    ' Option 46 skips rows with fa_chk 4 and groups by the three GST rate columns,
                    ' so each service gets one row per distinct igst/cgst/sgst rate combination.
                    strsql = strsql & "SELECT  "
                    strsql = strsql & "a.serv_descr,a.serv_code, "
                    strsql = strsql & "sum(b.grossamt) as Gross_amount, sum(b.taxable_amt) as Taxable_amt,sum(b.cgst_amt) as cgst_amt,sum(b.sgst_amt) as sgst_amt, "
                    strsql = strsql & "SUM(b.bill_amount) AS weight_bill_amount, "
                    strsql = strsql & "SUM(b.fawt) AS fawt, "
                    strsql = strsql & "SUM(b.itax) AS itax, "
                    strsql = strsql & "SUM(b.Round_off) AS Round_off, "
                    strsql = strsql & " b.igstrate, SUM(b.igst_amt) as igst_amt, b.cgstrate, SUM(b.cgst_amt) as cgst_amt,b.sgstrate,   SUM(b.sgst_amt) as sgst_amt "
                    strsql = strsql & "FROM "
                    strsql = strsql & "fa_model a, "
                    strsql = strsql & "fa_gp_app b "
                    strsql = strsql & "WHERE "
                    strsql = strsql & "a.serv_code = b.GP_APP_SERV_GRPID_ID "
                    strsql = strsql & "and a.serv_descr=b.DESCR "
                    strsql = strsql & " and a.serv_code=b.GP_APP_SERV_GRPID_ID"
                    strsql = strsql & " and b.fa_chk<>4 and b.app_date between " & xdgview_check & ddpFromdate.Text & xdgview_check1 & ddpTodate.Text & xdgview_check2
                    strsql = strsql & " group by a.serv_descr,a.serv_code,igstrate,cgstrate,sgstrate order by  a.serv_descr,a.serv_code,igstrate,cgstrate,sgstrate"
            End Select

            ' xMsg receives the status. dtTab is only used to test for rows, since the filter
            ' control below is given the criteria, not the table.
            dtTab = ClsMain.fillDataTab(strsql, mConnectionString, mDatabaseType, mDatabaseNames(0), xMsg, Nothing)
            ' A status not starting with "##" counts as an error: its text from the fourth
            ' character on is shown, and the cursor is reset before leaving.
            If xMsg.Substring(0, 2) <> "##" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, xMsg.Substring(3), String.Concat("Message From", Text), MessageBoxButtons.OK)
                Me.Cursor = Cursors.Arrow
                Return
            Else
                ' An empty result returns focus to the From date so the range can be changed.
                If dtTab.Rows.Count = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me, "NO Record Found In This Criteria", String.Concat("Message From", Text), MessageBoxButtons.OK)
                    ddpFromdate.Focus()
                    Me.Cursor = Cursors.Arrow
                    Return
                End If
                ' The filter control takes the dates as typed, the form caption as its option name
                ' and the radio caption, then display_scr(-1) runs its own display.
                Dim xSource = UsrRptComFilter1
                xSource.pcRptFromDate = ddpFromdate.Text
                xSource.pcRptToDate = ddpTodate.Text
                xSource.pcRptOption = Text
                xSource.pcRdtext = xRdtext
                xSource.display_scr(-1)
                xSource = Nothing
            End If
            ' Disabled only after a successful display; the error and empty-result paths return
            ' earlier and leave it enabled.
            btncriteria.Enabled = False
            WaitForm.Instance.Visible = False
            ReleaseMemory()
            Exit Sub
        Catch ex As Exception
            ShowError(ex, Me)
        Finally
            WaitForm.Instance.Visible = False
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Previews a report, adding the 'Gated Entry' image from rptaddimage as a watermark when one
    ''' is stored. With no row or a null image, the preview opens without a watermark.
    ''' </summary>
    Private Sub show_XtraReport(ByVal xrpt As XtraReport)
        Try
            Dim dtbin As New DataTable
            Dim mo_path_image As String = ""
            Dim xcmd As String = ""

            ' FileMode.Create creates or truncates the temporary file, so the later OpenOrCreate
            ' write starts on an empty file and keeps no bytes from an older image.
            Dim fs As New FileStream(Wk_gpath + "ldccware.png", FileMode.Create, FileAccess.Write)
            fs.Close()

            xcmd = ""
            xcmd = xcmd & "select rptimage from rptaddimage where optionname='Gated Entry'"
            ' mo_path_image receives fillDataTab's status text here and is not checked.
            dtbin = ClsMain.fillDataTab(xcmd, mConnectionString, mDatabaseType, mDatabaseNames(0), mo_path_image, Nothing)
            If dtbin.Rows.Count > 0 Then
                If IsDBNull(dtbin.Rows(0)("rptimage")) = False Then
                    Dim abc As Byte()
                    abc = dtbin.Rows(0)("rptimage")
                    fs = New FileStream(Wk_gpath + "ldccware.png", FileMode.OpenOrCreate, FileAccess.Write)
                    fs.Write(abc, 0, abc.Length)
                    fs.Close()
                    Dim xfilename As String = Wk_gpath + "ldccware.png"
                    ' The watermark is built from the bytes in memory, so the temporary file can
                    ' be deleted right after.
                    xrpt.Watermark.Image = System.Drawing.Image.FromStream(New MemoryStream(abc))
                    If System.IO.File.Exists(xfilename) Then
                        Kill(xfilename)
                    End If
                    ' Called only when a watermark was set, so the rebuilt pages include it.
                    xrpt.CreateDocument()
                End If
            End If
            ' Runs whether or not an image was found; any failure in loading or previewing goes to
            ' ShowError instead.
            xrpt.ShowPreview()
        Catch ex As Exception
            ShowError(ex, Me)
        End Try

    End Sub

End Class
