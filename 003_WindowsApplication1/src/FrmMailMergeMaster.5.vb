' Renames each of the template editor's merge fields after the column at the same position in dt.
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports DevExpress.XtraRichEdit
Imports System.Data.SqlClient
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraSpellChecker
Imports System.Net.Mail
Imports DevExpress.DXperience.Demos
Imports DevExpress.XtraCharts

Imports DevExpress.Utils.DPI
Imports DevExpress.Skins

Partial Public Class FrmMailMergeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Must be set before the template editor raises its merge field event, because the handler
    ''' reads its columns.
    ''' </summary>
    Dim dt As System.Data.DataTable
    Private Sub templateRichEditControl_CustomizeMergeFields(ByVal sender As Object, ByVal e As DevExpress.XtraRichEdit.CustomizeMergeFieldsEventArgs) Handles templateRichEditControl.CustomizeMergeFields
        ' Matches by position, so column 0 names field 0; the field list needs at least as many
        ' entries as dt has columns.
        For i As Integer = 0 To dt.Columns.Count - 1
            e.MergeFieldsNames(i).DisplayName = dt.Columns(i).ColumnName
            e.MergeFieldsNames(i).Name = dt.Columns(i).ColumnName
        Next
    End Sub
End Class
