<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmViewReport
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewReport))
        Me.imgvwRpt = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagLetter = New DevExpress.XtraTab.XtraTabPage()
        Me.gcLetter = New DevExpress.XtraGrid.GridControl()
        Me.grvwLetter = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagReport = New DevExpress.XtraTab.XtraTabPage()
        Me.gcReport = New DevExpress.XtraGrid.GridControl()
        Me.grvwReport = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.ColorPickEdit1 = New DevExpress.XtraEditors.ColorPickEdit()
        CType(Me.imgvwRpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagLetter.SuspendLayout()
        CType(Me.gcLetter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwLetter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagReport.SuspendLayout()
        CType(Me.gcReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        CType(Me.ColorPickEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgvwRpt
        '
        Me.imgvwRpt.ImageStream = CType(resources.GetObject("imgvwRpt.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgvwRpt.Images.SetKeyName(0, "gvwReport.png")
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'tbpagLetter
        '
        Me.tbpagLetter.Controls.Add(Me.gcLetter)
        Me.tbpagLetter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tbpagLetter.Name = "tbpagLetter"
        Me.tbpagLetter.Size = New System.Drawing.Size(474, 315)
        Me.tbpagLetter.Text = "Letters"
        '
        'gcLetter
        '
        Me.gcLetter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLetter.Location = New System.Drawing.Point(0, 0)
        Me.gcLetter.MainView = Me.grvwLetter
        Me.gcLetter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gcLetter.Name = "gcLetter"
        Me.gcLetter.Size = New System.Drawing.Size(474, 315)
        Me.gcLetter.TabIndex = 1
        Me.gcLetter.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwLetter, Me.GridView2})
        '
        'grvwLetter
        '
        Me.grvwLetter.GridControl = Me.gcLetter
        Me.grvwLetter.Name = "grvwLetter"
        Me.grvwLetter.OptionsView.ShowGroupPanel = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.gcLetter
        Me.GridView2.Name = "GridView2"
        '
        'tbpagReport
        '
        Me.tbpagReport.Controls.Add(Me.gcReport)
        Me.tbpagReport.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tbpagReport.Name = "tbpagReport"
        Me.tbpagReport.Size = New System.Drawing.Size(474, 315)
        Me.tbpagReport.Text = "Reports"
        '
        'gcReport
        '
        Me.gcReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcReport.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gcReport.Location = New System.Drawing.Point(0, 0)
        Me.gcReport.MainView = Me.grvwReport
        Me.gcReport.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gcReport.Name = "gcReport"
        Me.gcReport.Size = New System.Drawing.Size(474, 315)
        Me.gcReport.TabIndex = 0
        Me.gcReport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwReport, Me.GridView3})
        '
        'grvwReport
        '
        Me.grvwReport.GridControl = Me.gcReport
        Me.grvwReport.Name = "grvwReport"
        Me.grvwReport.OptionsView.ShowGroupPanel = False
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.gcReport
        Me.GridView3.Name = "GridView3"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 168)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tbpagReport
        Me.XtraTabControl1.Size = New System.Drawing.Size(480, 346)
        Me.XtraTabControl1.TabIndex = 4
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagReport, Me.tbpagLetter})
        '
        'ColorPickEdit1
        '
        Me.ColorPickEdit1.EditValue = System.Drawing.Color.Empty
        Me.ColorPickEdit1.Location = New System.Drawing.Point(84, 40)
        Me.ColorPickEdit1.Name = "ColorPickEdit1"
        Me.ColorPickEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.ColorPickEdit1.Size = New System.Drawing.Size(100, 22)
        Me.ColorPickEdit1.TabIndex = 5
        '
        'frmViewReport
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(480, 514)
        Me.Controls.Add(Me.ColorPickEdit1)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmViewReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "View Report"
        CType(Me.imgvwRpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagLetter.ResumeLayout(False)
        CType(Me.gcLetter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwLetter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagReport.ResumeLayout(False)
        CType(Me.gcReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        CType(Me.ColorPickEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgvwRpt As DevExpress.Utils.ImageCollection
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpagLetter As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcLetter As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwLetter As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpagReport As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcReport As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwReport As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents ColorPickEdit1 As DevExpress.XtraEditors.ColorPickEdit
End Class
