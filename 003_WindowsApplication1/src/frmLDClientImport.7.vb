' Runs the toolbar actions of the client import form: it previews or exports the client list or
' the error list depending on the active tab, marks clients listed in a text file, keeps the
' select-all box and the per-row check boxes in step, and loads the client list. The shared state
' is the CHECK column of the DataTable bound to grLDClientList and read through grvwClientList. A
' 1 there marks a client, and BuildLDClientSQL, GetSelectedCount and ShowSelectedCount all read
' that column. loadGridClientLayout must bind the table first, because the selection handlers exit
' or count zero while no table is bound. Option Compare Text makes the string comparisons in this
' file case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports TORVEDOR
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmLDClientImport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True when the exit toolbar item closes the form.
    ''' </summary>
    Dim bLDClientImport As Boolean


    ''' <summary>
    ''' Chooses the output by tab index: tab 1 previews a copy of the error list table, tab 0 goes
    ''' through PrintClientImport, and any other tab previews the error grid view directly.
    ''' </summary>
    Private Sub PrintData()
        Dim dtData As DataTable = Nothing
        Try
            If tabLDCLientDetails.SelectedTabPageIndex = 1 Then
                If grErrorList.DataSource Is Nothing Then
                    Exit Sub
                End If
                ' The copy is what gets previewed, so the Finally block can dispose it without
                ' touching the grid's bound table.
                dtData = TryCast(grErrorList.DataSource, DataTable).Copy()

                If Not dtData Is Nothing Then
                    ShowDetailReportPreview(dtData, Me, True, Nothing, Nothing, False, True, False)
                End If

            ElseIf tabLDCLientDetails.SelectedTabPageIndex = 0 Then
                PrintClientImport()
            Else
                If grErrorList.DataSource Is Nothing Then
                    Exit Sub
                End If
                ShowviewerPreview(grVwErrorList, Me, True, Nothing, Nothing, False, False, False)

            End If
        Catch ex As Exception

            ErrorHandler(ex, Me)
        Finally
            If Not dtData Is Nothing Then
                dtData.Dispose()
            End If
            dtData = Nothing
        End Try
    End Sub
    Private Sub PrintClientImport()
        ' Above 60000 rows the list is written to a CSV file instead of a report preview. For
        ' example, 75000 rows take the file path, while 60000 rows still go to the preview.
        If grvwClientList.RowCount > 60000 Then
            Dim filename As String
            filename = ShowSaveFileDialog("excelfiles")
            If filename = "" Then Exit Sub
            Dim success As Boolean = ExportGriddatatoExcel(grvwClientList, filename, ", ")
            If success Then DevExpress.XtraEditors.XtraMessageBox.Show(Me, "print_file_toolarge", "print_excelfile" & Me.Text, MessageBoxButtons.OK)
        Else
            'Only for Small Amount records should be allowed to be export to reports, as it take serveral minutes to process.
            Dim dtData As DataTable = ConvertGridViewToDataTable(grvwClientList)
            ShowDetailReportPreview(dtData, Me, True, Nothing, Nothing, False, True, False)
        End If
    End Sub

    ''' <summary>
    ''' The sfiletype argument is not used; the dialog always offers a CSV file named Export1.csv.
    ''' Returns an empty string when the user cancels, and callers test for that to stop.
    ''' </summary>
    Private Function ShowSaveFileDialog(ByVal sfiletype As String) As String
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Rich Text Format File(*.csv)|*.csv"
        sfd.FileName = "Export1.csv"
        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return sfd.FileName
        End If
        Return ""
    End Function

#Region "Toolstrip Click"

    ''' <summary>
    ''' Dispatches on the clicked item's Name, so each toolbar item must keep a distinct name.
    ''' </summary>
    Private Sub BarManagerRptAll_ItemClick(e As ItemClickEventArgs)
        Select Case e.Item.Name
            Case BarManagerRptAll_SaveClntList_tbr.Name
                SaveClientListData()
            Case BarManagerRptAll_ErrorList_tbr.Name
                SaveErrorListData()
            Case BarManagerRptAll_PrintRpt_tbr.Name
                PrintData()
            Case mnuLDCUpdateexit_tbr.Name
                bLDClientImport = True
                ' The main form's menu entry is enabled again before the form disposes and closes
                ' itself.
                MainForm.mnuLdClientImport.Enabled = True
                Dispose(True)
                Close()
            Case BarManarRptNS_ExpClientNS_tbr.Name
                ExportLDClientData()

        End Select
    End Sub
    Private Sub ExportClientListData()
    End Sub
    ''' <summary>
    ''' Joins the CLNT_NBR of every row whose CHECK is 1 into a comma list. For example, checked
    ''' clients 101 and 205 give "101, 205, " and then "101, 205" once the last two characters are
    ''' cut. With no checked row, Substring gets a negative length and throws, and the catch reports
    ''' it and returns the empty string.
    ''' </summary>
    Private Function BuildLDClientSQL() As String
        Dim sSQL As String = ""
        Try
            ' Commits any open cell edit so that a check box just clicked is read.
            grvwClientList.CloseEditor()
            For i As Integer = 0 To grvwClientList.RowCount - 1
                If grvwClientList.GetRowCellValue(i, "CHECK") = 1 Then
                    sSQL = sSQL & grvwClientList.GetRowCellValue(i, "CLNT_NBR").ToString.Trim & ", "
                End If
            Next
            sSQL = sSQL.Substring(0, sSQL.Length - 2)
            Return sSQL
        Catch ex As Exception
            ErrorHandler(ex, Me)
            Return sSQL
        End Try
    End Function
    ''' <summary>
    ''' Despite its name, this reads a text file with one client number per line and marks each
    ''' matching grid row. Numbers with no matching row are collected and shown in one message.
    ''' </summary>
    Private Sub ExportLDClientData()
        Dim sfilename As String
        Dim spath As String
        Dim dtData As DataTable
        Try
            dtData = New DataTable()

            Dim bFileExist As Boolean = False
            Dim sFullFilePath As String
            Dim sr As StreamReader
            Dim sClientID As String
            Dim RecIndex As Integer = 0
            Dim sline As String
            Dim NotFoundClnt As String = ""
            If MainForm.Cmdlg.ShowDialog() = DialogResult.OK Then
                If MainForm.Cmdlg.FileName = "" Then Exit Sub
                spath = MainForm.Cmdlg.FileName
                spath = IO.Path.GetDirectoryName(spath)
                sfilename = MainForm.Cmdlg.SafeFileName
                ' The full path is rebuilt from the chosen file's directory and SafeFileName
                ' before the existence check.
                sFullFilePath = spath & "\" & sfilename
                bFileExist = File.Exists(sFullFilePath)
                If bFileExist = True Then
                    sr = File.OpenText(sFullFilePath)
                    Do
                        sline = sr.ReadLine()
                        ' Exit Do fires on end of file, before the line is used, so the Loop Until
                        ' test never decides the exit.
                        If sline Is Nothing Then Exit Do
                        sClientID = sline.Trim()
                        ' LocateByValue returns a negative index when no row has this client
                        ' number.
                        RecIndex = grvwClientList.LocateByValue("CLNT_NBR", sClientID)
                        If RecIndex >= 0 Then
                            grvwClientList.SetRowCellValue(RecIndex, "CHECK", 1)
                        Else
                            NotFoundClnt = NotFoundClnt + sClientID + vbCrLf
                        End If
                    Loop Until sline Is Nothing

                    sr.Close()
                    If Trim(NotFoundClnt) <> "" Then
                        Dim dlgResult As DialogResult = ShowMessageBox("Client Number Not Found : " & vbCrLf & NotFoundClnt, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    End If


                Else
                    ' The thrown exception is caught below and reported through ErrorHandler.
                    Throw New FileNotFoundException("The file wasn't found: " & sFullFilePath, sFullFilePath)
                End If
            Else
                ShowMessageBox("ldc_cmdlg_message", Nothing, _
                               MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

                Exit Sub
            End If


        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try

    End Sub


    Private Sub ExportErrorListData()

    End Sub



#End Region

    ''' <summary>
    ''' Sets every row's CHECK at once by swapping the column instead of looping over rows. The new
    ''' column keeps the old name and type, and its DefaultValue of 1 or 0 fills all existing rows
    ''' when it is added. The column then sits last in the table.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        Dim dtData As DataTable
        dtData = TryCast(grLDClientList.DataSource, DataTable)
        If dtData Is Nothing Then Exit Sub
        If dtData.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim lChkValue As Object 'Object => (boolean True False converted into Number True = 1 False = 0)

        Dim mPictureEditColumn As DataColumn
        Dim modDataTable As DataTable = dtData
        lChkValue = IIf(chkSelectAll.Checked, 1D, 0D)
        mPictureEditColumn = New DataColumn(modDataTable.Columns("CHECK").ColumnName, modDataTable.Columns("CHECK").DataType)
        mPictureEditColumn.DefaultValue = lChkValue
        modDataTable.Columns.Remove(modDataTable.Columns("CHECK").ColumnName)
        modDataTable.Columns.Add(mPictureEditColumn)
        ' The table is bound again and refreshed so the grid shows the new column's values.
        grLDClientList.DataSource = modDataTable
        grLDClientList.RefreshDataSource()

        ShowSelectedCount()
    End Sub

    Private Sub ShowSelectedCount()
        Try
            If Not IsNothing(grLDClientList.DataSource) Then
                Dim total As Integer = TryCast(grLDClientList.DataSource, DataTable).Rows.Count
                Dim selected As Integer = GetSelectedCount()
                Dim unselected As Integer = total - selected
                lblSelectedCount.Text = String.Format("firm_clientcount", selected, unselected)
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Counts rows whose CHECK equals the Decimal 1, the same boxed value the select-all handler
    ''' writes. Returns 0 when nothing is bound or the view has no rows.
    ''' </summary>
    Private Function GetSelectedCount() As Integer
        GetSelectedCount = 0
        If Not grLDClientList.DataSource Is Nothing And grvwClientList.RowCount > 0 Then
            Return (From x In TryCast(grLDClientList.DataSource, DataTable).Rows Select row = CType(x, DataRow) Where row("CHECK").Equals(1D) Select row).Count

        End If
    End Function

    Private Sub BarManagerRptAll_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        BarManagerRptAll_ItemClick(e)
    End Sub

    Private Sub chkMultiFirm_CheckedChanged(sender As Object, e As EventArgs) Handles chkMultiFirm.CheckedChanged
        If chkMultiFirm.Checked = True Then
            leMultiFirmName.Enabled = True
            leMultiFirmName.ItemIndex = 0
        Else
            leMultiFirmName.Enabled = False
            leMultiFirmName.ItemIndex = -1
        End If


    End Sub


    ''' <summary>
    ''' Posts the edited check value to the row first, so the count below includes this click.
    ''' </summary>
    Private Sub Repochkld_CheckedChanged(sender As Object, e As EventArgs) Handles Repochkld.CheckedChanged
        grvwClientList.PostEditor()
        grvwClientList.UpdateCurrentRow()
        ' Detached while chkSelectAll is updated here, so that changing its state does not rewrite
        ' the whole CHECK column.
        RemoveHandler chkSelectAll.CheckedChanged, AddressOf chkSelectAll_CheckedChanged

        ' Clearing any row clears select-all. Checking a row turns select-all on only when every
        ' data row is now checked.
        If TryCast(sender, CheckEdit).Checked = False Then
            chkSelectAll.Checked = False
        ElseIf TryCast(sender, CheckEdit).Checked = True Then
            If GetSelectedCount() = grvwClientList.DataRowCount Then
                chkSelectAll.Checked = True
            End If
        End If


        AddHandler chkSelectAll.CheckedChanged, AddressOf chkSelectAll_CheckedChanged
        ShowSelectedCount()
    End Sub

#Region "Export"

    ''' <summary>
    ''' Fetches the client list for the chosen firm and hides the CHECK column, the select-all box
    ''' and the count label. When a table comes back, every row starts selected.
    ''' </summary>
    Private Sub loadGridClientLayout()

        Dim query As String = objImportExport.getldclientimport(gCurrUser, 2, leFirmNumber.EditValue, IIf(chkMultiFirm.Checked = True, "1", "1"), leFirmNumber.EditValue, gv_resource_manager)

        grvwClientList.Columns("CHECK").Visible = False
        chkSelectAll.Visible = False
        lblSelectedCount.Visible = False
        Dim dt As DataTable = DropDataTable(query, gv_resource_manager)
        If Not IsNothing(dt) Then
            If dt.Rows.Count > 0 Then
                grLDClientList.DataSource = dt
                ' If select-all is already checked, setting it again would raise no
                ' CheckedChanged, so the handler is called directly to fill the new table's CHECK
                ' column.
                If chkSelectAll.Checked Then
                    chkSelectAll_CheckedChanged(chkSelectAll, EventArgs.Empty)
                Else
                    chkSelectAll.Checked = True
                End If
            Else
                ' An empty result clears the grid. A Nothing result leaves the previous data
                ' bound.
                Dim dlgResult As DialogResult = ShowMessageBox("firmrelation_noclnt_care_ticket", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                grLDClientList.DataSource = Nothing

            End If
        End If

    End Sub

#End Region

End Class
