<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDomainName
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDomainName))
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtDomainname = New DevExpress.XtraEditors.TextEdit()
        Me.lblDomainname = New DevExpress.XtraEditors.LabelControl()
        Me.Bar5 = New DevExpress.XtraBars.Bar()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImgDomain = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDomainname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgDomain, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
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
        'ctxtDomainname
        '
        Me.ctxtDomainname.Location = New System.Drawing.Point(106, 59)
        Me.ctxtDomainname.Name = "ctxtDomainname"
        Me.ctxtDomainname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtDomainname.Properties.MaxLength = 50
        Me.ctxtDomainname.Size = New System.Drawing.Size(204, 22)
        Me.ctxtDomainname.StyleController = Me.stccLabelController
        Me.ctxtDomainname.TabIndex = 0
        '
        'lblDomainname
        '
        Me.lblDomainname.Location = New System.Drawing.Point(9, 62)
        Me.lblDomainname.Name = "lblDomainname"
        Me.lblDomainname.Size = New System.Drawing.Size(86, 16)
        Me.lblDomainname.StyleController = Me.stccLabelController
        Me.lblDomainname.TabIndex = 3
        Me.lblDomainname.Text = "Domain Name"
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
        'Bar1
        '
        Me.Bar1.BarName = "Main menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(456, 145)
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main menu"
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImgDomain
        Me.brMainMenu.LargeImages = Me.ImgDomain
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.FloatLocation = New System.Drawing.Point(456, 145)
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(372, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 115)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(372, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 86)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(372, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 86)
        '
        'ImgDomain
        '
        Me.ImgDomain.ImageStream = CType(resources.GetObject("ImgDomain.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgDomain.InsertGalleryImage("add_16x16.png", "images/actions/add_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/add_16x16.png"), 0)
        Me.ImgDomain.Images.SetKeyName(0, "add_16x16.png")
        Me.ImgDomain.Images.SetKeyName(1, "LD_SAVE.png")
        Me.ImgDomain.Images.SetKeyName(2, "LD_Browse.png")
        Me.ImgDomain.InsertGalleryImage("delete_16x16.png", "images/edit/delete_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/delete_16x16.png"), 3)
        Me.ImgDomain.Images.SetKeyName(3, "delete_16x16.png")
        Me.ImgDomain.InsertGalleryImage("exporttoxls_16x16.png", "images/export/exporttoxls_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/exporttoxls_16x16.png"), 4)
        Me.ImgDomain.Images.SetKeyName(4, "exporttoxls_16x16.png")
        Me.ImgDomain.Images.SetKeyName(5, "LD_EXIT.png")
        '
        'FrmDomainName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 115)
        Me.Controls.Add(Me.lblDomainname)
        Me.Controls.Add(Me.ctxtDomainname)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmDomainName"
        Me.Text = "Domain Name"
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDomainname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgDomain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
