<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIdbibankmast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIdbibankmast))
        Me.GrpNORBENOBankDetails = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblBankName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBankName = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblBankcode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBankCode = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgNORBENOBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConNORBENOBankMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwNORBENOBankMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CBANKCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBANKNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.GrpNORBENOBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpNORBENOBankDetails.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNORBENOBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConNORBENOBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNORBENOBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpNORBENOBankDetails
        '
        Me.GrpNORBENOBankDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpNORBENOBankDetails.Appearance.Options.UseFont = True
        Me.GrpNORBENOBankDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpNORBENOBankDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpNORBENOBankDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpNORBENOBankDetails.Controls.Add(Me.lblBankName)
        Me.GrpNORBENOBankDetails.Controls.Add(Me.ctxtBankName)
        Me.GrpNORBENOBankDetails.Controls.Add(Me.lblBankcode)
        Me.GrpNORBENOBankDetails.Controls.Add(Me.ctxtBankCode)
        Me.GrpNORBENOBankDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpNORBENOBankDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpNORBENOBankDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpNORBENOBankDetails.Name = "GrpNORBENOBankDetails"
        Me.GrpNORBENOBankDetails.Size = New System.Drawing.Size(536, 90)
        Me.GrpNORBENOBankDetails.TabIndex = 2
        Me.GrpNORBENOBankDetails.Text = "Bank Details"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Appearance.Options.UseForeColor = True
        Me.DNFillDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(322, -2)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 232
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblBankName
        '
        Me.lblBankName.Location = New System.Drawing.Point(9, 56)
        Me.lblBankName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(78, 18)
        Me.lblBankName.StyleController = Me.stccLabelController
        Me.lblBankName.TabIndex = 190
        Me.lblBankName.Text = "Bank Name"
        '
        'ctxtBankName
        '
        Me.ctxtBankName.EnterMoveNextControl = True
        Me.ctxtBankName.Location = New System.Drawing.Point(96, 56)
        Me.ctxtBankName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtBankName.Name = "ctxtBankName"
        Me.ctxtBankName.Properties.AutoHeight = False
        Me.ctxtBankName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtBankName.Properties.MaxLength = 50
        Me.ctxtBankName.Size = New System.Drawing.Size(316, 23)
        Me.ctxtBankName.StyleController = Me.stccTextController
        Me.ctxtBankName.TabIndex = 1
        Me.ctxtBankName.Tag = "First Name"
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'lblBankcode
        '
        Me.lblBankcode.Location = New System.Drawing.Point(9, 31)
        Me.lblBankcode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBankcode.Name = "lblBankcode"
        Me.lblBankcode.Size = New System.Drawing.Size(71, 18)
        Me.lblBankcode.StyleController = Me.stccLabelController
        Me.lblBankcode.TabIndex = 0
        Me.lblBankcode.Text = "Bank Code"
        '
        'ctxtBankCode
        '
        Me.ctxtBankCode.EnterMoveNextControl = True
        Me.ctxtBankCode.Location = New System.Drawing.Point(96, 31)
        Me.ctxtBankCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtBankCode.Name = "ctxtBankCode"
        Me.ctxtBankCode.Properties.AutoHeight = False
        Me.ctxtBankCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankCode.Properties.MaxLength = 10
        Me.ctxtBankCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtBankCode.Size = New System.Drawing.Size(95, 23)
        Me.ctxtBankCode.StyleController = Me.stccTextController
        Me.ctxtBankCode.TabIndex = 0
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgNORBENOBankMaster
        '
        Me.imgNORBENOBankMaster.ImageStream = CType(resources.GetObject("imgNORBENOBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNORBENOBankMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(9, "REFRESH.png")
        Me.imgNORBENOBankMaster.Images.SetKeyName(10, "OK.png")
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgNORBENOBankMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "UTI-City Master "
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(540, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 405)
        Me.barDockControlBottom.Size = New System.Drawing.Size(540, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 376)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(540, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 376)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpNORBENOBankDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(540, 94)
        Me.pnlHeader.TabIndex = 4
        '
        'grConNORBENOBankMaster
        '
        Me.grConNORBENOBankMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConNORBENOBankMaster.Location = New System.Drawing.Point(0, 123)
        Me.grConNORBENOBankMaster.MainView = Me.grVwNORBENOBankMaster
        Me.grConNORBENOBankMaster.MenuManager = Me.brMainMenu
        Me.grConNORBENOBankMaster.Name = "grConNORBENOBankMaster"
        Me.grConNORBENOBankMaster.Size = New System.Drawing.Size(540, 282)
        Me.grConNORBENOBankMaster.TabIndex = 221
        Me.grConNORBENOBankMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNORBENOBankMaster, Me.GridView2})
        '
        'grVwNORBENOBankMaster
        '
        Me.grVwNORBENOBankMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwNORBENOBankMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwNORBENOBankMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwNORBENOBankMaster.ColumnPanelRowHeight = 20
        Me.grVwNORBENOBankMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CBANKCODE, Me.CBANKNAME})
        Me.grVwNORBENOBankMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwNORBENOBankMaster.GridControl = Me.grConNORBENOBankMaster
        Me.grVwNORBENOBankMaster.Name = "grVwNORBENOBankMaster"
        Me.grVwNORBENOBankMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwNORBENOBankMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwNORBENOBankMaster.OptionsCustomization.AllowGroup = False
        Me.grVwNORBENOBankMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwNORBENOBankMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwNORBENOBankMaster.OptionsView.RowAutoHeight = True
        Me.grVwNORBENOBankMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwNORBENOBankMaster.OptionsView.ShowGroupPanel = False
        '
        'CBANKCODE
        '
        Me.CBANKCODE.Caption = "Bank Code"
        Me.CBANKCODE.FieldName = "CBANKCODE"
        Me.CBANKCODE.Name = "CBANKCODE"
        Me.CBANKCODE.OptionsFilter.AllowFilter = False
        Me.CBANKCODE.Visible = True
        Me.CBANKCODE.VisibleIndex = 0
        Me.CBANKCODE.Width = 110
        '
        'CBANKNAME
        '
        Me.CBANKNAME.Caption = "Bank Name"
        Me.CBANKNAME.FieldName = "CBANKNAME"
        Me.CBANKNAME.Name = "CBANKNAME"
        Me.CBANKNAME.OptionsFilter.AllowFilter = False
        Me.CBANKNAME.Visible = True
        Me.CBANKNAME.VisibleIndex = 1
        Me.CBANKNAME.Width = 460
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConNORBENOBankMaster
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'frmIdbibankmast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 405)
        Me.Controls.Add(Me.grConNORBENOBankMaster)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmIdbibankmast"
        Me.Text = "NORBENO Bank Master"
        CType(Me.GrpNORBENOBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpNORBENOBankDetails.ResumeLayout(False)
        Me.GrpNORBENOBankDetails.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNORBENOBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConNORBENOBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNORBENOBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
