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

        ' The row handle indexes dt directly, so grid rows must stay in table row order.
        If dt.Rows(e.RowHandle).Item("MAAS") = 1 Then
            e.Appearance.ForeColor = Color.Black
            e.Appearance.BackColor = Color.Yellow
        End If

    End Sub

#End Region

End Class
