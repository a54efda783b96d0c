<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommoditymaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommoditymaster))
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar5 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgMastercommodity = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.leExchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtCommodityitem = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpCommodityDet = New DevExpress.XtraEditors.GroupControl()
        Me.grconldcommoditydet = New DevExpress.XtraGrid.GridControl()
        Me.grvwldcommoditydet = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMastercommodity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leExchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCommodityitem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCommodityDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCommodityDet.SuspendLayout()
        CType(Me.grconldcommoditydet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldcommoditydet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar5})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgMastercommodity
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar5
        '
        Me.Bar5.BarName = "Main menu"
        Me.Bar5.DockCol = 0
        Me.Bar5.DockRow = 0
        Me.Bar5.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar5.FloatLocation = New System.Drawing.Point(456, 145)
        Me.Bar5.OptionsBar.AllowQuickCustomization = False
        Me.Bar5.OptionsBar.DisableClose = True
        Me.Bar5.OptionsBar.DisableCustomization = True
        Me.Bar5.OptionsBar.DrawBorder = False
        Me.Bar5.OptionsBar.RotateWhenVertical = False
        Me.Bar5.OptionsBar.UseWholeRow = True
        Me.Bar5.Text = "Main menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(433, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 356)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(433, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 327)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(433, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 327)
        '
        'imgMastercommodity
        '
        Me.imgMastercommodity.ImageStream = CType(resources.GetObject("imgMastercommodity.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgMastercommodity.Images.SetKeyName(0, "ADD.png")
        Me.imgMastercommodity.Images.SetKeyName(1, "DELETE.png")
        Me.imgMastercommodity.Images.SetKeyName(2, "SAVE.png")
        Me.imgMastercommodity.Images.SetKeyName(3, "LD_EXCEL.png")
        Me.imgMastercommodity.Images.SetKeyName(4, "LD_Browse.png")
        Me.imgMastercommodity.Images.SetKeyName(5, "NEW EXIT 24-1.png")
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'leExchange
        '
        Me.leExchange.Location = New System.Drawing.Point(124, 33)
        Me.leExchange.MenuManager = Me.brMainMenu
        Me.leExchange.Name = "leExchange"
        Me.leExchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.leExchange.Properties.NullText = ""
        Me.leExchange.Size = New System.Drawing.Size(105, 20)
        Me.leExchange.StyleController = Me.stccTextController
        Me.leExchange.TabIndex = 0
        '
        'ctxtCommodityitem
        '
        Me.ctxtCommodityitem.Location = New System.Drawing.Point(123, 59)
        Me.ctxtCommodityitem.MenuManager = Me.brMainMenu
        Me.ctxtCommodityitem.Name = "ctxtCommodityitem"
        Me.ctxtCommodityitem.Properties.MaxLength = 10
        Me.ctxtCommodityitem.Size = New System.Drawing.Size(233, 20)
        Me.ctxtCommodityitem.StyleController = Me.stccTextController
        Me.ctxtCommodityitem.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(11, 37)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(57, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Exchange"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(11, 63)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(99, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Commodity Item"
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'grpCommodityDet
        '
        Me.grpCommodityDet.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCommodityDet.AppearanceCaption.Options.UseFont = True
        Me.grpCommodityDet.Controls.Add(Me.LabelControl2)
        Me.grpCommodityDet.Controls.Add(Me.LabelControl1)
        Me.grpCommodityDet.Controls.Add(Me.ctxtCommodityitem)
        Me.grpCommodityDet.Controls.Add(Me.leExchange)
        Me.grpCommodityDet.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpCommodityDet.Location = New System.Drawing.Point(0, 29)
        Me.grpCommodityDet.Name = "grpCommodityDet"
        Me.grpCommodityDet.Size = New System.Drawing.Size(433, 90)
        Me.grpCommodityDet.TabIndex = 0
        Me.grpCommodityDet.Text = "Commodity Items"
        '
        'grconldcommoditydet
        '
        Me.grconldcommoditydet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconldcommoditydet.Location = New System.Drawing.Point(0, 119)
        Me.grconldcommoditydet.MainView = Me.grvwldcommoditydet
        Me.grconldcommoditydet.MenuManager = Me.brMainMenu
        Me.grconldcommoditydet.Name = "grconldcommoditydet"
        Me.grconldcommoditydet.Size = New System.Drawing.Size(433, 237)
        Me.grconldcommoditydet.TabIndex = 4
        Me.grconldcommoditydet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldcommoditydet})
        '
        'grvwldcommoditydet
        '
        Me.grvwldcommoditydet.GridControl = Me.grconldcommoditydet
        Me.grvwldcommoditydet.Name = "grvwldcommoditydet"
        Me.grvwldcommoditydet.OptionsBehavior.Editable = False
        Me.grvwldcommoditydet.OptionsView.ShowAutoFilterRow = True
        Me.grvwldcommoditydet.OptionsView.ShowFooter = True
        Me.grvwldcommoditydet.OptionsView.ShowGroupPanel = False
        '
        'frmCommoditymaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 356)
        Me.Controls.Add(Me.grconldcommoditydet)
        Me.Controls.Add(Me.grpCommodityDet)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmCommoditymaster"
        Me.Text = "Commodity Master"
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMastercommodity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leExchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCommodityitem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCommodityDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCommodityDet.ResumeLayout(False)
        Me.grpCommodityDet.PerformLayout()
        CType(Me.grconldcommoditydet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldcommoditydet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
