' Handles every toolbar click on the data-export form by dispatching on the clicked item's name:
' go back, export the grid, run one of two mapping actions, or quit. Because Option Compare Text
' makes every string comparison and Select Case on CallingForm case-insensitive,
' "FrmexpmfholdingNew" and "frmexpmfholdingnew" name the same caller. The export path runs in a
' fixed order: selection and required-file checks, then either an immediate Excel export followed
' by a Save dialog that copies the file, or a Yes/No prompt that starts showGridValues on a new
' thread. Shared state such as CallingForm, ExportFolder, ExportFileName, StopExport and
' ExportThread links this handler to the rest of the form.
Option Compare Text

Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports LdSchil

Imports System.Threading

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any exception raised on this thread in any branch goes to showErr; exceptions inside the
    ''' showGridValues threads started here are not caught by this Try.
    ''' </summary>
    Private Sub BarManagerExpData_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerExpData.ItemClick
        Try
            Select Case e.Item.Name

                Case BarBtnBack.Name
                    Call BarBtnBack_Click()
                Case btnexpcsv.Name
                    ' For these callers, at least one row must be ticked in the Select column
                    ' unless Select All is checked; otherwise the export stops with a message.
                    If CallingForm = "frmCDSLBackOfficeMaster" Or CallingForm = "frmrmscreen" Or CallingForm = "frmexpFTInew" Or CallingForm = "frmexpmfholdingadvance" Or CallingForm = "FrmClientScreen" Or CallingForm = "FrmexpmfholdingNew" Then
                        ' Committing the active cell editor first puts a checkbox the user just
                        ' clicked into the row data before the rows are scanned.
                        grVwMain.CloseEditor()
                        Dim lr As Boolean = grVwMain.ValidateEditor()
                        If chkSelectAll.Checked = False Then
                            Dim l1 As Int32 = 0
                            ' The scan does not stop at the first ticked row; l1 stays 1 once any
                            ' row has Select = 1.
                            For i1 As Int32 = 0 To grVwMain.RowCount - 1
                                If grVwMain.GetRowCellValue(i1, "Select") = 1 Then
                                    l1 = 1
                                End If
                            Next
                            If l1 = 0 Then
                                Dim dsy As DialogResult = XtraMessageBox.Show("No row selected", Me.Text)
                                Exit Sub
                            End If
                        End If
                    End If
                    ' StopExport is reset on every export attempt, before any branch below can
                    ' start an export thread.
                    StopExport = False
                    If CallingForm = "frmexpclntdtls" Then
                        Dim ti As DataTable = New DataTable
                        Dim tiv As DataView = New DataView
                        Dim cmd As DataTable = New DataTable
                        Dim tt As DataTable = New DataTable
                        ' The grid source may be a DataView or a bare DataTable; DirectCast throws
                        ' for any other type, and that error reaches showErr.
                        tiv = TryCast(grConMain.DataSource, DataView)
                        If tiv Is Nothing Then tiv = DirectCast(grConMain.DataSource, DataTable).DefaultView
                        ti = tiv.Table
                        ' ToTable(True) builds a new table of distinct rows across all columns, so
                        ' duplicate rows are dropped before filtering.
                        cmd = tiv.ToTable(True)
                        Dim dg As DataRow() = cmd.Select("BCA237=''")
                        ' This sets the export type globally for DevExpress, so it also applies to
                        ' every later export in the process, not just this one.
                        DevExpress.Export.ExportSettings.DefaultExportType = ExportType.DataAware
                        ' CopyToDataTable throws when no row matches the filter, which ends the
                        ' export through showErr; on success the grid is rebound to the filtered
                        ' table and keeps showing it afterwards.
                        tt = dg.CopyToDataTable
                        grConMain.DataSource = tt
                    End If
                    ' For this caller on NSE the file named by CdslModiMasterFile must exist
                    ' before anything is exported.
                    If CallingForm = "frmcdslbackmodiclntmstr" And CdslModiExchange = "NSE" Then
                        If IO.File.Exists(CdslModiMasterFile) = False Then
                            XtraMessageBox.Show("IMPORTANT FILE NOT FOUND. In " + Application.StartupPath, Me.Text)
                            Exit Sub
                        End If
                    End If
                    If CallingForm = "FrmFTInew" And FtiExchange = "NSE" Then
                        ' Both ESP.txt and fti_master.txt must be present in the startup folder;
                        ' if either is missing the export stops.
                        If IO.File.Exists(Application.StartupPath & "\ESP.txt") = False Or IO.File.Exists(Application.StartupPath & "\fti_master.txt") = False Then
                            Dim ia As DialogResult = XtraMessageBox.Show("IMPORTANT FILE NOT FOUND. In " + Application.StartupPath, Me.Text)
                            Exit Sub
                        End If
                    End If
                    ' These callers get an immediate export to ExportFolder with a fixed report
                    ' prefix plus a timestamp, and never see the "export all records" prompt
                    ' below.
                    If CallingForm = "frmdematdistinstruct" Or CallingForm = "frmdematdisswap" Or CallingForm = "frmexpmfholdingnew" Or CallingForm = "frmexpmfholdingadvance" Or CallingForm = "FrmClientScreen" Or CallingForm = "frmexpmisc" Or CallingForm = "frmexpclntdtls" Then
                        Dim ex As DevExpress.XtraPrinting.XlsxExportOptionsEx
                        If CallingForm = "frmdematdistinstruct" Then
                            ' The hh.mm.ss pattern uses a 12-hour clock with dots, because colons
                            ' are not allowed in Windows file names.
                            ExportFileName = "DRF_Export_" & Now.ToString("dd-MMM-yyyy hh.mm.ss") & ".xlsx"
                        ElseIf CallingForm = "frmdematdisswap" Then
                            ExportFileName = "Swap_Report_" & Now.ToString("dd-MMM-yyyy hh.mm.ss") & ".xlsx"
                        ElseIf CallingForm = "frmexpmfholdingnew" Then
                            ExportFileName = "MF_Nominee_Report_" & Now.ToString("dd-MMM-yyyy hh.mm.ss") & ".xlsx"
                        ElseIf CallingForm = "frmexpmfholdingadvance" Then
                            ExportFileName = "MF_Advance_Report_" & Now.ToString("dd-MMM-yyyy hh.mm.ss") & ".xlsx"
                        ElseIf CallingForm = "FrmClientScreen" Then
                            ExportFileName = "New_Client_Report_" & Now.ToString("dd-MMM-yyyy hh.mm.ss") & ".xlsx"
                        ElseIf CallingForm = "frmexpmisc" Then
                            ' The CKYC name also carries the chosen option, trimmed and with
                            ' spaces turned into underscores, so "Option A" becomes "_Option_A"
                            ' before the extension.
                            ExportFileName = "CKYC_Report_" & Now.ToString("dd-MMM-yyyy hh.mm.ss") & "_" & cmbckycoption.Text.Trim.Replace(" ", "_") & ".xlsx"
                        ElseIf CallingForm = "frmexpclntdtls" Then
                            ExportFileName = "Client_Details_" & Now.ToString("dd-MMM-yyyy hh.mm.ss") & ".csv"
                        End If
                        ' Three export modes: the swap report uses default Xlsx options, client
                        ' details uses tailored Xls options, and every other caller here calls
                        ' ExportToXlsx without options.
                        If CallingForm = "frmdematdisswap" Then
                            ex = New DevExpress.XtraPrinting.XlsxExportOptionsEx
                            grVwMain.ExportToXlsx(ExportFolder & "\" & ExportFileName, ex)
                        ElseIf CallingForm = "frmexpclntdtls" Then
                            Dim ex12 As DevExpress.XtraPrinting.XlsExportOptionsEx = New DevExpress.XtraPrinting.XlsExportOptionsEx
                            ' Sorting, filtering, total summaries and whole-column formatting are
                            ' turned off, and values are written as text.
                            ex12.AllowSortingAndFiltering = DefaultBoolean.False
                            ex12.ShowTotalSummaries = DefaultBoolean.False
                            ex12.TextExportMode = TextExportMode.Text
                            ex12.ApplyFormattingToEntireColumn = DefaultBoolean.False
                            ' These print-line settings change the view itself and are not
                            ' restored after the export, so later exports from this grid also lack
                            ' grid lines.
                            grVwMain.OptionsPrint.PrintVertLines = False
                            grVwMain.OptionsPrint.PrintHorzLines = False
                            ' Hide the Select column only for the export. It is shown again even
                            ' if ExportToXls throws.
                            grVwMain.Columns("Select").Visible = False
                            ' The handler is attached to this options object only, so it applies
                            ' to this one export.
                            AddHandler ex12.CustomizeSheetHeader, AddressOf customizeSheetHeaderHandlerlvl
                            ' The visible row count is stored in the shared TotalRowCount before
                            ' the export starts, so it is current while ExportToXls runs.
                            TotalRowCount = Val(grVwMain.RowCount)
                            Try
                                grVwMain.ExportToXls(ExportFolder & "\" & ExportFileName, ex12)
                            Finally
                                grVwMain.Columns("Select").Visible = True
                            End Try
                        Else
                            grVwMain.ExportToXlsx(ExportFolder & "\" & ExportFileName)
                        End If
                        ' The file already exists in ExportFolder at this point; the Save dialog
                        ' that follows only picks where to put a copy.
                        XtraMessageBox.Show("File Exported Successfully", Me.Text)
                        With frmMenu
                            .Cmdlg.Title = "Save File "
                            .Cmdlg.InitialDirectory = ExportFolder
                            .Cmdlg.FileName = ExportFileName
                            .Cmdlg.CheckFileExists = False
                            .Cmdlg.CheckPathExists = True
                            Dim so As DialogResult = .Cmdlg.ShowDialog()
                            ' Cancelling the dialog leaves the export in ExportFolder and also
                            ' skips the background thread started further down.
                            If so <> Windows.Forms.DialogResult.OK Then Exit Sub
                        End With
                        If frmMenu.Cmdlg.FileName = "" Then
                            Exit Sub
                        End If
                        ' SafeFileName is the chosen name without its folder.
                        SavedFileName = frmMenu.Cmdlg.SafeFileName
                        SourceFilePath = ExportFolder & "\" & ExportFileName
                        TargetFilePath = frmMenu.Cmdlg.FileName
                        ' Comparing full paths means choosing the export file itself as the target
                        ' does nothing, instead of deleting the source and then copying from it.
                        If IO.Path.GetFullPath(TargetFilePath) <> IO.Path.GetFullPath(SourceFilePath) Then
                            ' File.Copy without overwrite throws when the target exists, so an
                            ' existing target is deleted first.
                            If IO.File.Exists(TargetFilePath) Then
                                IO.File.Delete(TargetFilePath)
                            End If
                            System.IO.File.Copy(SourceFilePath, TargetFilePath)
                        End If
                        ' Only these callers also start showGridValues on a background thread once
                        ' the copy is done.
                        If CallingForm = "frmexpmfholdingnew" Or CallingForm = "frmexpmfholdingadvance" Or CallingForm = "FrmClientScreen" Or CallingForm = "frmexpclntdtls" Then
                            ExportThread = New Thread(AddressOf showGridValues)
                            ExportThread.Start()
                        End If
                        ' Leaving here keeps the immediate-export callers out of the "export all
                        ' records" path.
                        Exit Sub
                    End If
                    ' Answering No does nothing; Yes shows PicEdit and then starts an export
                    ' thread for the callers listed below.
                    If XtraMessageBox.Show("Do You Want To Export All Records ?", "Message - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                        PicEdit.Visible = True
                        ' Comparisons here are case-insensitive too. A CallingForm missing from
                        ' both lists starts no thread and leaves PicEdit visible.
                        Select Case CallingForm

                            Case "frmClientMapping",
                                "frmcdslbackmodiclntmstr",
                                "FrmFTInew",
                                "frmbodiscrdclnt",
                                "frmdeactstafclnt",
                                "frmexpisdcl",
                                "FrmEmpClientMstr",
                                "frmintroduceclntex",
                                "frmCliMstRpt",
                                "frmexpCDSLbackisd",
                                "frmexpmisc",
                                "frmNSDLBackModiClntMstr",
                                "frmClntMstNewExp",
                                "frmdematbackclientmstinstant",
                                "frmdematholdclients",
                                "frmholdinginstruction",
                                "frmDpMstSlipExpScreen"
                                ' The thread is started and this handler returns at once; the work
                                ' in showGridValues runs while the form stays responsive.
                                ExportThread = New Thread(AddressOf showGridValues)
                                ExportThread.Start()


                            Case "frmCDSLBackOfficeMaster",
                                "frmrmscreen",
                                "frmmutualjointholdingnew",
                                "frmexpFTInew",
                                "mutualadvance",
                                "mutualfund",
                                "frmclientmutualfund",
                                "frmexpbseucc",
                                "frmexpmfholdingadvance",
                                "frmexpclntdtls",
                                "frmexpfreeholding",
                                "frmexpFreeTransact",
                                "frmOnboardClntBal"
                                ' For these three callers on NSE, a True result from Check_indb
                                ' cancels the export and hides PicEdit again.
                                If CallingForm = "frmCDSLBackOfficeMaster" Or CallingForm = "frmrmscreen" Or CallingForm = "frmexpFTInew" Then
                                    If HoldingExchange = "NSE" Then
                                        If Check_indb() = True Then
                                            PicEdit.Visible = False
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                Dim thr As String = ""
                                ' ExportThread is replaced on each export, so the field only
                                ' refers to the most recently started thread.
                                ExportThread = New Thread(AddressOf showGridValues)
                                ExportThread.Start()
                        End Select

                    End If
                Case btnexpcntclz.Name
                    ' The closemapping action runs only when the grid has rows; an empty grid just
                    ' shows a message.
                    If grVwMain.RowCount > 0 Then
                        Call closemapping()


                    Else
                        Dim dmg As DialogResult = XtraMessageBox.Show(Me, "NO Recause No Records Found", "Message - " & Me.Text)
                    End If

                Case btnmapclients.Name
                    ' The mappingclose action is guarded by the same row check as the button
                    ' above.
                    If grVwMain.RowCount > 0 Then
                        Call mappingclose()


                    Else
                        Dim dmg As DialogResult = XtraMessageBox.Show(Me, "No Records Found", "Message - " & Me.Text)
                    End If
                Case BarBtnExit.Name
                    ' After confirmation, the export entries on the main menu are re-enabled
                    ' before this form goes away.
                    If XtraMessageBox.Show("Do you want to Quit the Porgramme? ", "Message - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        QuitConfirmed = True
                        With frmMenu
                            .mnuutiexport.Enabled = True
                            .mnuexpNSDLClientPoaMapping.Enabled = True
                            .mnuexpNSDLFront.Enabled = True
                            .mnuexpCDSLBack.Enabled = True
                            .mnuExpCDSLFront.Enabled = True
                            .mnukraexportincdslformat.Enabled = True
                            .mnukraexportinnsdlformat.Enabled = True
                            .mnukraexportindotexformat.Enabled = True
                            .mnuexpnsdlmodclpoa.Enabled = True
                            .mnucompparameter.Enabled = True
                            .mnCompany.Enabled = True
                            .mnumandatory.Enabled = True
                            .mnuResetDisplay.Enabled = True
                            .mnuPOAExport.Enabled = True
                            .mnuidbiexport.Enabled = True
                            .mnuRgClResponse.Enabled = True
                            .mnuUtiProductPermission.Enabled = True
                            .mnuRgDPModification.Enabled = True
                            .mnuTestEmailRecordsList.Enabled = True
                            .mnucentralKYCexport.Enabled = True
                            .mnuUTIExportUIDDetails.Enabled = True
                            .mnuUTIcdslmodification.Enabled = True
                            .mnuUTInsdlmodification.Enabled = True
                            .mnuNACHExportDetails.Enabled = True
                            .mnuSIPclient.Enabled = True
                            .mnuBSEUCCExport.Enabled = True
                            .mnuNSEUCCExport.Enabled = True
                            .mnuStampDutyExport.Enabled = True
                            .mnuSSLSMSFileExport.Enabled = True
                            .mnuSSLClientDetailsExport.Enabled = True
                            .mnuEstamping.Enabled = True
                            .mnuNachReport.Enabled = True
                            .mnuextrabrokexport.Enabled = True
                            .mnuExpCDSLDeleteHolder.Enabled = True
                            .mnuCDSLFessExport.Enabled = True
                            .mnuecsexport.Enabled = True
                        End With
                        ' The form is disposed and closed, and the shared connection in
                        ' DbConnection.gcConn is closed last.
                        Me.Dispose(QuitConfirmed)
                        FormClosedByUser = True
                        Me.Close()
                        DbConnection.gcConn.Close()

                    End If
            End Select

        Catch exc As Exception
            Call showErr(exc, Me)
        End Try
    End Sub

End Class
