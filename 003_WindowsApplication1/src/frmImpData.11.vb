' Drives a data-import form: a toolbar dispatches on the clicked item's image index to close the
' form, open column mapping, start the import on a background thread, run a follow-up step, or
' fetch spreadsheet data. The field m_in_process holds a process code that decides which inputs
' must be filled before importing and which follow-up runs afterwards. creatediment reads the
' result text in cError, hides the busy indicator, and shows the record count on a label and a bar
' chart. It re-enables the follow-up item once records exist. Option Compare Text makes the string
' comparisons and InStr searches here case-insensitive, including the process-code checks.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors


Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Process code compared against fixed codes such as CDCCHGVAR, ImpVacct, CDCCONFCALL and
    ''' CDCPIN to pick the validation and follow-up steps.
    ''' </summary>
    Dim m_in_process As String
    ''' <summary>
    ''' Result text read by creatediment: a leading NO means slash-separated numbers follow from
    ''' position 4, and anything else is shown as a message from its third character on.
    ''' </summary>
    Dim cError As String
    Dim cImp As String
    ''' <summary>
    ''' Record count parsed from cError; a positive value drives the chart and enables the follow-up
    ''' toolbar item.
    ''' </summary>
    Dim iRec As Int64
    Dim cArrimp As ArrayList
    ''' <summary>
    ''' Holds the thread running ProcessData, started by the image-index 1 toolbar item.
    ''' </summary>
    Dim td As System.Threading.Thread
    Dim tdrpt As Thread
    ''' <summary>
    ''' Set to True when the form is closed from the toolbar.
    ''' </summary>
    Dim frmreload As Boolean
    Dim gstatus As String
    Dim frmClose As Boolean


    ''' <summary>
    ''' Clears tdrpt and hides the loading picture and label that were shown when the import thread
    ''' started, then reports the outcome held in cError.
    ''' </summary>
    Private Sub creatediment()
        Try
            tdrpt = Nothing
            picedit.Visible = False
            lblLoading.Visible = False
            ' Any result not starting with NO is treated as a message, and its first two
            ' characters are dropped before display.
            If UCase(Mid(cError, 1, 2)) <> "NO" Then
                Dim dlg As DialogResult = XtraMessageBox.Show(Me, Mid(Trim(cError), 3), gVSTR + Me.Text)
            End If
            If UCase(Mid(cError, 1, 2)) = "NO" Then
                Dim nPos1 As Integer
                Dim nPos2 As Integer
                Dim nn11 As Double = 0
                Dim nn12 As Double = 0

                ' Worked example: for "NO 12/340/" the first slash is at 6 and the second at 10.
                ' This gives nn11 = Val("12/34") = 12 and nn12 = Val("340/") = 340. Val stops at
                ' the slash, so the over-long Mid lengths do no harm. Both slashes are expected,
                ' because a missing first slash gives Mid a negative length, which throws and
                ' lands in the Catch.
                nPos1 = InStr(4, cError, "/")
                nPos2 = InStr(nPos1 + 1, cError, "/")
                nn11 = Val(Mid(cError, 4, nPos1 - 1))
                nn12 = Val(Mid(cError, nPos1 + 1, nPos2 - 1))
                ' The second number is taken as the record count, and the record-number label is
                ' left untouched for the three codes listed.
                If nn12 > 0 Then
                    iRec = CLng(nn12)

                    If Me.m_in_process <> "CDCCHGVAR" And Me.m_in_process <> "DpCmAsets" And Me.m_in_process <> "ImpVacct" Then
                        lblTrecno.Text = iRec
                    End If
                Else

                    ' With no records, a first number of zero is reported as an empty file.
                    ' Otherwise the text from the sixth character on is shown, and the count and
                    ' both labels are reset to zero.
                    If nn11 = 0 Then
                        Dim Ans13 As MsgBoxResult = MsgBox("File is Emply...", MsgBoxStyle.Information, "Data Import")

                    Else
                        Dim ans11 As MsgBoxResult = MsgBox(RTrim(Mid(cError, 6, Len(cError) - 5)), MsgBoxStyle.Information, gVSTR)
                    End If

                    iRec = 0
                    Me.lblTRec.Text = iRec
                    Me.lblTrecno.Text = iRec
                End If
            End If
            ' Point 0 of the first series shows the record total, while points 1 and 2 are reset
            ' to zero before RefreshData redraws the chart.
            ChartBar.Visible = True
            If UCase(Mid(cError, 1, 2)) = "NO" Then
                Me.lblTRec.Text = "Total Record : "
                Me.ChartBar.Series(0).Points(0).Values(0) = iRec
            Else
                Me.lblTRec.Text = "Total Record : 0"
                Me.ChartBar.Series(0).Points(0).Values(0) = iRec
            End If
            Me.ChartBar.Series(0).Points(1).Values(0) = 0
            Me.ChartBar.Series(0).Points(2).Values(0) = 0
            Me.ChartBar.RefreshData()


            ' The follow-up item (image index 2, which calls RunTaskAfterImport) is re-enabled
            ' only when cImp is non-empty and at least one record was counted. ImageIndex is an
            ' integer, so its text is never empty, and the comparison with "2" converts the
            ' string.
            If (cImp <> "" And iRec > 0) Then
                For Each item In BarManagerImpdata.Items
                    If Not item.ImageIndex.ToString = "" Then
                        If item.ImageIndex = "2" Then
                            item.Enabled = True
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Follow-up step after an import: CDCCHGVAR runs UpdateChargeVariation, and every other code
    ''' refreshes grVwMain through ViewGridWithProgressBar.
    ''' </summary>
    Private Sub RunTaskAfterImport()
        Try
            If m_in_process = "CDCCHGVAR" Then
                UpdateChargeVariation()
            Else
                ViewGridWithProgressBar(grVwMain, Me, True, Nothing, Nothing, False, False, False)
            End If

        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub

    '**GetExcelCode      :Function To Return Smart Code (IN XML)
    Public Function GetExcelCode() As String

        ' Builds an XML string with two Table elements. The first lists required Select rules
        ' whose Match entries are alternative header texts, and targets Import_data; the second
        ' targets Temp_Import_data. Every IndexColumn carries cArrimp.Count, so cArrimp must be
        ' set before this is called, and each ExportField carries the number of visible grid
        ' columns.
        GetExcelCode = ""

        GetExcelCode = GetExcelCode & "<DataSet><Table>" 'First Table

        GetExcelCode = GetExcelCode & "<Select required=""true"" columnheading=""Left"" IndexColumn=""" & cArrimp.Count & """><Match>CM Reference No</Match><Match>CMRefNo</Match></Select>"

        GetExcelCode = GetExcelCode & "<Select required=""true"" columnheading=""Left"" IndexColumn=""" & cArrimp.Count & """><Match>CM Code</Match><Match>CM Reference No</Match></Select>"

        GetExcelCode = GetExcelCode & "<Select required=""true"" columnheading=""Left"" IndexColumn=""" & cArrimp.Count & """><Match>DPCode</Match><Match>DP Code</Match></Select>"

        GetExcelCode = GetExcelCode & "<Select required=""true"" columnheading=""Left"" IndexColumn=""" & cArrimp.Count & """><Match>CMplace</Match></Select>"

        GetExcelCode = GetExcelCode & "<Select required=""true"" columnheading=""Left"" IndexColumn=""" & cArrimp.Count & """><Match>CMplace</Match></Select>"

        GetExcelCode = GetExcelCode & "<TableList>Import_data</TableList>"
        GetExcelCode = GetExcelCode & "<TableList>Import_data</TableList>"
        ' Closes the first table and opens the second one within the same concatenation.
        GetExcelCode = GetExcelCode & "<Field ExportField=""" & grVwMain.VisibleColumns.Count & """>Import_data</Field></Table><Table><TableList>Temp_Import_data</TableList>" 'Second Table
        GetExcelCode = GetExcelCode & "<Field ExportField=""" & grVwMain.VisibleColumns.Count & """>Temp_Import_data</Field>"

        GetExcelCode = GetExcelCode & "</Table></DataSet>"
    End Function

    ''' <summary>
    ''' Toolbar dispatcher keyed on the clicked item's image index: 3 closes, 0 opens mapping, 1
    ''' starts the import, 2 runs the follow-up, and 4 fetches spreadsheet data.
    ''' </summary>
    Private Sub BarManagerImpdata_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerImpdata.ItemClick
        Try
            If e.Item.ImageIndex = 3 Then
                Dim dlg As DialogResult = XtraMessageBox.Show("Do You Want Close Data Upload ?", gVSTR & Me.Text, MessageBoxButtons.YesNo)
                If dlg = Windows.Forms.DialogResult.Yes Then
                    ' After confirmation, the import menu entries on frmMenu are enabled again
                    ' before the form goes away.
                    Me.frmClose = True
                    With frmMenu
                        .mnuBank.Enabled = True
                        .mnuNsdlImpMaster.Enabled = True
                        .mnuPOALink.Enabled = True
                        .mnuImoDPE4.Enabled = True
                        .mnuImpDPA5.Enabled = True
                        .mnuImpdpb9.Enabled = True
                        .mnuMasterPOADPE4.Enabled = True
                        .mnuMasterPOADPA5.Enabled = True
                        .mnuCDSLImpBank.Enabled = True
                        .mnuNsdlImpMaster.Enabled = True
                        .mnucompparameter.Enabled = True
                        .mnCompany.Enabled = True
                        .mnumandatory.Enabled = True
                        .mnuResetDisplay.Enabled = True
                        .mnuCDSLImpPin.Enabled = True
                        .mnuImpLDclosure.Enabled = True
                        .mnuImportDebarred.Enabled = True
                        .MnuCDSLChargesVar.Enabled = True
                        .mnuImpNSDlChg.Enabled = True
                        .mnuBulkDealerCodeImport.Enabled = True
                        .mnuUCCResponseImport.Enabled = True
                        .mnuBulkTerminalUp.Enabled = True
                        .mnuDPS9ClientImport.Enabled = True
                        .mnuimpcdslcd11.Enabled = True
                        .mnuNSDLClientImport.Enabled = True
                        .mnuFatcaPoaGurImport.Enabled = True
                        .mnubulkuserdefinedimport.Enabled = True
                        .mnuBulkCallconfirmation.Enabled = True
                        .mnuIMPKRA.Enabled = True
                        .mnuimpInstaBOID.Enabled = True
                        .mnucvlkradetails.Enabled = True
                        .mnuimputi90fieldsdata.Enabled = True
                        .mnuimputiAUMFile.Enabled = True
                        .mnuimputicdddata.Enabled = True
                        .mnuImportBulkUID.Enabled = True
                        .mnuImpUTIuidFile.Enabled = True
                        .mnuPANReconciliation.Enabled = True
                        .mnuImpUTIBulkDematPOA.Enabled = True
                        .mnuImpNACHResponse.Enabled = True
                        .mnuDPSchemeDetails.Enabled = True
                        .mnuImpStampDutyDetails.Enabled = True
                        .mnuKRAstatusUpdate.Enabled = True
                        .mnuUCCmismatch.Enabled = True
                        .mnuImpUTIRelIDBankFile.Enabled = True
                        .mnuimpNSDLCorporateSign.Enabled = True
                        .mnuNachImp.Enabled = True
                        .mnuCombranchchange.Enabled = True
                        .mnuBulkComBranchChange.Enabled = True
                        .mnuCKYCDataMod.Enabled = True
                        .mnuCIPImport.Enabled = True
                        .mnuNSDLBOIDimport.Enabled = True
                        .mnuMarkUnmarkMinBroke.Enabled = True
                        .mnuecsimport.Enabled = True


                    End With
                    ' Clears the status and batch number and closes the shared gDataAccess.gcConn
                    ' connection before the form is disposed and closed.
                    Me.gstatus = ""
                    Me.lebatchno.Text = ""
                    gDataAccess.gcConn.Close()
                    Me.frmreload = True
                    ' frmClose was set to True just above, so Dispose receives True.
                    Me.Dispose(Me.frmClose)
                    MyBase.Close()

                End If
            ElseIf e.Item.ImageIndex = 0 Then
                btnMapping_Click()
            ElseIf e.Item.ImageIndex = 1 Then
                ' Each process code requires its own input before the import may start; an empty
                ' one shows a message, moves focus to that control and stops.
                If Me.m_in_process = "CDCCHGVAR" Or Me.m_in_process = "NSDLCHGVAR" Then
                    If Me.ledpcode.Text = "" Then
                        Dim dlg As DialogResult = XtraMessageBox.Show("DP Name Cant't Be Blank...", "Data Import")
                        Dim bFocus As Boolean = Me.ledpcode.Focus()
                        Exit Sub
                    End If
                ElseIf Me.m_in_process = "ImpVacct" Then
                    If Me.lefirm.Text = "" Then
                        Dim dlg As DialogResult = XtraMessageBox.Show("Exchange Can't Blank", gVSTR)
                        Me.lefirm.Focus()
                        Exit Sub
                    End If
                    If Me.leexchange.Text = "" Then
                        Dim dlg As DialogResult = XtraMessageBox.Show("Segment Can't Blank", gVSTR)
                        Dim bFocus As Boolean = Me.leexchange.Focus()
                        Exit Sub
                    End If
                ElseIf Me.m_in_process = "CDCCONFCALL" Then
                    If Me.cmbCallConfirmation.Text = "" Then
                        Dim dlg As DialogResult = XtraMessageBox.Show("Call Confirmation Can't Blank", gVSTR)
                        Dim bFocus As Boolean = Me.cmbCallConfirmation.Focus()
                        Exit Sub
                    End If
                ElseIf m_in_process = "CDCPIN" Then
                    If lefirm.Text = "" Then
                        Dim dlg As DialogResult = XtraMessageBox.Show(Me, "Firm Can't Be Blank...", gVSTR, MessageBoxButtons.OK)
                        Dim bFocus As Boolean = Me.lefirm.Focus()
                        Exit Sub
                    End If
                End If
                ' Every toolbar item is disabled except those with image index 1, and the clicked
                ' item is then disabled as well, so the import cannot be started twice while it
                ' runs.
                For Each item In BarManagerImpdata.Items
                    If Not item.ImageIndex.ToString = "" Then
                        If item.ImageIndex = 1 Then
                            item.Enabled = True
                        Else
                            item.Enabled = False
                        End If

                    End If
                Next
                ' The loading picture and label shown here are hidden again by creatediment.
                Me.lblLoading.Text = "Processing...Please Wait..."
                picedit.Visible = True
                lblLoading.Visible = True
                e.Item.Enabled = False
                ' ProcessData runs on a separate thread so the form stays responsive, and the
                ' handler returns right after starting it.
                td = New System.Threading.Thread(AddressOf ProcessData)
                td.Start()
            ElseIf e.Item.ImageIndex = 2 Then
                ' Except for CDCCHGVAR, whose follow-up is UpdateChargeVariation, the follow-up
                ' requires at least one row in grVwMain.
                If m_in_process <> "CDCCHGVAR" Then
                    If grVwMain.RowCount <= 0 Then
                        Dim dlg As DialogResult = XtraMessageBox.Show(Me, "No Records Imported...", gVSTR & Me.Text)
                        Exit Sub
                    End If
                End If
                RunTaskAfterImport()
            ElseIf e.Item.ImageIndex = 4 Then
                GetExcelImportData()
            End If
        Catch ex As Exception
            ' Any exception from a branch is passed to ErrorFound along with this form.
            ErrorFound(ex, Me)
        End Try
    End Sub


End Class
