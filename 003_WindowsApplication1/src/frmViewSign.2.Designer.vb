<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewSign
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewSign))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnrotateright = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.btnrotateleft = New DevExpress.XtraEditors.SimpleButton()
        Me.btnmin = New DevExpress.XtraEditors.SimpleButton()
        Me.btnmax = New DevExpress.XtraEditors.SimpleButton()
        Me.AxImgEdit1 = New AxImgeditLibCtl.AxImgEdit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImgEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnrotateright)
        Me.PanelControl1.Controls.Add(Me.btnrotateleft)
        Me.PanelControl1.Controls.Add(Me.btnmin)
        Me.PanelControl1.Controls.Add(Me.btnmax)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(499, 39)
        Me.PanelControl1.TabIndex = 1
        '
        'btnrotateright
        '
        Me.btnrotateright.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrotateright.Appearance.Options.UseFont = True
        Me.btnrotateright.ImageIndex = 3
        Me.btnrotateright.ImageList = Me.ImageCollection1
        Me.btnrotateright.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnrotateright.Location = New System.Drawing.Point(140, 1)
        Me.btnrotateright.Name = "btnrotateright"
        Me.btnrotateright.Size = New System.Drawing.Size(47, 38)
        Me.btnrotateright.TabIndex = 3
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "zoomin.png")
        Me.ImageCollection1.Images.SetKeyName(1, "zoomout.png")
        Me.ImageCollection1.InsertGalleryImage("undo_32x32.png", "images/history/undo_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/history/undo_32x32.png"), 2)
        Me.ImageCollection1.Images.SetKeyName(2, "undo_32x32.png")
        Me.ImageCollection1.InsertGalleryImage("redo_32x32.png", "images/history/redo_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/history/redo_32x32.png"), 3)
        Me.ImageCollection1.Images.SetKeyName(3, "redo_32x32.png")
        '
        'btnrotateleft
        '
        Me.btnrotateleft.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrotateleft.Appearance.Options.UseFont = True
        Me.btnrotateleft.ImageIndex = 2
        Me.btnrotateleft.ImageList = Me.ImageCollection1
        Me.btnrotateleft.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnrotateleft.Location = New System.Drawing.Point(93, 1)
        Me.btnrotateleft.Name = "btnrotateleft"
        Me.btnrotateleft.Size = New System.Drawing.Size(47, 38)
        Me.btnrotateleft.TabIndex = 2
        '
        'btnmin
        '
        Me.btnmin.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmin.Appearance.Options.UseFont = True
        Me.btnmin.ImageIndex = 1
        Me.btnmin.ImageList = Me.ImageCollection1
        Me.btnmin.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnmin.Location = New System.Drawing.Point(47, 1)
        Me.btnmin.Name = "btnmin"
        Me.btnmin.Size = New System.Drawing.Size(46, 38)
        Me.btnmin.TabIndex = 1
        '
        'btnmax
        '
        Me.btnmax.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmax.Appearance.Options.UseFont = True
        Me.btnmax.ImageIndex = 0
        Me.btnmax.ImageList = Me.ImageCollection1
        Me.btnmax.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnmax.Location = New System.Drawing.Point(0, 1)
        Me.btnmax.Name = "btnmax"
        Me.btnmax.Size = New System.Drawing.Size(47, 38)
        Me.btnmax.TabIndex = 0
        '
        'AxImgEdit1
        '
        Me.AxImgEdit1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxImgEdit1.Location = New System.Drawing.Point(0, 39)
        Me.AxImgEdit1.Name = "AxImgEdit1"
        Me.AxImgEdit1.OcxState = CType(resources.GetObject("AxImgEdit1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxImgEdit1.Size = New System.Drawing.Size(499, 392)
        Me.AxImgEdit1.TabIndex = 2
        '
        'frmViewSign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 431)
        Me.Controls.Add(Me.AxImgEdit1)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmViewSign"
        Me.Text = "frmViewSign"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImgEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnmin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnmax As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AxImgEdit1 As AxImgeditLibCtl.AxImgEdit
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents btnrotateright As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnrotateleft As DevExpress.XtraEditors.SimpleButton
End Class
