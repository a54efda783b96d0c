' Lets a user reject selected redemption applications from a grid and then reloads the list of
' applications awaiting confirmation. cmdReject_Click walks the selected rows and builds a status
' text for each one. It sends that text through dataops.DoUpdApplicationStatus, mails the row's
' CMS email address, and afterwards rebinds the grid from GetApplConfList. GetApplConfList builds
' SQL that is filtered to the current broker for broker users and ordered by the shared vSortBy
' field. On the UAT database both paths append a random suffix to the text and encrypt it before
' passing it to dataops; Option Compare Text makes string comparisons here, including the UAT
' check and the Select Case on vSortBy, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Security.Cryptography
Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository

Partial Public Class FrmBrokRedemConf
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Chooses the ORDER BY clause that GetApplConfList appends: APPL, DATE, AMT or NAME, matched
    ''' case-insensitively. Any other value, including Nothing, adds no ORDER BY.
    ''' </summary>
    Private vSortBy As String

    Private Sub cmdReject_Click(sender As Object, e As EventArgs) Handles cmdReject.Click

        Try
            ' An empty selection stops here with a prompt, and nothing is updated or reloaded.
            If grvwMain.SelectedRowsCount = 0 Then
                XtraMessageBox.Show("Please Select Atleast 1 row From The List To Proceed")
                Exit Sub
            Else
                Dim vLstKey As String = String.Empty
                Dim vInsMsg As String = String.Empty

                ' Scans every row index but acts only on selected rows, so each selected row gets
                ' its own status update and mail.
                For vI = 0 To grvwMain.RowCount - 1
                    If grvwMain.IsRowSelected(vI) Then
                        vInsMsg &= "Applicant ID : " & grvwMain.GetRowCellValue(vI, "APPL_ID") & Environment.NewLine
                        vInsMsg = vInsMsg + "<Br>"
                        ' Plain assignment restarts the status text for each row, so an earlier
                        ' row's details never carry over.
                        vLstKey = "Rejected for Redemption by " + gv.uid.ToUpper() + "."
                        vLstKey = vLstKey + "<Br>From CMS ADMIN."
                        vLstKey &= "<Br>ID Number : " & grvwMain.GetRowCellValue(vI, grvwMain.Columns("ID_NO"))
                        ' The format groups thousands and keeps two decimals, e.g. 1234567.5
                        ' becomes 1,234,567.50 THB.
                        vLstKey = vLstKey + "<Br>Applied Redemption Amount : " + Format(grvwMain.GetRowCellValue(vI, grvwMain.Columns("REDEM_SURR_AMT_GRID")), "###,###,###,###.00") + " THB"
                        Dim vLstKey2 As String = String.Empty
                        ' On UAT a pipe and a fresh Rnd value are appended before encryption, so
                        ' the plaintext differs between calls even for identical rows. The random
                        ' value also stays in gv.vRnd.
                        If gv.gvDBName = "UAT" Then
                            gv.vRnd = Rnd()
                            vLstKey = vLstKey & "|" & gv.vRnd
                            Logger.WriteLog(LogCategory.Debug, "Log before Encrpt - " & vLstKey)
                            vLstKey = CommonCryptoEngine.EncryptSql(vLstKey, "<SQLKEY>")
                            Logger.WriteLog(LogCategory.Debug, "Log After Encrpt - " & vLstKey)
                        End If
                        Dim vCount As Integer = 0
                        ' A failed update is logged and reported for that applicant only. Continue
                        ' For skips that applicant's mail and moves on to the next selected row.
                        Try
                            vCount = dataops.DoUpdApplicationStatus(vLstKey, gv.gvDBName)
                        Catch ex As Exception
                            SaveLogFile(ex, Nothing)
                            XtraMessageBox.Show("Application Reject Failed for Applicant ID : " & grvwMain.GetRowCellValue(vI, "APPL_ID"))
                            Continue For
                        End Try

                        Dim vMsgB As String = String.Empty
                        vMsgB = "<Br>Dear " & gv.uid.Trim() & ",<Br>" & Environment.NewLine
                        vMsgB = vMsgB + "<Br>"
                        vMsgB &= "Applicant ID : " & grvwMain.GetRowCellValue(vI, "APPL_ID") & Environment.NewLine
                        Dim vSubj As String = String.Empty
                        vSubj = "Reject Applicant ID"
                        ' Mail is sent only after the update call returned. It goes to the row's
                        ' CMS_EMAIL_ADDRESS and greets the current user by uid.
                        SendMail(vSubj, vMsgB, "", grvwMain.GetRowCellValue(vI, grvwMain.Columns("CMS_EMAIL_ADDRESS")).ToString.Trim)

                    End If
                Next
                ' Shown once after the loop whether or not some rows failed. The grid is then
                ' rebound to a fresh query, so the rejected rows are reread.
                Dim vMSg = XtraMessageBox.Show("Application Reject Successfully with the following Application ID")
                Dim DT As New DataTable
                DT = GetApplConfList()
                grConMain.DataSource = DT
            End If
        Catch ex As Exception
            SaveLogFile(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the applications awaiting confirmation. It returns an empty DataTable when the
    ''' service reports an error or any exception occurs, so callers always get a table to bind.
    ''' </summary>
    Private Function GetApplConfList() As DataTable
        Try
            Dim ApplConfListQry As String = String.Empty
            Dim vIN As String = String.Empty
            ApplConfListQry = String.Empty
            ApplConfListQry += "SELECT" & vbCrLf
            ApplConfListQry += " C.ID_NO" & vbCrLf
            ApplConfListQry += "               ,C.APPL_ID" & vbCrLf
            ApplConfListQry += "               ,C.APPL_NO" & vbCrLf
            ApplConfListQry += "               ,E.FULL_NAME FULL_NAME" & vbCrLf
            ApplConfListQry += "               ,C.CONS_NO" & vbCrLf
            ApplConfListQry += "               ,C.CONS_DATE" & vbCrLf
            ApplConfListQry += "               ,C.DISTRICT_CODE" & vbCrLf
            ApplConfListQry += "               ,C.SUB_DISTRICT_CODE" & vbCrLf
            ApplConfListQry += "               ,C.PROVINCE_CODE" & vbCrLf
            ApplConfListQry += "               ,C.POSTAL_CODE" & vbCrLf
            ApplConfListQry += "               ,C.REDEM_SURR_AMT" & vbCrLf
            ApplConfListQry += "               ,C.CMS_EMAIL_ADDRESS" & vbCrLf
            ApplConfListQry += "           FROM" & vbCrLf
            ' The inner query keeps consents of transaction type 1 or 3 with status 3 or 4 whose
            ' application is in state DW. It joins on both consent id and version, so only the
            ' referenced version matches.
            ApplConfListQry += "         ( SELECT" & vbCrLf
            ApplConfListQry += "               B.APPL_ID" & vbCrLf
            ApplConfListQry += "               ,B.APPL_NO" & vbCrLf
            ApplConfListQry += "               ,B.APPL_ID || '<Br>Cons No : ' || B.CONS_NO || '<Br>Cons Date : ' || B.CONS_DATE || '<Br>' applconsinfo" & vbCrLf
            ApplConfListQry += "               ,A.ID_NO" & vbCrLf
            ApplConfListQry += "               ,B.CONS_NO" & vbCrLf
            ApplConfListQry += "               ,B.CONS_DATE" & vbCrLf
            ApplConfListQry += "               ,A.FLOOR" & vbCrLf
            ApplConfListQry += "               ,A.BUILD_NAME" & vbCrLf
            ApplConfListQry += "               ,A.SKY_VILLA" & vbCrLf
            ApplConfListQry += "               ,A.HOUSE_NO" & vbCrLf
            ApplConfListQry += "               ,A.ROAD_NAME" & vbCrLf
            ApplConfListQry += "               ,A.DISTRICT_CODE" & vbCrLf
            ApplConfListQry += "               ,A.SUB_DISTRICT_CODE" & vbCrLf
            ApplConfListQry += "               ,A.PROVINCE_CODE" & vbCrLf
            ApplConfListQry += "               ,A.POSTAL_CODE" & vbCrLf
            ApplConfListQry += "               ,A.REDEM_SURR_AMT" & vbCrLf
            ApplConfListQry += "    FROM TB_APPL_CONS A" & vbCrLf
            ApplConfListQry += "    INNER JOIN TB_APPL B" & vbCrLf
            ApplConfListQry += "    ON A.ID = B.REF_CONS_ID" & vbCrLf
            ApplConfListQry += "    AND A.VERS_NO = B.REF_VERS_NO" & vbCrLf
            ApplConfListQry += "    WHERE" & vbCrLf
            ApplConfListQry += "            A.TRANS_TYPE IN ('1', '3')" & vbCrLf
            ApplConfListQry += "            AND B.APPL_STAT = 'DW'" & vbCrLf
            ApplConfListQry += "            AND A.STATUS IN ('3','4')" & vbCrLf
            ApplConfListQry += "    )C" & vbCrLf
            ' The left join keeps applications with no TB_INDV_INFO row, giving them a null
            ' FULL_NAME.
            ApplConfListQry += "    LEFT JOIN TB_INDV_INFO E" & vbCrLf
            ApplConfListQry += "    ON E.ID_NO = C.ID_NO" & vbCrLf
            ' For broker users a filter on C.ID_NO is appended here, ahead of the ORDER BY, and
            ' must stay before the sort clause.
            If gv.gvUserType = gv.UserTypes.Broker Then
                ApplConfListQry += gv.GetBrokerFilter("C", "ID_NO")
            End If

            Select Case vSortBy
                Case "APPL"
                    ApplConfListQry += "    ORDER BY C.APPL_ID ASC"
                ' Each order other than APPL breaks ties by APPL_ID ascending; AMT lists the
                ' largest amounts first.
                Case "DATE"
                    ApplConfListQry += "    ORDER BY C.CONS_DATE ASC" & vbCrLf
                    ApplConfListQry += "           ,C.APPL_ID ASC"
                Case "AMT"
                    ApplConfListQry += "    ORDER BY C.REDEM_SURR_AMT DESC" & vbCrLf
                    ApplConfListQry += "           ,C.APPL_ID ASC"
                Case "NAME"
                    ApplConfListQry += "    ORDER BY E.FULL_NAME ASC" & vbCrLf
                    ApplConfListQry += "           ,C.APPL_ID ASC"
            End Select

            Dim vDS As New System.Data.DataTable

            ' Salting and encryption happen only after the whole statement, sort clause included,
            ' is built, since dataops receives just the final text.
            If gv.gvDBName = "UAT" Then
                gv.vRnd = Rnd()
                ApplConfListQry = ApplConfListQry & "|" & gv.vRnd
                Logger.WriteLog(LogCategory.Debug, "Log before Encrpt - " & ApplConfListQry)
                ApplConfListQry = CommonCryptoEngine.EncryptSql(ApplConfListQry, "<SQLKEY>")
                Logger.WriteLog(LogCategory.Debug, "Log After Encrpt - " & ApplConfListQry)
            End If

            vDS = dataops.getApplConfListData(ApplConfListQry, gv.uid, gv.pwd, gv.cct(0), vIN, gv.gvDBName)

            ' The first two characters of vIN must be OK; otherwise the rest of vIN is shown as
            ' the error. A vIN shorter than two characters makes Substring throw, and the Catch
            ' returns an empty table.
            If vIN.Substring(0, 2) <> "OK" Then
                Dim vMSg = XtraMessageBox.Show(vIN.Substring(2), Me.Text)
                Return New DataTable
            Else
                Return vDS
            End If
        Catch ex As Exception
            SaveLogFile(ex, Nothing)
            Return New DataTable
        End Try
    End Function

End Class
