Option Compare Text

Imports WindowsApplication1.CommonClass
Imports DevExpress.Export
Imports DevExpress.XtraEditors

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    Private repdtype As String
    Private conpyrgt As String
    Private cexpdata As TORVEDOR.clsImportExport

    Private Sub loadUpdateflags()
        Dim strqry As String = ""
        ' Only "E" or "I" load the update flags. Any other value, including an unset one, leaves
        ' the lookup as it was.
        If repdtype = "E" Or repdtype = "I" Then

            strqry = cexpdata.getexportfill(exptable, 1, repdtype, conn)
            With lekraupdateFlag
                .Properties.DataSource = cCO.loadQuery(strqry, conn).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                ' Columns are added only on the first load, so later reloads replace the data
                ' source without duplicating columns.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Updateflag1", 10, "Updateflag"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Updateflag", 20, "Updateflag"))
                End If
                .Properties.DisplayMember = "Updateflag"
                ' The editor's value comes from Updateflag1, while the Updateflag text is what the
                ' user sees.
                .Properties.ValueMember = "Updateflag1"
            End With
        End If
    End Sub
    Private Sub loadTriggerDate()
        Dim strqry As String = ""
        Dim trigname As String = ""
        Try
            leTriggerDate.Visible = True
            ' The query runs only while no data source is set. Later calls just make the editor
            ' visible again.
            If leTriggerDate.Properties.DataSource Is Nothing Then
                strqry = cexpdata.getexportfill(exptable, 2, repdtype, conn)
                With leTriggerDate
                    .Properties.DataSource = CommonClass.USP_LD_COMM_MT_LOADCASE(strqry, exptablename, expcolumn, expkeys(0), trigname, conn).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    ' Pressing Space closes the popup.
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("filecode", 40, "filecode"))
                    .Properties.DisplayMember = "filecode"
                    .Properties.ValueMember = "filecode"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Errors are logged and not rethrown. If the load failed, DataSource stays Nothing, so
            ' the next call tries again.
            cCO.Errlog(ex, Nothing)
        End Try
    End Sub
    Private Sub grConMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grConMain.Click
        ' The loop runs from 0 to RowCount - 1, so an empty grid gives no iterations.
        Dim currow As Integer = grVwMain.RowCount - 1
        For intK As Integer = 0 To currow
            If grVwMain.GetRowCellValue(intK, "Iscoment") = 1 Then
                grVwMain.SetRowCellValue(intK, "Iscoment", 1)
            End If
        Next
    End Sub
    Private Sub grVwMain_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwMain.CellValueChanged

    End Sub
    Private Sub AttachToExportContext(ByVal e As DevExpress.Export.ContextEventArgs)

        Dim documentExportContext As DevExpress.Printing.ExportHelpers.ISheetHeaderFooterExportContext = e.ExportContext
        Dim row() As Object = {conpyrgt, Date.Now.ToString("dd/MMM/yyyy"), grVwMain.RowCount, grVwMain.RowCount * 10}
        documentExportContext.AddRow(row)
    End Sub
End Class
