' Loads a date-ranged stock report into the form. Refresh picks a stored-procedure call or query
' by pnMenuIndex and fills it with the two date pickers. For one data source it also appends a
' random number and encrypts the text before ExecSql runs it. The dates, the window title and
' pcRdtext then go to UsrRptComFilter1 for display, and the toolbar is switched so Refresh is
' hidden and every other captioned item is shown. Option Compare Text makes each = string
' comparison below case-insensitive, including the caption, option-label and data-source checks.
Option Compare Text

Imports LdSchil
Imports ClientLogic
Imports TORVEDOR.PublicClass
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmComRpt_new
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Selects the query Refresh builds; an index with no matching Case leaves pcSql as a single
    ''' space.
    ''' </summary>
    Public Property pnMenuIndex As Integer
    ''' <summary>
    ''' Filled by ExecSql: a first character of "X" counts as success, otherwise the text from index
    ''' 3 on is shown to the user.
    ''' </summary>
    Dim pcErrMsg As String
    ''' <summary>
    ''' Assigned only for menu indices 5 and 20, so other indices pass on whatever value an earlier
    ''' refresh left, or Nothing.
    ''' </summary>
    Dim pcRdtext As String


#Region "Refresh"
    Private Sub Refresh()
        ' The wait form is closed after the toolbar update below, or before any earlier exit.
        WaitForm.Instance("Fetching data..., Please wait...", Me) = True
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, barbtndtl)
        Dim pcSql As String = " "
        Dim lcTable As New DataTable
        Dim lcT As Object
        Try
            pcSql = " "
            ' Both dates are quoted once here and reused by every Case, so a ' in the picker text
            ' reaches the SQL as '' inside the literal.
            Dim lcFromDate As String = SqlQuote(ddpFromdate.Text)
            Dim lcToDate As String = SqlQuote(ddpTodate.Text)
            Select Case pnMenuIndex
                Case 1
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"
                Case 2
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"
                Case 3
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"
                Case 4
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"

                Case 5
                    ' For index 5 the radio choice only sets the label; the call carries just the
                    ' two dates, without the two trailing empty arguments the other cases add.
                    If rdoptionInward.SelectedIndex = 0 Then
                        pcRdtext = "Yarn Inward"
                    Else : pcRdtext = "Fabric Inward"
                    End If

                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"

                Case 6
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"
                Case 7
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"

                Case 8
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"

                Case 9
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"

                Case 10
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"
                Case 15
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"
                Case 16
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"
                Case 17
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"
                Case 18
                    ' Index 18 ignores the pickers and sends empty strings for both dates.
                    pcSql = pcSql + "USP_STKRPTBETWEEN '',''"
                    pcSql = pcSql + " , '' , ''"
                Case 19
                    pcSql = pcSql + "USP_STKRPTBETWEEN '" + lcFromDate + "','" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"

                Case 20
                    ' The label decides the procedure: index 0 runs the yarn procedure, any other
                    ' index the fabric one.
                    If rdoption.SelectedIndex = 0 Then
                        pcRdtext = "Yarn Inward"
                    Else
                        pcRdtext = "Fabric Inward"
                    End If
                    If pcRdtext = "Fabric Inward" Then
                        pcSql = pcSql + "USP_STKRPTBETWEENFABRIC '" + lcFromDate + "','" + lcToDate + "'"
                        pcSql = pcSql + " , '' , ''"
                    Else
                        pcSql = pcSql + "USP_STKRPTBETWEENyarn '" + lcFromDate + "','" + lcToDate + "'"
                        pcSql = pcSql + " , '' , ''"
                    End If

                Case 42
                    pcSql = pcSql + " Select distinct grn_no,POD_LONGDESC,MRR_LS_AMT,MRR_CGST_AMT,MRR_SGST_AMT,MRR_IGST_AMT,MRR_TOT_AMT,MRR_TOT_OTH"
                    pcSql = pcSql + " from (Select distinct grn_no,pod_code,POD_LONGDESC,MRR_LS_AMT,MRR_CGST_AMT,MRR_SGST_AMT,MRR_IGST_AMT"
                    pcSql = pcSql + " ,MRR_TOT_AMT,MRR_TOT_OTH from (Select distinct grn_no,pod_code,POD_LONGDESC,cast(MRR_LS_AMT as numeric(10,0)) as MRR_LS_AMT,cast(MRR_CGST_AMT as numeric(10,0)) as MRR_CGST_AMT,cast(MRR_SGST_AMT as numeric(10,0)) as MRR_SGST_AMT"
                    pcSql = pcSql + " ,cast(MRR_IGST_AMT as numeric(10,0)) as MRR_IGST_AMT"
                    pcSql = pcSql + " ,cast(MRR_TOT_AMT as numeric(10,0)) as MRR_TOT_AMT,cast(MRR_TOT_OTH as numeric(10,0)) as MRR_TOT_OTH"
                    pcSql = pcSql + " from (Select  distinct I.grn_no,GRNSDET.pod_code,POD_LONGDESC,MRR_LS_AMT,MRR_CGST_AMT,MRR_SGST_AMT"
                    pcSql = pcSql + " ,MRR_IGST_AMT"
                    pcSql = pcSql + " ,MRR_TOT_AMT,MRR_TOT_OTH from T_mrr M inner join T_mrr_gst_tax MC "
                Case 11
                Case 12
                Case 13
                Case 14
                Case 46
                    ' The from date goes in the first argument and the to date in the fourth, with
                    ' empty strings in the others.
                    pcSql = pcSql + "exec SP_GetFabricInward"
                    pcSql = pcSql + " '" + lcFromDate + "',''"
                    pcSql = pcSql + ",'', '" + lcToDate + "'"
                    pcSql = pcSql + " , '' , ''"
            End Select
            ' Only for this data source is a random suffix added and the SQL encrypted before
            ' execution.
            If G_pcConDatasource = "VERISONTEST" Then
                Dim lbRnd(3) As Byte
                Using lcRng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                    lcRng.GetBytes(lbRnd)
                End Using
                ' Four random bytes form a UInt32; shifting right by 8 keeps 24 bits, and dividing
                ' by 2^24 gives a value in [0, 1). For example 0x80000000 >> 8 = 8388608, and
                ' 8388608 / 16777216 = 0.5, stored as "0.5".
                G_pcRndKey = CStr(CSng((BitConverter.ToUInt32(lbRnd, 0) >> 8) / 16777216.0))
                pcSql = pcSql + " " + G_pcRndKey
                CCMService.Common.Logger.WriteLog(LogCategory.Information, "EncryptedSql " & pcSql)
                ' Encryption happens after the suffix is appended, so the random value travels
                ' inside the encrypted text, while G_pcRndKey keeps the plain value.
                pcSql = CCMService.Common.CommonCryptoEngine.EncryptSql(pcSql, "YOUR_SQL_ENCRYPTION_KEY")
                CCMService.Common.Logger.WriteLog(LogCategory.Information, "EncryptedSql " & pcSql)
            End If
            lcTable = ExecSql(pcSql, pcCon, G_pcConProvider, G_pcConParams(0), pcErrMsg, G_pcConDatasource)
            ' An empty or Nothing pcErrMsg makes Substring throw, which lands in the Catch below.
            If pcErrMsg.Substring(0, 1) <> "X" Then
                WaitForm.Instance("Fetching data..., Please wait...", Nothing) = False
                XtraMessageBox.Show(Me, pcErrMsg.Substring(3), "Attention - " & Me.Text, MessageBoxButtons.OK)
                Cursor = Cursors.Arrow : Exit Sub
            End If
            ' An empty result returns focus to the from-date picker, so the user can change the
            ' range and refresh again.
            If lcTable.Rows.Count = 0 Then
                WaitForm.Instance("Fetching data..., Please wait...", Nothing) = False
                Dim pdResult As DialogResult = XtraMessageBox.Show(Me, "No data available in database", "Attention - " & Me.Text, MessageBoxButtons.OK)
                ddpFromdate.Focus()
                Cursor = Cursors.Arrow : Exit Sub
            Else
                With UsrRptComFilter1
                    .pcRptFromDate = ddpFromdate.Text
                    .pcRptToDate = ddpTodate.Text
                    .pcRptOption = Me.Text
                    .pcRdtext = pcRdtext
                    ' UsrRptComFilter1 receives the raw picker text, not the quoted values used in
                    ' the SQL.
                    .display_scr(-1)
                End With
            End If

            ' lcT is Object, so Caption and Visible are resolved late; items with blank captions
            ' keep their current visibility.
            For Each lcT In BarManagerRptAll.Items
                If Not lcT.Caption.Trim = "" Then
                    If lcT.Caption = "Refresh" Then
                        lcT.Visible = False

                    Else
                        lcT.Visible = True

                    End If
                    lcT.Caption = lcT.Caption
                End If
            Next

            ' The wait form is closed before gf_SetRptMenu runs, so that call happens with the
            ' wait form already gone.
            WaitForm.Instance("Fetching data..., Please wait...", Nothing) = False
            gf_SetRptMenu()
        Catch ex As Exception
            ' Any exception, including one from ExecSql or the display control, closes the wait
            ' form and reports through gf_ErrorMsg instead of propagating.
            WaitForm.Instance("Fetching data..., Please wait...", Nothing) = False
            gf_ErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a '...' SQL literal, e.g. O'Neil becomes
    ''' O''Neil; Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlQuote(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Replace("'", "''")
    End Function
#End Region

End Class
