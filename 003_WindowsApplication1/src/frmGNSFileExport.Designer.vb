<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGNSFileExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGNSFileExport))
        Me.BarManagerFatcaExp = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.Stylelbl = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.dteditEndOpening = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.dteditStartOpening = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.BarManagerFatcaExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.dteditEndOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditEndOpening.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditStartOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditStartOpening.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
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
        Me.ImageCollectionNew.InsertGalleryImage("savetofile_32x32.png", "images/export/savetofile_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/savetofile_32x32.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "savetofile_32x32.png")
        Me.ImageCollectionNew.InsertGalleryImage("exportto_32x32.png", "images/actions/exportto_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/exportto_32x32.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "exportto_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "exit-module.ico")
        Me.ImageCollectionNew.Images.SetKeyName(3, "action_delete_16x16.png")
        '
        'PanelControl3
        '
        Me.PanelControl3.AutoSize = True
        Me.PanelControl3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelControl3.Controls.Add(Me.PanelControl4)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(975, 95)
        Me.PanelControl3.TabIndex = 0
        '
        'PanelControl4
        '
        Me.PanelControl4.AutoSize = True
        Me.PanelControl4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelControl4.Controls.Add(Me.GroupControl2)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(971, 91)
        Me.PanelControl4.TabIndex = 19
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
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.dteditEndOpening)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Controls.Add(Me.dteditStartOpening)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Location = New System.Drawing.Point(8, 4)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(602, 81)
        Me.GroupControl2.TabIndex = 19
        Me.GroupControl2.Text = "Select Date"
        '
        'dteditEndOpening
        '
        Me.dteditEndOpening.AllowDrop = True
        Me.dteditEndOpening.EditValue = Nothing
        Me.dteditEndOpening.EnterMoveNextControl = True
        Me.dteditEndOpening.Location = New System.Drawing.Point(368, 20)
        Me.dteditEndOpening.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteditEndOpening.Name = "dteditEndOpening"
        Me.dteditEndOpening.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.dteditEndOpening.Properties.Appearance.Options.UseFont = True
        Me.dteditEndOpening.Properties.AutoHeight = False
        Me.dteditEndOpening.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteditEndOpening.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteditEndOpening.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.dteditEndOpening.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditEndOpening.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.dteditEndOpening.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditEndOpening.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.dteditEndOpening.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteditEndOpening.Size = New System.Drawing.Size(208, 22)
        Me.dteditEndOpening.TabIndex = 296
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(306, 26)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(56, 16)
        Me.LabelControl4.StyleController = Me.Stylelbl
        Me.LabelControl4.TabIndex = 297
        Me.LabelControl4.Text = "End Date"
        '
        'dteditStartOpening
        '
        Me.dteditStartOpening.AllowDrop = True
        Me.dteditStartOpening.EditValue = Nothing
        Me.dteditStartOpening.EnterMoveNextControl = True
        Me.dteditStartOpening.Location = New System.Drawing.Point(83, 23)
        Me.dteditStartOpening.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteditStartOpening.Name = "dteditStartOpening"
        Me.dteditStartOpening.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.dteditStartOpening.Properties.Appearance.Options.UseFont = True
        Me.dteditStartOpening.Properties.AutoHeight = False
        Me.dteditStartOpening.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteditStartOpening.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteditStartOpening.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.dteditStartOpening.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditStartOpening.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.dteditStartOpening.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditStartOpening.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.dteditStartOpening.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteditStartOpening.Size = New System.Drawing.Size(208, 22)
        Me.dteditStartOpening.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(10, 26)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(63, 16)
        Me.LabelControl5.StyleController = Me.Stylelbl
        Me.LabelControl5.TabIndex = 294
        Me.LabelControl5.Text = "Start Date"
        '
        'PanelControl1
        '
        Me.PanelControl1.AutoSize = True
        Me.PanelControl1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 29)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(979, 561)
        Me.PanelControl1.TabIndex = 16
        '
        'frmGNSFileExport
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
        Me.Name = "frmGNSFileExport"
        Me.Text = "Generate Filer Entry Set File"
        CType(Me.BarManagerFatcaExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.dteditEndOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditEndOpening.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditStartOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditStartOpening.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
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
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dteditEndOpening As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dteditStartOpening As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Stylelbl As DevExpress.XtraEditors.StyleController
End Class
