Partial Class FrmSpreadSheet
    Inherits DevExpress.XtraEditors.XtraForm

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ' The window's parts, as its code names them: the sheet and a bar with the PDF export and Exit.
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents btnExpPdf As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnExit As DevExpress.XtraBars.BarButtonItem

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.btnExpPdf = New DevExpress.XtraBars.BarButtonItem()
        Me.btnExit = New DevExpress.XtraBars.BarButtonItem()
        Me.SpreadsheetCtrl = New DevExpress.XtraSpreadsheet.SpreadsheetControl()
        Me.SuspendLayout()
        Me.btnExpPdf.Caption = "Export to PDF"
        Me.btnExpPdf.Name = "btnExpPdf"
        Me.btnExit.Caption = "Exit"
        Me.btnExit.Name = "btnExit"
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnExpPdf), New DevExpress.XtraBars.LinkPersistInfo(Me.btnExit)})
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnExpPdf, Me.btnExit})
        Me.BarManager1.Form = Me
        Me.SpreadsheetCtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpreadsheetCtrl.Name = "SpreadsheetCtrl"
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.SpreadsheetCtrl)
        Me.KeyPreview = True
        Me.Name = "FrmSpreadSheet"
        Me.Text = "Spread Sheet"
        Me.ResumeLayout(False)
    End Sub

End Class
