<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCourierMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCourierMaster))
        Me.imgCourierMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtCourierName = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextContoller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtCourierCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.stcclabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.grconCourierMast = New DevExpress.XtraGrid.GridControl()
        Me.grvwCourierMast = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.imgCourierMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ctxtCourierName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextContoller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCourierCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcclabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconCourierMast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwCourierMast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgCourierMaster
        '
        Me.imgCourierMaster.ImageStream = CType(resources.GetObject("imgCourierMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCourierMaster.Images.SetKeyName(0, "LD_ADD.png")
        Me.imgCourierMaster.Images.SetKeyName(1, "LD_EDIT.png")
        Me.imgCourierMaster.Images.SetKeyName(2, "LD_DELETE.png")
        Me.imgCourierMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgCourierMaster.Images.SetKeyName(4, "LD_REFRESH.png")
        Me.imgCourierMaster.Images.SetKeyName(5, "LD_Browse.png")
        Me.imgCourierMaster.Images.SetKeyName(6, "LD_EXCEL.png")
        Me.imgCourierMaster.Images.SetKeyName(7, "LD_EXIT.png")
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.dnFillDisplay)
        Me.GroupControl1.Controls.Add(Me.ctxtCourierName)
        Me.GroupControl1.Controls.Add(Me.ctxtCourierCode)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 29)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(508, 86)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = "Courier Details"
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(335, 0)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(159, 20)
        Me.dnFillDisplay.TabIndex = 4
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'ctxtCourierName
        '
        Me.ctxtCourierName.Location = New System.Drawing.Point(56, 53)
        Me.ctxtCourierName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCourierName.Name = "ctxtCourierName"
        Me.ctxtCourierName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCourierName.Properties.MaxLength = 30
        Me.ctxtCourierName.Size = New System.Drawing.Size(438, 22)
        Me.ctxtCourierName.StyleController = Me.stccTextContoller
        Me.ctxtCourierName.TabIndex = 3
        '
        'stccTextContoller
        '
        Me.stccTextContoller.Appearance.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextContoller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.Appearance.Options.UseBackColor = True
        Me.stccTextContoller.Appearance.Options.UseFont = True
        Me.stccTextContoller.Appearance.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextContoller.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextContoller.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceDisabled.Options.UseFont = True
        Me.stccTextContoller.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextContoller.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.AppearanceDropDown.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceDropDown.Options.UseFont = True
        Me.stccTextContoller.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextContoller.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextContoller.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextContoller.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextContoller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceFocused.Options.UseFont = True
        Me.stccTextContoller.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextContoller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stccTextContoller.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextContoller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stccTextContoller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stccTextContoller.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextContoller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtCourierCode
        '
        Me.ctxtCourierCode.Location = New System.Drawing.Point(56, 28)
        Me.ctxtCourierCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCourierCode.Name = "ctxtCourierCode"
        Me.ctxtCourierCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCourierCode.Properties.MaxLength = 10
        Me.ctxtCourierCode.Size = New System.Drawing.Size(121, 22)
        Me.ctxtCourierCode.StyleController = Me.stccTextContoller
        Me.ctxtCourierCode.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(35, 16)
        Me.LabelControl2.StyleController = Me.stcclabelcontroller
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Name"
        '
        'stcclabelcontroller
        '
        Me.stcclabelcontroller.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcclabelcontroller.Appearance.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcclabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcclabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcclabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcclabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcclabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcclabelcontroller.AppearanceReadOnly.Options.UseFont = True
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(14, 33)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(30, 16)
        Me.LabelControl1.StyleController = Me.stcclabelcontroller
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Code"
        '
        'grconCourierMast
        '
        Me.grconCourierMast.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconCourierMast.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconCourierMast.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grconCourierMast.Location = New System.Drawing.Point(0, 115)
        Me.grconCourierMast.MainView = Me.grvwCourierMast
        Me.grconCourierMast.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconCourierMast.Name = "grconCourierMast"
        Me.grconCourierMast.Size = New System.Drawing.Size(508, 234)
        Me.grconCourierMast.TabIndex = 9
        Me.grconCourierMast.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwCourierMast, Me.GridView2})
        '
        'grvwCourierMast
        '
        Me.grvwCourierMast.ColumnPanelRowHeight = 30
        Me.grvwCourierMast.GridControl = Me.grconCourierMast
        Me.grvwCourierMast.Name = "grvwCourierMast"
        Me.grvwCourierMast.OptionsView.ShowGroupPanel = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grconCourierMast
        Me.GridView2.Name = "GridView2"
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(508, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 349)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(508, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 320)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(508, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 320)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "refresh_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "viewonweb_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("exporttoxls_16x16.png", "images/export/exporttoxls_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/exporttoxls_16x16.png"), 6)
        Me.ImageCollectionNew.Images.SetKeyName(6, "exporttoxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "cancel_16x16.png")
        '
        'frmCourierMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 349)
        Me.Controls.Add(Me.grconCourierMast)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmCourierMaster"
        Me.Text = "Courier Master"
        CType(Me.imgCourierMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ctxtCourierName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextContoller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCourierCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcclabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconCourierMast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwCourierMast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
