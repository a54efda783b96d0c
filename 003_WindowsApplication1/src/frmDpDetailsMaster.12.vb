' Copies document references from row 0 of cdtpurr into the grVwdpdetails grid. setdpforbuy first
' finds how far the grid is filled. It then takes three code/id pairs from that row in a fixed
' order: DPDOC, DPDOCJ and SPOWDCUST. Each pair that is filled in and for which ir_val_dp_dc_date
' returns False goes one of two ways: into the ctxtdpcode/ctxtdpid boxes if the grid has no coded
' row yet, or into a new grid row with fixed default values. The form-level counter tintcount
' carries the next row index from one step to the next. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text
Imports WindowsApplication1.Calender
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Web
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraLayout
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraWaitForm
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports System.Runtime.Remoting
Imports CCMService.Authentication
Imports DevExpress.XtraEditors.ButtonPanel
Imports System.DirectoryServices
Imports DevExpress.XtraCharts
Imports System.Net.Http.Headers
Imports System.Net.Http
Imports ChilkatDotNet4
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography.Xml
Imports DevExpress.Pdf.Native
Imports DevExpress.DataProcessing
Imports System.Runtime
Imports System.Text.Json
Imports DevExpress.Data.Extensions
Imports DevExpress.CodeParser

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Each document pair is processed in turn, and each one reads tintcount and the two text boxes
    ''' as the earlier steps left them. Any exception, including one from row 0 not existing in
    ''' cdtpurr, goes to WriteErrorLog, and grid rows already added by then stay in the grid.
    ''' </summary>
    Private Sub setdpforbuy()
        Try
            Dim kk As Integer

            ' tintcount becomes the index of the last row with a non-blank DP_CODE, plus one. It
            ' is not a count of coded rows: DP_CODE values "A", "" and "B" give 3, not 2.
            For kk = 0 To grVwdpdetails.RowCount - 1
                If grVwdpdetails.GetRowCellValue(kk, "DP_CODE") IsNot Nothing Then
                    If grVwdpdetails.GetRowCellValue(kk, "DP_CODE").ToString.Trim <> "" Then
                        tintcount = kk + 1
                    End If
                End If
            Next

            If cdtpurr.Rows(0)("DPDOC_NUMBER").ToString.Trim <> "" Then
                ' The document is used only when ir_val_dp_dc_date returns False for this number
                ' and id; otherwise the whole pair is skipped.
                If Not ir_val_dp_dc_date(cdtpurr.Rows(0)("DPDOC_NUMBER").ToString, cdtpurr.Rows(0)("DPDOC_ID").ToString) Then
                    ' When the grid has no coded row, the document is written to the header boxes
                    ' instead of the grid. The comparison that follows then finds no difference,
                    ' so no row is added for it.
                    If tintcount = 0 Then
                        ctxtdpcode.Text = cdtpurr.Rows(0)("DPDOC_NUMBER").ToString
                        ctxtdpid.Text = cdtpurr.Rows(0)("DPDOC_ID").ToString
                    End If

                    ' A row is appended only when the code or id differs from the header boxes.
                    ' Because of Option Compare Text, values that differ only in letter case count
                    ' as equal here.
                    If ctxtdpcode.Text.Trim <> cdtpurr.Rows(0)("DPDOC_NUMBER").ToString Or ctxtdpid.Text.Trim <> cdtpurr.Rows(0)("DPDOC_ID").ToString Then
                        With grVwdpdetails
                            ' The new row's index is taken from RowCount before AddNewRow, and
                            ' every SetRowCellValue below writes to that index.
                            tintcount = .RowCount
                            .AddNewRow()
                            .SetRowCellValue(tintcount, "DP_CODE", cdtpurr.Rows(0)("DPDOC_NUMBER").ToString.Trim)
                            .SetRowCellValue(tintcount, "DP_ID", cdtpurr.Rows(0)("DPDOC_ID").ToString.Trim)
                            .SetRowCellValue(tintcount, "DP_TYPE", "FF")
                            .SetRowCellValue(tintcount, "DP_REF_TYPE", "DPBUY")
                            ' The code and id are read back from the grid, trimmed, and passed to
                            ' the weight lookup.
                            Dim dpcode As String = .GetRowCellValue(tintcount, "DP_CODE").ToString.Trim
                            Dim dpid As String = .GetRowCellValue(tintcount, "DP_ID").ToString.Trim
                            ' The firm lookup value is saved here and written back after
                            ' getTotalWtFromDPDocumentTempno. Whatever that call leaves in leFirm
                            ' is therefore replaced by the firm that was selected before it.
                            Dim firmid As String = leFirm.EditValue
                            getTotalWtFromDPDocumentTempno(dpcode, dpid, firmid)
                            leFirm.EditValue = firmid
                            ' SEQ_NO takes tintSeqNo as it stands after the weight lookup has run.
                            .SetRowCellValue(tintcount, "SEQ_NO", tintSeqNo)
                            .SetRowCellValue(tintcount, "DP_STATUS", "O")
                            .SetRowCellValue(tintcount, "DP_ORGPURDT", "O")
                            .SetRowCellValue(tintcount, "DP_ITEM_CODE", "METAL")
                            .SetRowCellValue(tintcount, "N_METAL_ID", "O")
                            .SetRowCellValue(tintcount, "N_TAG_NO", 0)
                            .SetRowCellValue(tintcount, "N_PUR_TYPE", 0)
                            .SetRowCellValue(tintcount, "N_PURITY_ID", "500")
                            ' The charge code is the row's 1-based position; for example, a new
                            ' row at index 3 gets charge code 4.
                            .SetRowCellValue(tintcount, "N_CHARGE_CODE", tintcount + 1)
                            .SetRowCellValue(tintcount, "N_DIAVALUE_EXCLUDE_YN", "O")
                            .SetRowCellValue(tintcount, "N_SRNO", "")
                            .SetRowCellValue(tintcount, "N_ORDER_ROW_NO", "O")
                            .SetRowCellValue(tintcount, "N_ORDER_NO", "O")
                            .SetRowCellValue(tintcount, "N_LOT_NO", "O")
                            .SetRowCellValue(tintcount, "N_MEASUREVALUE", "500")
                            .SetRowCellValue(tintcount, "N_IRDATE", "O")
                            .SetRowCellValue(tintcount, "N_IRNO", 0)
                            .SetRowCellValue(tintcount, "N_MODE", 0)
                            ' After the increment, tintcount is nonzero. Later pairs therefore
                            ' skip the header-box assignment and are compared against whatever the
                            ' boxes already hold.
                            tintcount += 1
                        End With
                    End If
                End If
            End If

            ' The second pair (DPDOCJ) follows the same steps as the first, but its code and id
            ' are written to the grid untrimmed and the row is tagged DPBUYJ.
            If cdtpurr.Rows(0)("DPDOCJ_CODE").ToString.Trim <> "" Then
                If Not ir_val_dp_dc_date(cdtpurr.Rows(0)("DPDOCJ_CODE").ToString, cdtpurr.Rows(0)("DPDOCJ_ID").ToString) Then
                    If tintcount = 0 Then
                        ctxtdpcode.Text = cdtpurr.Rows(0)("DPDOCJ_CODE").ToString
                        ctxtdpid.Text = cdtpurr.Rows(0)("DPDOCJ_ID").ToString
                    End If

                    ' If the first pair went into the boxes, this pair gets its own row only when
                    ' it differs from that first pair.
                    If ctxtdpcode.Text.Trim <> cdtpurr.Rows(0)("DPDOCJ_CODE").ToString Or ctxtdpid.Text.Trim <> cdtpurr.Rows(0)("DPDOCJ_ID").ToString Then
                        With grVwdpdetails
                            tintcount = .RowCount
                            .AddNewRow()
                            .SetRowCellValue(tintcount, "DP_CODE", cdtpurr.Rows(0)("DPDOCJ_CODE").ToString)
                            .SetRowCellValue(tintcount, "DP_ID", cdtpurr.Rows(0)("DPDOCJ_ID").ToString)
                            .SetRowCellValue(tintcount, "DP_TYPE", "FF")
                            .SetRowCellValue(tintcount, "DP_REF_TYPE", "DPBUYJ")
                            Dim dpcode As String = .GetRowCellValue(tintcount, "DP_CODE").ToString.Trim
                            Dim dpid As String = .GetRowCellValue(tintcount, "DP_ID").ToString.Trim
                            Dim firmid As String = leFirm.EditValue
                            getTotalWtFromDPDocumentTempno(dpcode, dpid, firmid)
                            leFirm.EditValue = firmid
                            .SetRowCellValue(tintcount, "SEQ_NO", tintSeqNo)
                            .SetRowCellValue(tintcount, "DP_STATUS", "O")
                            .SetRowCellValue(tintcount, "DP_ORGPURDT", "O")
                            .SetRowCellValue(tintcount, "DP_ITEM_CODE", "METAL")
                            .SetRowCellValue(tintcount, "N_METAL_ID", "O")
                            .SetRowCellValue(tintcount, "N_TAG_NO", 0)
                            .SetRowCellValue(tintcount, "N_PUR_TYPE", 0)
                            .SetRowCellValue(tintcount, "N_PURITY_ID", "500")
                            .SetRowCellValue(tintcount, "N_CHARGE_CODE", tintcount + 1)
                            ' This row sets P_CONVUNIT instead of N_DIAVALUE_EXCLUDE_YN. It leaves
                            ' N_SRNO, N_IRNO and N_MODE unset, unlike the DPBUY row.
                            .SetRowCellValue(tintcount, "P_CONVUNIT", "O")
                            .SetRowCellValue(tintcount, "N_ORDER_ROW_NO", "O")
                            .SetRowCellValue(tintcount, "N_ORDER_NO", "O")
                            .SetRowCellValue(tintcount, "N_LOT_NO", "O")
                            .SetRowCellValue(tintcount, "N_MEASUREVALUE", "500")
                            .SetRowCellValue(tintcount, "N_IRDATE", "O")
                        End With
                        ' Here the increment comes after the With block, but the effect on
                        ' tintcount is the same as in the first block.
                        tintcount += 1
                    End If
                End If
            End If

            ' The third pair (SPOWDCUST) is checked last. It reaches the header boxes only when
            ' neither earlier pair set them and the grid had no coded row.
            If cdtpurr.Rows(0)("SPOWDCUST_DOCCODE").ToString.Trim <> "" Then
                If Not ir_val_dp_dc_date(cdtpurr.Rows(0)("SPOWDCUST_DOCCODE").ToString, cdtpurr.Rows(0)("SPOWDCUST_DOC_ID").ToString) Then
                    If tintcount = 0 Then
                        ctxtdpcode.Text = cdtpurr.Rows(0)("SPOWDCUST_DOCCODE").ToString
                        ctxtdpid.Text = cdtpurr.Rows(0)("SPOWDCUST_DOC_ID").ToString
                    End If


                    ' The pair is compared with the boxes as they now stand, which may hold either
                    ' of the earlier pairs or an earlier value.
                    If ctxtdpcode.Text.Trim <> cdtpurr.Rows(0)("SPOWDCUST_DOCCODE").ToString Or ctxtdpid.Text.Trim <> cdtpurr.Rows(0)("SPOWDCUST_DOC_ID").ToString Then
                        With grVwdpdetails
                            tintcount = .RowCount
                            .AddNewRow()
                            .SetRowCellValue(tintcount, "DP_CODE", cdtpurr.Rows(0)("SPOWDCUST_DOCCODE").ToString)
                            .SetRowCellValue(tintcount, "DP_ID", cdtpurr.Rows(0)("SPOWDCUST_DOC_ID").ToString)
                            .SetRowCellValue(tintcount, "DP_TYPE", "FF")
                            .SetRowCellValue(tintcount, "DP_REF_TYPE", "SPOWDCUST")
                            Dim dpcode As String = .GetRowCellValue(tintcount, "DP_CODE").ToString.Trim
                            Dim dpid As String = .GetRowCellValue(tintcount, "DP_ID").ToString.Trim
                            Dim firmid As String = leFirm.EditValue
                            getTotalWtFromDPDocumentTempno(dpcode, dpid, firmid)
                            leFirm.EditValue = firmid
                            .SetRowCellValue(tintcount, "SEQ_NO", tintSeqNo)
                            .SetRowCellValue(tintcount, "DP_STATUS", "O")
                            .SetRowCellValue(tintcount, "DP_ORGPURDT", "O")
                            .SetRowCellValue(tintcount, "DP_ITEM_CODE", "METAL")
                            .SetRowCellValue(tintcount, "N_METAL_ID", "O")
                            .SetRowCellValue(tintcount, "N_TAG_NO", 0)
                            .SetRowCellValue(tintcount, "N_PUR_TYPE", 0)
                            .SetRowCellValue(tintcount, "N_PURITY_ID", "500")
                            .SetRowCellValue(tintcount, "N_CHARGE_CODE", tintcount + 1)
                            .SetRowCellValue(tintcount, "N_DIAVALUE_EXCLUDE_YN", "O")
                            ' Unlike the DPBUY and DPBUYJ rows, the order row number and order
                            ' number are set to the integer 0 rather than the string "O".
                            .SetRowCellValue(tintcount, "N_ORDER_ROW_NO", 0)
                            .SetRowCellValue(tintcount, "N_ORDER_NO", 0)
                            .SetRowCellValue(tintcount, "N_LOT_NO", "O")
                            .SetRowCellValue(tintcount, "N_MEASUREVALUE", "500")
                            .SetRowCellValue(tintcount, "N_IRDATE", "O")
                        End With
                        tintcount += 1
                    End If

                End If
            End If

        Catch ex As Exception
            ' The error is logged with Nothing as the second argument, and the method returns
            ' without rethrowing, so the caller cannot tell that it failed.
            Call WriteErrorLog(ex, Nothing)

        End Try
    End Sub
End Class
