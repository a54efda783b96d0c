<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEkycFinalpdf
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEkycFinalpdf))
        Me.PdfViewer1 = New DevExpress.XtraPdfViewer.PdfViewer()
        Me.rchTextEmailFormat = New DevExpress.XtraRichEdit.RichEditControl()
        Me.rchtxtEmailBody = New DevExpress.XtraRichEdit.RichEditControl()
        Me.ProgressPanel1 = New DevExpress.XtraWaitForm.ProgressPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.imgcollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PdfViewer1
        '
        Me.PdfViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfViewer1.Location = New System.Drawing.Point(0, 0)
        Me.PdfViewer1.Name = "PdfViewer1"
        Me.PdfViewer1.Size = New System.Drawing.Size(234, 71)
        Me.PdfViewer1.TabIndex = 17
        Me.PdfViewer1.Visible = False
        '
        'rchTextEmailFormat
        '
        Me.rchTextEmailFormat.Location = New System.Drawing.Point(39, 434)
        Me.rchTextEmailFormat.Name = "rchTextEmailFormat"
        Me.rchTextEmailFormat.Size = New System.Drawing.Size(42, 32)
        Me.rchTextEmailFormat.TabIndex = 18
        Me.rchTextEmailFormat.Visible = False
        '
        'rchtxtEmailBody
        '
        Me.rchtxtEmailBody.Location = New System.Drawing.Point(87, 434)
        Me.rchtxtEmailBody.Name = "rchtxtEmailBody"
        Me.rchtxtEmailBody.Size = New System.Drawing.Size(32, 32)
        Me.rchtxtEmailBody.TabIndex = 19
        Me.rchtxtEmailBody.Visible = False
        '
        'ProgressPanel1
        '
        Me.ProgressPanel1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ProgressPanel1.Appearance.Options.UseBackColor = True
        Me.ProgressPanel1.BarAnimationElementThickness = 2
        Me.ProgressPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressPanel1.Name = "ProgressPanel1"
        Me.ProgressPanel1.Size = New System.Drawing.Size(234, 71)
        Me.ProgressPanel1.TabIndex = 20
        Me.ProgressPanel1.Text = "ProgressPanel1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'imgcollection
        '
        Me.imgcollection.ImageSize = New System.Drawing.Size(10, 10)
        Me.imgcollection.ImageStream = CType(resources.GetObject("imgcollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgcollection.Images.SetKeyName(0, "Crop.bmp")
        Me.imgcollection.Images.SetKeyName(1, "Unchecked.bmp")
        '
        'frmEkycFinalpdf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(234, 71)
        Me.Controls.Add(Me.ProgressPanel1)
        Me.Controls.Add(Me.rchtxtEmailBody)
        Me.Controls.Add(Me.rchTextEmailFormat)
        Me.Controls.Add(Me.PdfViewer1)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Glow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(244, 99)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(244, 99)
        Me.Name = "frmEkycFinalpdf"
        Me.Text = "E_Facility_Equal_Vale_Composite"
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PdfViewer1 As DevExpress.XtraPdfViewer.PdfViewer
    Friend WithEvents rchTextEmailFormat As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents rchtxtEmailBody As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents ProgressPanel1 As DevExpress.XtraWaitForm.ProgressPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
End Class
