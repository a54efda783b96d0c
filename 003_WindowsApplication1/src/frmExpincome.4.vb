' Event handlers for the client-list grid and toolbar, plus a save routine that only captures the
' server date and time. Toolbar clicks are passed to Item_Clicked. A select-all checkbox rewrites
' the check column of the grid's DataTable. Row clicks and the space key toggle a row through
' CheckUncheck.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports System.ComponentModel
Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Data.SqlClient
Imports System.IO.MemoryStream

Imports CCM_Excel_Utility
Imports TORVEDOR
Imports LdApplication.UserAudit
Imports Oracle.ManagedDataAccess.Client
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports LdSchil.CCMMASTERService

Partial Public Class frmExpincome
    Inherits DevExpress.XtraEditors.XtraForm

    Private Function btnsave2(ByVal mClient As String, ByVal mFromDate As String, ByVal mToDate As String, ByVal mType As String, ByVal mRemarks As String) As String
        Try
            Dim empname As String = String.Empty
            Dim server_date As String
            Dim server_time As String
            Dim mSave As String
            server_date = Now.ToString("dd-MMM-yy")
            server_time = Now.ToString("HH:mm:ss")
            mSave = String.Empty

        Catch ex As Exception
            ' Any exception is handed to showerror together with this form.
            Call showerror(ex, Me)
        End Try
    End Function

    Private Sub BarManagerExpData_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerExpData.ItemClick
        Call Item_Clicked(e)
    End Sub

    Private Sub chkSelectAll2_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll2.CheckedChanged
        ' The handler does nothing unless the grid is bound to a DataTable that has at least one
        ' row.
        Dim dt As DataTable = TryCast(grconclientlst.DataSource, DataTable)
        If dt Is Nothing Then
            Exit Sub
        End If
        If dt.Rows.Count = 0 Then Exit Sub
        ' The checkbox state becomes decimal 1 when checked or 0 when unchecked.
        Dim mVal As Object = IIf(chkSelectAll2.Checked, 1D, 0D)
        Dim dc As New DataColumn(dt.Columns(CC2_COL.COL_CHECK).ColumnName, dt.Columns(CC2_COL.COL_CHECK).DataType)
        ' A new column's DefaultValue fills every existing row when the column is added, so all
        ' rows get the same check value in one step.
        dc.DefaultValue = mVal
        ' Removing the old column discards each row's individual check value.
        dt.Columns.Remove(dt.Columns(CC2_COL.COL_CHECK).ColumnName)
        ' The re-added column is put back at its original position in the table.
        dt.Columns.Add(dc)
        ' Restoring the ordinal keeps CC2_COL.COL_CHECK pointing at the check column for code that
        ' reads it by index.
        dc.SetOrdinal(CC2_COL.COL_CHECK)
        ' Rebinding and refreshing make the grid show the rebuilt column before GrdClientView
        ' runs.
        grconclientlst.DataSource = dt
        grconclientlst.RefreshDataSource()
        Call GrdClientView()
    End Sub

    Private Sub grvwclientlst_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grvwclientlst.RowCellClick
        Call CheckUncheck()
    End Sub

    Private Sub grvwclientlst_KeyDown(ByVal sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grvwclientlst.KeyDown
        ' Only the space key with at least one selected row toggles the check.
        If grvwclientlst.SelectedRowsCount = 0 Then Exit Sub
        If e.KeyCode.Equals(Keys.Space) = False Then
            Exit Sub
        Else
            Call CheckUncheck()
        End If
    End Sub

End Class
