''' <summary>
''' Subreport of RptKsSpecialBrokDet for the client's currency rows: its DataSource is set by the
''' report, and its detail band prints one line per row with a label for each column of the table.
''' </summary>
Public Class ksspesub1
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents Detail As New DevExpress.XtraReports.UI.DetailBand With {.Name = "Detail"}

    Public Sub New()
        Me.Bands.Add(Me.Detail)
    End Sub

    Private Sub ksspesub1_DataSourceDemanded(sender As Object, e As EventArgs) Handles MyBase.DataSourceDemanded
        Dim table As DataTable = TryCast(Me.DataSource, DataTable)
        If table Is Nothing OrElse Me.Detail.Controls.Count > 0 Then Return
        For Each column As DataColumn In table.Columns
            Dim label As New DevExpress.XtraReports.UI.XRLabel With {.Name = column.ColumnName, .LocationF = New System.Drawing.PointF(column.Ordinal * 100, 0)}
            label.DataBindings.Add("Text", Nothing, column.ColumnName)
            Me.Detail.Controls.Add(label)
        Next
    End Sub
End Class

''' <summary>
''' Subreport of RptKsSpecialBrokDet for the client's F&amp;O detail rows, printed like ksspesub1.
''' </summary>
Public Class ksspesub2
    Inherits ksspesub1
End Class
