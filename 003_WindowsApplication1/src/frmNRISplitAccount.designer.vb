<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNRISplitAccount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNRISplitAccount))
        Me.BarManagerFatcaExp = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Stylelbl = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.ChkDeactivateParent = New DevExpress.XtraEditors.CheckEdit()
        Me.chkOnlyDelete = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.BarManagerFatcaExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ChkDeactivateParent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOnlyDelete.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManagerFatcaExp
        '
        Me.BarManagerFatcaExp.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerFatcaExp.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerFatcaExp.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerFatcaExp.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerFatcaExp.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerFatcaExp.Form = Me
        Me.BarManagerFatcaExp.HideBarsWhenMerging = False
        Me.BarManagerFatcaExp.Images = Me.ImageCollectionNew
        Me.BarManagerFatcaExp.MaxItemId = 1
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerFatcaExp
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(979, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 590)
        Me.barDockControlBottom.Manager = Me.BarManagerFatcaExp
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(979, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManagerFatcaExp
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 561)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(979, 29)
        Me.barDockControlRight.Manager = Me.BarManagerFatcaExp
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 561)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("folder_16x16.png", "images/miscellaneous/folder_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/folder_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "folder_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("import_16x16.png", "images/export/import_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/import_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "import_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "closeSplit_small.ico")
        Me.ImageCollectionNew.Images.SetKeyName(3, "icon.ico")
        '
        'Stylelbl
        '
        Me.Stylelbl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stylelbl.Appearance.Options.UseFont = True
        Me.Stylelbl.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDisabled.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDropDown.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDropDownHeader.Options.UseFont = True
        Me.Stylelbl.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceFocused.Options.UseFont = True
        '
        'PanelControl1
        '
        Me.PanelControl1.AutoSize = True
        Me.PanelControl1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelControl1.Controls.Add(Me.ChkDeactivateParent)
        Me.PanelControl1.Controls.Add(Me.chkOnlyDelete)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 29)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(979, 561)
        Me.PanelControl1.TabIndex = 16
        '
        'ChkDeactivateParent
        '
        Me.ChkDeactivateParent.Location = New System.Drawing.Point(12, 5)
        Me.ChkDeactivateParent.Name = "ChkDeactivateParent"
        Me.ChkDeactivateParent.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDeactivateParent.Properties.Appearance.Options.UseFont = True
        Me.ChkDeactivateParent.Properties.Caption = "Deactivate Party"
        Me.ChkDeactivateParent.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ChkDeactivateParent.Size = New System.Drawing.Size(156, 19)
        Me.ChkDeactivateParent.TabIndex = 309
        '
        'chkOnlyDelete
        '
        Me.chkOnlyDelete.Location = New System.Drawing.Point(174, 5)
        Me.chkOnlyDelete.Name = "chkOnlyDelete"
        Me.chkOnlyDelete.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOnlyDelete.Properties.Appearance.Options.UseFont = True
        Me.chkOnlyDelete.Properties.Caption = "Only Delete"
        Me.chkOnlyDelete.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkOnlyDelete.Size = New System.Drawing.Size(98, 19)
        Me.chkOnlyDelete.TabIndex = 308
        '
        'frmNRISplitAccount
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 590)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmNRISplitAccount"
        Me.Text = "X-Ref"
        CType(Me.BarManagerFatcaExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.ChkDeactivateParent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOnlyDelete.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarManagerFatcaExp As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Stylelbl As DevExpress.XtraEditors.StyleController
    Friend WithEvents chkOnlyDelete As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ChkDeactivateParent As DevExpress.XtraEditors.CheckEdit
End Class
