Option Compare Text

Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Dim dt As System.Data.DataTable

#Region " Method : Style Repository "

    ''' <summary>
    ''' Rows without MAAS equal to 1 keep the grid's default colours.
    ''' </summary>
    Private Sub gv_RowCellStyle( _
                sender As Object, _
                e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs _
            )

        ' The row handle is resolved to its data row through the view, so sorting and filtering
        ' keep the style on the right row. Rows with no data row are left unstyled.
        Dim loRow As System.Data.DataRow = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GetDataRow(e.RowHandle)
        If loRow Is Nothing Then Exit Sub
        If loRow.Item("MAAS") = 1 Then
            e.Appearance.ForeColor = Color.Black
            e.Appearance.BackColor = Color.Yellow
        End If

    End Sub

#End Region

End Class
