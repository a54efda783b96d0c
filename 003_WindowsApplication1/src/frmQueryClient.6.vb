' Provides export helpers for a DevExpress grid view: a chosen format name selects which export
' call writes the view to a given path, a save dialog supplies such a path, export progress
' refreshes the form, and a helper tests whether a string converts to a date. Option Compare Text
' makes every string comparison here case-insensitive, so a choice of "pdf" still matches "PDF".
Option Compare Text
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ServiceModel

Imports DevExpress.XtraCharts
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.BusinessObject
Imports DevExpress.XtraEditors
Imports WindowsApplication1.TORVEDOR.Helper
Imports WindowsApplication1.TORVEDOR.VO
Imports System.Net.Mail
Imports DevExpress.Utils
Partial Public Class frmQueryClient
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Procedimientos"

    ''' <summary>
    ''' Each format test is independent, and a choice matching none of them writes nothing and
    ''' raises no error.
    ''' </summary>
    Private Sub ExportData(entityName As String, choice As String, gridView As DevExpress.XtraGrid.Views.Base.BaseView)
        Try
            ' The wait cursor is undone only when no export throws, because the restore sits
            ' inside the Try.
            Dim currentCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor
            If choice = "RTF" Then
                gridView.ExportToRtf(entityName)
            End If
            If choice = "PDF" Then
                gridView.ExportToPdf(entityName)
            End If
            If choice = "MHT" Then
                gridView.ExportToMht(entityName)
            End If
            If choice = "HTML" Then
                gridView.ExportToHtml(entityName)
            End If
            If choice = "TEXT" Then
                gridView.ExportToText(entityName)
            End If
            If choice = "XLSX" Then
                gridView.ExportToXlsx(entityName)
            End If
            If choice = "XLS" Then
                ' XLS is written only when the exported grid has at most 60000 rows; otherwise no
                ' file is written and no message is shown.
                If gridView.RowCount <= 60000 Then
                    gridView.ExportToXls(entityName)
                End If
            End If
            Cursor.Current = currentCursor
        Catch ex As Exception
            ShowErrorDialog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the full path the user picked, or an empty string when the dialog is closed any
    ''' other way.
    ''' </summary>
    Private Function GetTargetPath(pace As String) As String
        Dim saveFile As New SaveFileDialog()
        saveFile.Filter = "All Files|*.*|Files|*.rtf|Files|*.pdf|Files|*.mht|Files|*.html|Files|*.txt|Files|*.csv|Files|*.xlsx|Pictures|*.bmp;*.jpg;*.png"
        saveFile.FileName = "Sample Report"
        If saveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Return saveFile.FileName

        End If
        Return ""
    End Function

    Private Sub Grid_CustomExportProgress(sender As Object, e As DevExpress.XtraGrid.Export.ProgressEventArgs)
        If e.Phase = DevExpress.XtraGrid.Export.ExportPhase.Link Then
            ' Only the Link phase reaches SetProgress, so other phases leave the form unrefreshed.
            SetProgress(e.Position)
        End If
    End Sub


    Private Sub SetProgress(index As Integer)
        ' Update repaints the form's invalidated areas at once, keeping it drawn during a long
        ' export.
        Update()
    End Sub

    Private Function IsItDateTime(s As String) As Boolean
        Dim retVal As Boolean = False
        On Error GoTo L0
        ' This implicit String-to-Date conversion raises an error for text such as "abc", and On
        ' Error sends that to L0, which returns False.
        Dim dt As Date = s
        Return True
L0:
        Return retVal
    End Function
#End Region
End Class
