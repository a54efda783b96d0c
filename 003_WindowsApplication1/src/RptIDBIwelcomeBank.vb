<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class RptIDBIwelcomeBank
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only dispose the container when called from Dispose(), not from the finalizer, where
        ' other managed objects may already be finalized.
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        ' Runs on both paths so the base report still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Report Designer
    ' It can be modified using the Report Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Detail = New DevExpress.XtraReports.UI.DetailBand()
        TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        ' 
        ' Detail
        ' 
        Detail.Name = "Detail"
        ' 
        ' TopMargin
        ' 
        TopMargin.Height = 100
        TopMargin.Name = "TopMargin"
        ' 
        ' BottomMargin
        ' 
        BottomMargin.Height = 100
        BottomMargin.Name = "BottomMargin"
        ' 
        ' RptIDBIwelcomeBank
        ' 
        Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Detail, TopMargin, BottomMargin})
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
End Class
