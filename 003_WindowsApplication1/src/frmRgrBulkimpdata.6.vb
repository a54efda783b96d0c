' Runs a bulk import screen. A toolbar handler opens a file, starts ImportProcess on a background
' thread, previews rows in the grid, or closes the form. impdata reads the status text held in
' Filename, sets Trec and the chart, and enables Preview. Picking a bulk option loads the master
' lookup through ScreenEvent, and the hyperlink uses the chosen master to build a dealer query
' that fills the grid. Filename, head, Trec and thread1 are shared by these handlers.
Option Compare Text
Imports WindowsApplication1.clientlevel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors

Partial Public Class frmRgrBulkimpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When impdata runs, this is read as a status string: a leading "OK" marks success followed by
    ''' pipe-separated counts, and any other text is shown from its third character on.
    ''' </summary>
    Private Filename As String
    Private head As String
    ''' <summary>
    ''' Record count taken from the second pipe field, or 0 when that field is not positive; it
    ''' feeds the chart's first bar and gates the Preview button.
    ''' </summary>
    Private Trec As Int64
    Private Adata As ArrayList
    Dim thread1 As Threading.Thread
    Dim BackgroundTh As Threading.Thread
    ''' <summary>
    ''' Set True only when the user confirms closing through the toolbar's close item.
    ''' </summary>
    Dim Onclose As Boolean
    Dim _exp As TORVEDOR.clsImportExport


    ''' <summary>
    ''' Hides the loading indicator, shows any message carried in Filename, then publishes Trec to
    ''' the labels and chart; any exception is written to the error log rather than raised.
    ''' </summary>
    Private Sub impdata()

        Dim i, j As Integer
        Dim x As Double

        Dim y As Double

        Try
            BackgroundTh = Nothing
            picedit.Visible = False
            lblLoading.Visible = False

            ' For a non-OK status the text after the first two characters is shown, so "ERFile
            ' missing" displays "File missing".
            If UCase(Mid(Filename, 1, 2)) <> "OK" Then
                Dim res As DialogResult = XtraMessageBox.Show(Me, Mid(Trim(Filename), 3), "Import - " + Me.Text)
            End If

            If UCase(Mid(Filename, 1, 2)) = "OK" Then
                ' i is the first "|" at or after position 4 and j the next one; for "OK:12|10|"
                ' i=6 and j=9, giving x=12 and y=10, because Val stops reading at the first "|".
                i = InStr(4, Filename, "|")
                j = InStr(i + 1, Filename, "|")

                x = Val(Mid(Filename, 4, i - 1))
                y = Val(Mid(Filename, i + 1, j - 1))


                ' A positive second count becomes Trec; otherwise a zero first count means nothing
                ' to import, any other value shows the text from the sixth character, and Trec is
                ' reset to 0.
                If y > 0 Then
                    Trec = y
                    lblTrecno.Text = Trec
                Else
                    If x = 0 Then
                        MsgBox("No records found to import.", MsgBoxStyle.Information, "APPLICATION SECURITY")
                    Else
                        MsgBox(RTrim(Mid(Filename, 6, Len(Filename) - 5)), MsgBoxStyle.Information, "CHEN-OP")
                    End If
                    Trec = 0
                    lblTRec.Text = Trec
                    lblTrecno.Text = Trec
                End If

            End If

            ChartBar.Visible = True

            ' Only the label wording depends on success; the first bar always shows Trec and the
            ' other two bars are reset to 0.
            If UCase(Mid(Filename, 1, 2)) = "OK" Then
                lblTRec.Text = "Total Records Imported"
                ChartBar.Series(0).Points(0).Values(0) = Trec
            Else
                lblTRec.Text = "Total Records"
                ChartBar.Series(0).Points(0).Values(0) = Trec
            End If
            ChartBar.Series(0).Points(1).Values(0) = 0
            ChartBar.Series(0).Points(2).Values(0) = 0
            ChartBar.RefreshData()

            ' Preview is enabled only when head is non-empty and at least one record was counted;
            ' with Option Compare Text the caption match ignores case.
            If head <> "" And Trec > 0 Then
                For Each BarItemCh In BarManagerImpdata.Items
                    If Not BarItemCh.Caption.Trim = "" Then
                        If BarItemCh.Caption = "Preview" Then
                            BarItemCh.Enabled = True
                        End If
                    End If
                Next

            End If
        Catch Exp As System.Exception
            Call LMInsert_ErrorLog(Exp, Me)
        End Try
    End Sub

    Private Sub fill_Grid()
        Try
            Call LMFill_grid(grVwMain, Me, True, Nothing, Nothing, False, False, False)

        Catch Exp As System.Exception
            Call LMInsert_ErrorLog(Exp, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Builds VBA macro text that formats row Adata.Count (bold and colour index 4 in columns 1 and
    ''' 2, right-aligned column 1) and bolds and right-aligns row 1 across the grid's visible
    ''' columns. With 25 entries and 6 visible columns it targets row 25 and Cells(1,1) to
    ''' Cells(1,6). Adata must be set first.
    ''' </summary>
    Public Function GetExcelCode() As String
        Dim VBACode As String

        VBACode = ""

        VBACode += "Sub CreateAndClickButton()" + vbNewLine + "  Dim ws As Worksheet" + vbNewLine + "  Set ws = ActiveWorkbook.ActiveSheet" + vbNewLine
        VBACode = VBACode + "  ws.Cells(" + CStr(Adata.Count) + ", 1).Font.Bold = True" + vbNewLine
        VBACode = VBACode + "  ws.Cells(" + CStr(Adata.Count) + ", 1).Interior.ColorIndex = 4" + vbNewLine
        VBACode = VBACode + "  ws.Cells(" + CStr(Adata.Count) + ", 1).HorizontalAlignment = xlRight" + vbNewLine
        VBACode = VBACode + "  ws.Cells(" + CStr(Adata.Count) + ", 2).Font.Bold = True" + vbNewLine
        VBACode = VBACode + "  ws.Cells(" + CStr(Adata.Count) + ", 2).Interior.ColorIndex = 4" + vbNewLine
        VBACode += "           " + vbNewLine
        VBACode += "           " + vbNewLine
        VBACode = VBACode + "  ws.Range(ws.Cells(1, 1), ws.Cells(1, " + CStr(grVwMain.VisibleColumns.Count) + ")).Font.Bold = True" + vbNewLine
        VBACode = VBACode + "  ws.Range(ws.Cells(1, 1), ws.Cells(1, " + CStr(grVwMain.VisibleColumns.Count) + ")).HorizontalAlignment = xlRight" + vbNewLine
        VBACode += "End Sub" + vbNewLine

        Return VBACode

    End Function

    ''' <summary>
    ''' Dispatches on the clicked item's ImageIndex: 3 closes, 0 opens a file, 1 imports, 2 previews
    ''' and 4 does nothing.
    ''' </summary>
    Private Sub BarManagerImpdata_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerImpdata.ItemClick
        Dim frm As frmMenu
        Try
            '*****CLOSE BUTTON
            If e.Item.ImageIndex = 3 Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close the Reports?", "Import - " + Me.Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    ' Re-enables the menu entry so the import screen can be opened again once this
                    ' form closes.
                    frm = frmMenu
                    frm.mnuDalvezoBulkImp.Enabled = True
                    frm = Nothing
                    Onclose = True
                    Me.Close()
                End If

            ElseIf e.Item.ImageIndex = 0 Then
                '*****OPEN BUTTON
                Call OpenFile()

            ElseIf e.Item.ImageIndex = 1 Then
                '*****IMPORT BUTTON
                For Each BarItemCh In BarManagerImpdata.Items

                    If Not BarItemCh.Caption.Trim = "" Then
                        If BarItemCh.Caption = "Cancel" Then
                            BarItemCh.Enabled = True
                        Else
                            BarItemCh.Enabled = False
                        End If
                    End If
                Next
                lblLoading.Text = "Loading"
                picedit.Visible = True
                lblLoading.Visible = True
                e.Item.Enabled = False
                ' A background thread keeps the form responsive and does not keep the process
                ' alive on exit.
                thread1 = New Threading.Thread(AddressOf ImportProcess)
                thread1.IsBackground = True
                thread1.Start()

            ElseIf e.Item.ImageIndex = 2 Then
                '*****PREVIEW BUTTION
                If grVwMain.RowCount <= 0 Then
                    Dim res As DialogResult = XtraMessageBox.Show(Me, "No Records to Show.", "Import - " + Me.Text)
                    Exit Sub
                Else
                    fill_Grid()
                End If

            ElseIf e.Item.ImageIndex = 4 Then


            End If
        Catch Exp As System.Exception
            ' On failure, an import thread that is neither Stopped nor Aborted is aborted and its
            ' reference cleared before logging.
            If thread1 IsNot Nothing AndAlso thread1.ThreadState <> System.Threading.ThreadState.Aborted Then
                If Not (thread1.ThreadState = System.Threading.ThreadState.Stopped) Then
                    thread1.Abort()
                    thread1 = Nothing
                End If
            End If
            Call LMInsert_ErrorLog(Exp, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Sends frmMenu's logo and motto controls behind when this form is maximized and brings them
    ''' forward when it is normal or minimized.
    ''' </summary>
    Private Sub Form_sizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        Else
            If Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                    .PicApexLogo.BringToFront()
                    .PnlCntrApexlogo.BringToFront()
                    .PnlApexMoto.BringToFront()
                    .lblapexMoto.BringToFront()
                End With
            End If
        End If
    End Sub

    Private Sub hylnkBankMaster_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles hylnkBankMaster.OpenLink
        Dim strsql As String

        ' Requires a master to be selected; the dealer query from Fetch_Dealer_Master is run
        ' against Masterdatabase and its rows loaded into the grid.
        If leMaster.Text.Trim <> "" Then
            strsql = Fetch_Dealer_Master()
            Dim dt As New DataTable
            dt = Add_DataTable(strsql, Masterdatabase)
            LMFill_grid(dt, Me, True, Nothing, Nothing, False, True, False)
        Else
            ShowMsgBox("Please select a master first.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Exit Sub
        End If


    End Sub

#Region "cmbBulkOption_Validated"
    ''' <summary>
    ''' The screen id is the selected index plus one, so the third item gives 3. When
    ''' gblBankPrefix(16) is not "'CALLARIA'", "RE-AGEING" maps to 26 and "WRite Off" to 27,
    ''' compared without regard to case.
    ''' </summary>
    Private Sub cmbBulkOption_Validated(sender As Object, e As EventArgs) Handles cmbBulkOption.Validated
        Dim locId As Integer
        Dim locText As String = ""

        locId = cmbBulkOption.SelectedIndex + 1
        locText = cmbBulkOption.SelectedText.Trim()

        If gblBankPrefix(16) <> "'CALLARIA'" Then

            If cmbBulkOption.Text = "RE-AGEING" Then
                locId = 26
            ElseIf cmbBulkOption.Text = "WRite Off" Then
                locId = 27
            End If
            ScreenEvent(locId)
        Else
            ScreenEvent(locId)
        End If

    End Sub

    Private Sub cmbBulkOption_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbBulkOption.Validating

        ' The firm lookup and its label are shown only for FORCELOAN; Validating fires before
        ' Validated, so visibility is set before the master list reloads.
        If cmbBulkOption.Text.Trim = "FORCELOAN" Then
            lefirm.Visible = True
            lblFirm.Visible = True

        Else
            lefirm.Visible = False
            lblFirm.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Passes "1" and the selected master's code to DataSet_Filter1 for SP_GET_DEALERCODE; the
    ''' returned object is used as SQL text by the caller.
    ''' </summary>
    Private Function Fetch_Dealer_Master() As String
        Dim strBank_Code As String

        strBank_Code = leMaster.Text.Trim

        Dim arrparm As New ArrayList
        Dim DataObj As Object
        With arrparm
            .Add("1")
            .Add("StrBank_Code:" + strBank_Code)
        End With

        DataObj = DataSet_Filter1("SP_GET_DEALERCODE", arrparm, dbConn, gblSchema, gblPRJ_dbn(0), 1)

        ' For this database type a random value from Rnd() is stored in gblRandomKey, appended to
        ' the query and the whole text encrypted, with the query logged before and after.
        If Masterdatabase = "<DB_TYPE>" Then
            gblRandomKey = CStr(Rnd())
            DataObj = DataObj & ("<NONCE_SEPARATOR>" + gblRandomKey)
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query before encryption: " & DataObj)
            DataObj = CCMService.Common.CommonCryptoEngine.EncryptSql(CStr(DataObj), "<SQL_ENCRYPTION_KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query after encryption: " & DataObj)
        End If

        Return DataObj

    End Function

    Private Function ScreenEvent(ByVal intScreenId As Integer) As String
        Dim strResult As String
        Dim strSql As String = ""
        Dim strError As String = ""

        ' Clearing source and columns first means the DataSource check below always passes and the
        ' DESCRIPTION column is not added twice on repeated validation.
        leMaster.Properties.DataSource = Nothing
        leMaster.Properties.Columns.Clear()
        Try
            With leMaster
                If .Properties.DataSource Is Nothing Then
                    ' The lookup's SQL comes from _exp using the user id, mode 3 and the screen
                    ' id, and its DefaultView is bound with DESCRIPTION as the displayed member.
                    strSql = _exp.getRgrbulkimpdata(gblUserId, 3, CStr(intScreenId), Masterdatabase)
                    .Properties.DataSource = Fill_DataTable(strSql, dbConn, gblSchema, gblPRJ_dbn(0), strError, Masterdatabase).DefaultView
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DESCRIPTION", 20, "DESCRIPTION"))
                    .Properties.DisplayMember = "DESCRIPTION"
                End If
            End With
        Catch Exp As System.Exception
            Call LMInsert_ErrorLog(Exp, Me)
        End Try

        Return strResult
    End Function

#End Region

End Class
