' Text comparison mode makes every string = below ignore case, and both the grid matching and the
' POP/BBL checks depend on that. Both overloads of savedpdetailsonline follow the same path. They
' look up a DP id in tmp_cltdp_m by the journal number in mccassigneddummyrecord, fetch that id's
' rows for the current firm from tmp_cltdp_t through GetOnlineDataTable, and match them against
' the rows of the lousrDpDetails grid. When mcctableselector is "Y", each query gets an extra sno
' condition and goes through CommonCryptoEngine.EncryptSql before it is sent. The Integer overload
' adds the first fetched row to the grid if it is not already listed, while the String overload
' only retags the ZONE cell of matching rows.
Option Compare Text

Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Utils.Win
Imports DevExpress.Tutorials
Imports DevExpress.XtraEditors.Controls
Imports System.Data
Imports DevExpress.XtraGrid
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports CCMService.Entity.PropertyClass
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports System.Drawing.Imaging
Imports ImgeditLibCtl
Imports System.Windows.Forms
Imports System.ServiceModel
Imports System.Data.OleDb


Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Validation helper whose GetRecord runs the journal lookup in both overloads; it must be
    ''' assigned before either is called, or the call throws a null reference exception.
    ''' </summary>
    Private objValidate As clsValidate

#Region "Record DP DETAIL online"

    ''' <summary>
    ''' VB picks this overload for an Integer argument, taken as a grid row handle. It shows a
    ''' message and stops when the journal has no DP id, and returns without refreshing the grid
    ''' when the fetched DP is already listed.
    ''' </summary>
    Private Sub savedpdetailsonline(ByVal i As Integer)
        Dim lostrquery As String = ""
        Dim lostrresult As String = ""
        Dim lostrerror As String = ""
        Dim lostrdpname As String = ""
        Dim lostrclientno As String
        Dim DPUpdatedOnline As Integer = 0
        Dim DPTotalRowOnline As Integer = 0
        Dim dtdpm As New DataTable
        Dim dprecord As Boolean
        dprecord = False
        lostrquery = ""
        lostrquery = "select * from tmp_cltdp_m  where jrno = " & mccassigneddummyrecord & ""
        ' With the selector at "Y", Rnd gives a fraction in [0, 1), such as "0.7055475" after
        ' CStr, which is stored in the shared mcclocalrowsresultcount and appended as an sno
        ' condition; both the plain and the encrypted query are logged at debug level.
        If mcctableselector = "Y" Then
            mcclocalrowsresultcount = CStr(Rnd())
            lostrquery = lostrquery & " and sno = " & mcclocalrowsresultcount
            Logger.WriteLog(LogCategory.Debug, "" & lostrquery)
            lostrquery = CommonCryptoEngine.EncryptSql(lostrquery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "" & lostrquery)
        End If
        ' The string GetRecord returns is used as the DP id; an empty string means the journal
        ' holds no DP record.
        lostrresult = objValidate.GetRecord(lostrquery, mcctableselector)
        If lostrresult = "" Then
            XtraMessageBox.Show("No any dp detail of this client...")
        Else
            lostrclientno = lostrresult
            lostrquery = ""
            lostrquery = lostrquery + "select tmp_cltdp_t.dpid,tmp_cltdp_t.dpname,tmp_cltdp_t.trf,tmp_cltdp_t.trffirmname,"
            lostrquery = lostrquery + "tmp_cltdp_t.accno,tmp_cltdp_t.accname,tmp_cltdp_t.actmode,tmp_cltdp_t.fromdt,"
            lostrquery = lostrquery + "tmp_cltdp_t.perdmat,tmp_cltdp_t.perddemat,tmp_cltdp_t.sysdat,tmp_cltdp_t.ZONE,tmp_cltdp_t.createdby,tmp_cltdp_t.branchcode, tmp_cltdp_t.Trf_dpid  "
            lostrquery = lostrquery + ""
            lostrquery = lostrquery + ""
            ' The DP id is concatenated into the SQL without quotes, so the lookup expects a
            ' numeric id.
            lostrquery = lostrquery + "from tmp_cltdp_t where dpid = " & lostrclientno & "  "
            lostrquery = lostrquery + ""
            lostrquery = lostrquery + " and firmnumber = " & CurrentFirmNumber & ""
            lostrquery = lostrquery + "" & CurrentFirmNumber & ""
            lostrquery = lostrquery + ""
            lostrquery = lostrquery + " order by SNO"
            If mcctableselector = "Y" Then
                mcclocalrowsresultcount = CStr(Rnd())
                lostrquery = lostrquery & " and sno = " & mcclocalrowsresultcount
                Logger.WriteLog(LogCategory.Debug, "" & lostrquery)
                lostrquery = CommonCryptoEngine.EncryptSql(lostrquery, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "" & lostrquery)
            End If
            ' Fetches through the online service with the session token and the first configured
            ' database name; lostrerror is passed for error text but is not read afterwards.
            dtdpm = GetOnlineDataTable(lostrquery, mccserviceaddress, mccsessiontoken, mccdatabasenames(0), lostrerror, mcctableselector)

            If dtdpm.Rows.Count > 0 Then
                ' Only the first fetched row is compared, on DP id plus account number; any
                ' further rows in dtdpm are ignored.
                For m As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1

                    If lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "DPID").ToString.Trim = dtdpm.Rows(0)("DPID").ToString.Trim And
                            lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "ACCNO").ToString.Trim = dtdpm.Rows(0)("ACCNO").ToString.Trim Then
                        DPUpdatedOnline += 1

                    End If
                    ' The counter only grows, so the first match ends the method at once, skipping
                    ' both the add and the refresh below.
                    If DPUpdatedOnline >= 1 Then
                        dprecord = True

                        Exit Sub
                    End If
                Next

                ' Reached only when no grid row matched, so dprecord is still False here.
                If dprecord = False Then
                    ' AddNewRow and UpdateCurrentRow append and commit a blank row before any
                    ' values are written.
                    lousrDpDetails.grVwdpdetails.AddNewRow()
                    Dim reult As Boolean = lousrDpDetails.grVwdpdetails.UpdateCurrentRow


                    With lousrDpDetails.grVwdpdetails
                        ' Values go to row handle i from the caller, not to the handle of the row
                        ' just added, so the caller decides which row is filled. ACTMODE is copied
                        ' untrimmed, and PERDDEMAT and SYSDAT are copied as raw cell values that
                        ' keep their data type.
                        .SetRowCellValue(i, "DPID", dtdpm.Rows(0)("DPID").ToString.Trim)
                        .SetRowCellValue(i, "ACCNO", dtdpm.Rows(0)("ACCNO").ToString.Trim)
                        .SetRowCellValue(i, "ACCNAME", dtdpm.Rows(0)("ACCNAME").ToString.Trim)
                        .SetRowCellValue(i, "ACTMODE", (dtdpm.Rows(0)("ACTMODE").ToString))
                        .SetRowCellValue(i, "FROMDT", dtdpm.Rows(0)("FROMDT").ToString.Trim)
                        .SetRowCellValue(i, "PERDMAT", dtdpm.Rows(0)("PERDMAT").ToString.Trim)
                        .SetRowCellValue(i, "DPNAME", dtdpm.Rows(0)("DPNAME").ToString.Trim)
                        .SetRowCellValue(i, "TRF", dtdpm.Rows(0)("TRF").ToString.Trim)
                        .SetRowCellValue(i, "PERDDEMAT", dtdpm.Rows(0)("PERDDEMAT"))
                        .SetRowCellValue(i, "ZONE", dtdpm.Rows(0)("ZONE").ToString.Trim)
                        .SetRowCellValue(i, "SYSDAT", dtdpm.Rows(0)("SYSDAT"))
                        .SetRowCellValue(i, "createdby", dtdpm.Rows(0)("createdby").ToString.Trim)
                        .SetRowCellValue(i, "branchcode", dtdpm.Rows(0)("branchcode").ToString.Trim)
                        .SetRowCellValue(i, "SNO", dtdpm.Rows(0)("SNO").ToString.Trim)
                        .SetRowCellValue(i, "Trf_dpid", dtdpm.Rows(0)("Trf_dpid").ToString.Trim)
                    End With


                End If
                ' Refreshing both the grid control's data source and the view makes the written
                ' values show.
                lousrDpDetails.grConDpDetails.RefreshDataSource()
                lousrDpDetails.grVwdpdetails.RefreshData()
            End If
        End If
    End Sub

#End Region

#Region "Function for Save deatil of all online DP detail from frmClmastModification at client level authorise record"

    ''' <summary>
    ''' VB picks this overload for a String argument. The argument does not enter any query; it only
    ''' decides how a BBL status is shown.
    ''' </summary>
    Private Sub savedpdetailsonline(ByVal DPID As String)


        Dim lostrquery As String = ""
        Dim lostrresult As String = ""
        Dim lostrerror As String = ""
        Dim lostrdpname As String = ""
        Dim lostrclientno As String
        Dim DPUpdatedOnline As Integer = 0
        Dim DPTotalRowOnline As Integer = 0
        Dim dtdpm As New DataTable
        lostrquery = ""
        lostrquery = "select * from tmp_cltdp_m  where jrno = " & mccassigneddummyrecord & ""
        If mcctableselector = "Y" Then
            mcclocalrowsresultcount = CStr(Rnd())
            lostrquery = lostrquery & " and sno = " & mcclocalrowsresultcount
            Logger.WriteLog(LogCategory.Debug, "" & lostrquery)
            lostrquery = CommonCryptoEngine.EncryptSql(lostrquery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "" & lostrquery)
        End If
        lostrresult = objValidate.GetRecord(lostrquery, mcctableselector)
        ' Unlike the Integer overload, an empty lookup does not stop the method but falls back to
        ' the current common client number, so a blank result with client 1042 queries dpid =
        ' 1042.
        If lostrresult = "" Then
            lostrclientno = CStr(CurrentCommonClientNumber)
        Else
            lostrclientno = lostrresult
        End If
        lostrquery = ""
        lostrquery = lostrquery + "select tmp_cltdp_t.dpid,tmp_cltdp_t.dpname,tmp_cltdp_t.trf,tmp_cltdp_t.trffirmname,"
        lostrquery = lostrquery + "tmp_cltdp_t.accno,tmp_cltdp_t.accname,tmp_cltdp_t.actmode,tmp_cltdp_t.fromdt,"
        lostrquery = lostrquery + "tmp_cltdp_t.perdmat,tmp_cltdp_t.perddemat,tmp_cltdp_t.sysdat,tmp_cltdp_t.ZONE,tmp_cltdp_t.createdby,tmp_cltdp_t.branchcode , tmp_cltdp_t.Trf_dpid  "
        lostrquery = lostrquery + ""
        lostrquery = lostrquery + ""
        lostrquery = lostrquery + "from tmp_cltdp_t where dpid = " & lostrclientno & "  "
        lostrquery = lostrquery + ""
        lostrquery = lostrquery + " and firmnumber = " & CurrentFirmNumber & ""
        lostrquery = lostrquery + "" & CurrentFirmNumber & ""
        lostrquery = lostrquery + " order by SNO"
        If mcctableselector = "Y" Then
            mcclocalrowsresultcount = CStr(Rnd())
            lostrquery = lostrquery & " and sno = " & mcclocalrowsresultcount
            Logger.WriteLog(LogCategory.Debug, "" & lostrquery)
            lostrquery = CommonCryptoEngine.EncryptSql(lostrquery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "" & lostrquery)
        End If

        ' An empty result table skips all tagging, and the grid is left unchanged.
        dtdpm = GetOnlineDataTable(lostrquery, mccserviceaddress, mccsessiontoken, mccdatabasenames(0), lostrerror, mcctableselector)
        If dtdpm.Rows.Count > 0 Then
            ' Every fetched row is checked against every grid row, so one fetched row can tag
            ' several grid rows, and the work grows as fetched rows times grid rows.
            For NRR As Integer = 0 To dtdpm.Rows.Count - 1
                For m As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                    ' A grid row counts as the same DP entry only when all ten listed fields match
                    ' after trimming; under Option Compare Text the comparison ignores case.
                    If lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "DPID").ToString.Trim = dtdpm.Rows(NRR)("DPID").ToString.Trim And
                        lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "ACCNO").ToString.Trim = dtdpm.Rows(NRR)("ACCNO").ToString.Trim And
                        lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "ACCNAME").ToString.Trim = dtdpm.Rows(NRR)("ACCNAME").ToString.Trim And
                        lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "ACTMODE").ToString.Trim = dtdpm.Rows(NRR)("ACTMODE").ToString.Trim And
                        lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "FROMDT").ToString.Trim = dtdpm.Rows(NRR)("FROMDT").ToString.Trim And
                        lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "TRF").ToString.Trim = dtdpm.Rows(NRR)("TRF").ToString.Trim And
                        lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "PERDDEMAT").ToString.Trim = dtdpm.Rows(NRR)("PERDDEMAT").ToString.Trim And
                        lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "createdby").ToString.Trim = dtdpm.Rows(NRR)("createdby").ToString.Trim And
                        lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "branchcode").ToString.Trim = dtdpm.Rows(NRR)("branchcode").ToString.Trim And
                        lousrDpDetails.grVwdpdetails.GetRowCellValue(m, "TRFFIRMNAME").ToString.Trim = dtdpm.Rows(NRR)("TRFFIRMNAME").ToString.Trim Then

                        ' A POP status always tags the grid row's ZONE as POP.
                        If dtdpm.Rows(NRR)("STATUS").ToString.Trim = "POP" Then
                            lousrDpDetails.grVwdpdetails.SetRowCellValue(m, "ZONE", "POP")
                        End If
                        ' A BBL status tags the row BBL unless the caller passed "POP", in which
                        ' case POP is written; rows with any other status keep their ZONE.
                        If dtdpm.Rows(NRR)("STATUS").ToString.Trim = "BBL" Then
                            If DPID = "POP" Then
                                lousrDpDetails.grVwdpdetails.SetRowCellValue(m, "ZONE", "POP")
                            Else
                                lousrDpDetails.grVwdpdetails.SetRowCellValue(m, "ZONE", "BBL")
                            End If
                        End If
                    End If
                Next
            Next
        End If
    End Sub

#End Region

End Class
