<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddBulkMasters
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddBulkMasters))
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grConSelect = New DevExpress.XtraGrid.GridControl()
        Me.grvwSelect = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grConSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.InsertGalleryImage("savetofile_16x16.png", "images/save/savetofile_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/save/savetofile_16x16.png"), 0)
        Me.ImageCollection1.Images.SetKeyName(0, "savetofile_16x16.png")
        Me.ImageCollection1.InsertGalleryImage("cancel_16x16.png", "images/actions/cancel_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/cancel_16x16.png"), 1)
        Me.ImageCollection1.Images.SetKeyName(1, "cancel_16x16.png")
        '
        'btnSave
        '
        Me.btnSave.ImageIndex = 0
        Me.btnSave.ImageList = Me.ImageCollection1
        Me.btnSave.Location = New System.Drawing.Point(15, 4)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(37, 31)
        Me.btnSave.TabIndex = 4
        '
        'btnExit
        '
        Me.btnExit.ImageIndex = 1
        Me.btnExit.ImageList = Me.ImageCollection1
        Me.btnExit.Location = New System.Drawing.Point(64, 4)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(36, 31)
        Me.btnExit.TabIndex = 5
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnSave)
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(627, 42)
        Me.PanelControl1.TabIndex = 6
        '
        'grConSelect
        '
        Me.grConSelect.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'grConSelect.EmbeddedNavigator
        '
        Me.grConSelect.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSelect.Location = New System.Drawing.Point(0, 42)
        Me.grConSelect.MainView = Me.grvwSelect
        Me.grConSelect.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSelect.Name = "grConSelect"
        Me.grConSelect.Size = New System.Drawing.Size(627, 304)
        Me.grConSelect.TabIndex = 7
        Me.grConSelect.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSelect})
        '
        'grvwSelect
        '
        Me.grvwSelect.GridControl = Me.grConSelect
        Me.grvwSelect.Name = "grvwSelect"
        Me.grvwSelect.OptionsView.ShowGroupPanel = False
        '
        'frmAddBulkMasters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 346)
        Me.Controls.Add(Me.grConSelect)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmAddBulkMasters"
        Me.Text = "Add Multiple Masters"
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grConSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConSelect As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSelect As DevExpress.XtraGrid.Views.Grid.GridView
End Class
