' Starts or resumes a mail merge over the rows bound to the data grid, choosing a fresh run or a
' continuation from two status strings. A fresh run calls PrepareMailMerge, resets the shared
' counters in modMailMerge and shows a progress form. It then hands the work to ProcessMailMerge
' on a background thread while a timer fires every 500 ms. Text comparison makes the string tests
' here case-insensitive.
Option Compare Text

Imports CCAPP
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports CCMService.Common
Imports DevExpress.XtraTreeList
Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.API.Native
Imports CCMService.Entity
Imports Oracle.ManagedDataAccess.Client
Imports System.IO.MemoryStream
Imports System.Data
Imports System.Drawing.Printing
Imports DevExpress.XtraSpreadsheet.Commands

Partial Public Class FrmMailMergeNewRichedit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the worker thread that runs ProcessMailMerge; a new thread replaces it on every fresh
    ''' run.
    ''' </summary>
    Private thrd As System.Threading.Thread
    Private statusMailMerge As String

    Private Sub StartMailMerge()
        ' An empty form status means no merge has begun yet, so a fresh run is set up.
        If statusMailMerge = "" Then
            PrepareMailMerge()
            Dim dtSelected As New DataTable()
            Dim dtData As New DataTable()
            dtData = CType(grconData.DataSource, DataTable)
            ' An empty filter returns every row, so the whole grid source is merged; the count is
            ' checked first because CopyToDataTable throws on an empty sequence.
            Dim selectedRows As DataRow() = dtData.Select("")
            If selectedRows.Length = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("There is no data to merge.", Me.Text)
                Exit Sub
            End If
            dtSelected = selectedRows.CopyToDataTable()
            ' The counters are reset before the thread starts so the worker and the timer read
            ' fresh totals.
            modMailMerge.TotalData = dtSelected.Rows.Count
            modMailMerge.ProcessedData = 0
            modMailMerge.FailedData = 0
            Dim frmStatus As New frmProcessStatus With {.MdiParent = My.Forms.FrmMain}
            frmStatus.Text = ""
            frmStatus.StartPosition = FormStartPosition.Manual
            ' Places the status form a quarter of the way in, for example Location.X 100 and Width
            ' 800 give 100 + 200 = 300.
            Dim posX As Integer = CInt(Me.Location.X + Me.Width / 4)
            Dim posY As Integer = CInt(Me.Location.Y + Me.Height / 4)
            frmStatus.Location = New Point(posX, posY)
            frmStatus.Show()
            thrd = New System.Threading.Thread(AddressOf ProcessMailMerge)
            thrd.Start()
            lotimernew.Enabled = True
            lotimernew.Interval = 500
        Else
            ' An empty module status resumes the current merge; otherwise the merge starts over
            ' with the same steps as above.
            If modMailMerge.StatusMerge = "" Then
                ContinueMailMerge()
            Else
                PrepareMailMerge()
                Dim dtSelected As New DataTable()
                Dim dtData As New DataTable()
                dtData = CType(grconData.DataSource, DataTable)
                Dim selectedRows As DataRow() = dtData.Select("")
                If selectedRows.Length = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("There is no data to merge.", Me.Text)
                    Exit Sub
                End If
                dtSelected = selectedRows.CopyToDataTable()
                modMailMerge.TotalData = dtSelected.Rows.Count
                modMailMerge.ProcessedData = 0
                modMailMerge.FailedData = 0
                Dim frmStatus As New frmProcessStatus With {.MdiParent = My.Forms.FrmMain}
                frmStatus.Text = ""
                frmStatus.StartPosition = FormStartPosition.Manual
                Dim posX As Integer = CInt(Me.Location.X + Me.Width / 4)
                Dim posY As Integer = CInt(Me.Location.Y + Me.Height / 4)
                frmStatus.Location = New Point(posX, posY)
                frmStatus.Show()
                thrd = New System.Threading.Thread(AddressOf ProcessMailMerge)
                thrd.Start()
                lotimernew.Enabled = True
                lotimernew.Interval = 500
            End If
        End If
    End Sub

End Class
