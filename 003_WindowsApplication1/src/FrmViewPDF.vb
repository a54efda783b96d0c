''' <summary>
''' The window in which the document master shows a scanned document (frmCmMaster opens it through its default
''' instance and loads PdfViewer1); no file held it.
''' </summary>
Public Class FrmViewPDF
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents PdfViewer1 As New DevExpress.XtraPdfViewer.PdfViewer With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "View Document"
        Size = New Size(800, 600)
        Controls.Add(PdfViewer1)
    End Sub
End Class
