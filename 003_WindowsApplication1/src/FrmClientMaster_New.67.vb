' Looks up existing records for the firm chosen in the LD details control, unless the dummy-record
' box is checked. The query text is built from pieces and the escaped firm name, run through
' clsdal.lfubll into the shared cds table, and, when rows come back, ShowCDSLBenId, ShowNSDLBenId
' or both are called according to srvtpe.
Option Compare Text

Imports A
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Friend cds As DataTable

    Friend RId As Integer

    Private Sub Validations()
        Dim lsSql As String = ""
        Dim lsmsg As String = ""

        Try

            ' RId is reset on every call, even when the dummy-record box is checked.
            RId = 0

            'GENERAL INFO
            If loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Unchecked Then

                loUsrLDDetails.grConDpDetails.Enabled = True
                loUsrLDDetails.grConDpDetails.DataSource = Nothing


                lsSql = String.Empty
                lsSql = lsSql + clsstr.n2ncr(1647791)
                lsSql = lsSql + clsstr.n2ncr(1647949)
                lsSql = lsSql + clsstr.n2ncr(1648064)
                ' Doubling single quotes keeps a name like O'Neil inside the SQL literal as
                ' O''Neil.
                lsSql += clsstr.n2ncr(1648228) & Convert.ToString(loUsrLDDetails.leldfirmname.EditValue).Replace("'", "''") & clsstr.n2ncr(4414)

                ' When ibllib is 1, a random value is stored in sbllib and appended, the query is
                ' logged, then encrypted.
                If clsbll.ibllib = 1 Then
                    clsbll.sbllib = Rnd()
                    lsSql += clsstr.n2ncr(38018) & clsbll.sbllib
                    Logger.WriteLog(LogCategory.ApplicationLog, clsstr.n2ncr(38023) & lsSql)
                    lsSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, clsstr.n2ncr(38056))
                End If

                'Looking for the duplication check
                cds = clsdal.lfubll(lsSql, clsbll.sblluip, clsbll.sbllPre, clsbll.anbll(0), lsmsg, clsbll.ibllib)
                If Not cds Is Nothing Then
                    If cds.Rows.Count > 0 Then
                        If clsbll.sbllDtb = clsstr.n2ncr(2193) Then
                            ' A srvtpe of 1 or 7 calls both; 3 and 5 call one each; other values
                            ' call neither.
                            If clsbll.srvtpe = 1 Or clsbll.srvtpe = 7 Then
                                ShowCDSLBenId()
                                ShowNSDLBenId()
                            ElseIf clsbll.srvtpe = 3 Then
                                ShowCDSLBenId()
                            ElseIf clsbll.srvtpe = 5 Then
                                ShowNSDLBenId()
                            End If
                        End If
                    End If
                End If

                ' The table is released whether or not rows were found, leaving cds empty
                ' afterwards.
                If cds IsNot Nothing Then cds.Dispose()
                cds = Nothing

            End If

        Catch ex As Exception
            ' Errors go to this lfubll overload and are not rethrown.
            clsbll.lfubll(ex, Nothing)
        End Try
        
    End Sub
    


End Class
