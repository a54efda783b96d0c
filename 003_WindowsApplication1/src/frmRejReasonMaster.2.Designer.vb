<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRejReasonMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRejReasonMaster))
        Me.imgRejReasonMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.BrMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.pnGrid = New DevExpress.XtraEditors.PanelControl()
        Me.grvwRejReasonMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grRejResonMasterDetails = New DevExpress.XtraGrid.GridControl()
        Me.gcCDSLBranchMasterDetails = New DevExpress.XtraEditors.GroupControl()
        Me.lblBranchCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblBranchname = New DevExpress.XtraEditors.LabelControl()
        Me.lblEmailid = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtReasonCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtReasonDescription = New DevExpress.XtraEditors.TextEdit()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.pnDetails = New DevExpress.XtraEditors.PanelControl()
        CType(Me.imgRejReasonMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grvwRejReasonMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grRejResonMasterDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcCDSLBranchMasterDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcCDSLBranchMasterDetails.SuspendLayout()
        CType(Me.ntxtReasonCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtReasonDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgRejReasonMaster
        '
        Me.imgRejReasonMaster.ImageStream = CType(resources.GetObject("imgRejReasonMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgRejReasonMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgRejReasonMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgRejReasonMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgRejReasonMaster.Images.SetKeyName(3, "SAVE.png")
        Me.imgRejReasonMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgRejReasonMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgRejReasonMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgRejReasonMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'ToolTipController
        '
        Me.ToolTipController.ImageList = Me.imgRejReasonMaster
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'BrMainMenu
        '
        Me.BrMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.BrMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.BrMainMenu.Form = Me
        Me.BrMainMenu.HideBarsWhenMerging = False
        Me.BrMainMenu.Images = Me.ImageCollectionNew
        Me.BrMainMenu.MaxItemId = 0
        Me.BrMainMenu.ToolTipController = Me.ToolTipController
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Custom 3"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BrMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(493, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 323)
        Me.barDockControlBottom.Manager = Me.BrMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(493, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BrMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 294)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(493, 29)
        Me.barDockControlRight.Manager = Me.BrMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 294)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("exporttoxls_16x16.png", "images/export/exporttoxls_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/exporttoxls_16x16.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "exporttoxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "cancel_16x16.png")
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.grRejResonMasterDetails)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 112)
        Me.pnGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(493, 211)
        Me.pnGrid.TabIndex = 7
        '
        'grvwRejReasonMaster
        '
        Me.grvwRejReasonMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwRejReasonMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwRejReasonMaster.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grvwRejReasonMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grvwRejReasonMaster.ColumnPanelRowHeight = 40
        Me.grvwRejReasonMaster.GridControl = Me.grRejResonMasterDetails
        Me.grvwRejReasonMaster.Name = "grvwRejReasonMaster"
        Me.grvwRejReasonMaster.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwRejReasonMaster.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwRejReasonMaster.OptionsBehavior.Editable = False
        Me.grvwRejReasonMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grvwRejReasonMaster.OptionsView.ShowGroupPanel = False
        '
        'grRejResonMasterDetails
        '
        Me.grRejResonMasterDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grRejResonMasterDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grRejResonMasterDetails.Location = New System.Drawing.Point(2, 2)
        Me.grRejResonMasterDetails.MainView = Me.grvwRejReasonMaster
        Me.grRejResonMasterDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grRejResonMasterDetails.MenuManager = Me.BrMainMenu
        Me.grRejResonMasterDetails.Name = "grRejResonMasterDetails"
        Me.grRejResonMasterDetails.Size = New System.Drawing.Size(489, 207)
        Me.grRejResonMasterDetails.TabIndex = 5
        Me.grRejResonMasterDetails.ToolTipController = Me.ToolTipController
        Me.grRejResonMasterDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwRejReasonMaster})
        '
        'gcCDSLBranchMasterDetails
        '
        Me.gcCDSLBranchMasterDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcCDSLBranchMasterDetails.AppearanceCaption.Options.UseFont = True
        Me.gcCDSLBranchMasterDetails.Controls.Add(Me.dnFillDisplay)
        Me.gcCDSLBranchMasterDetails.Controls.Add(Me.ctxtReasonDescription)
        Me.gcCDSLBranchMasterDetails.Controls.Add(Me.ntxtReasonCode)
        Me.gcCDSLBranchMasterDetails.Controls.Add(Me.lblEmailid)
        Me.gcCDSLBranchMasterDetails.Controls.Add(Me.lblBranchname)
        Me.gcCDSLBranchMasterDetails.Controls.Add(Me.lblBranchCode)
        Me.gcCDSLBranchMasterDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcCDSLBranchMasterDetails.Location = New System.Drawing.Point(2, 2)
        Me.gcCDSLBranchMasterDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcCDSLBranchMasterDetails.Name = "gcCDSLBranchMasterDetails"
        Me.gcCDSLBranchMasterDetails.Size = New System.Drawing.Size(489, 79)
        Me.gcCDSLBranchMasterDetails.TabIndex = 0
        Me.gcCDSLBranchMasterDetails.Text = "Reject Reason Details"
        '
        'lblBranchCode
        '
        Me.lblBranchCode.Location = New System.Drawing.Point(7, 30)
        Me.lblBranchCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblBranchCode.Name = "lblBranchCode"
        Me.lblBranchCode.Size = New System.Drawing.Size(30, 16)
        Me.lblBranchCode.StyleController = Me.stccLabelController
        Me.lblBranchCode.TabIndex = 1
        Me.lblBranchCode.Text = "Code"
        Me.lblBranchCode.ToolTipController = Me.ToolTipController
        '
        'lblBranchname
        '
        Me.lblBranchname.Location = New System.Drawing.Point(7, 54)
        Me.lblBranchname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblBranchname.Name = "lblBranchname"
        Me.lblBranchname.Size = New System.Drawing.Size(70, 16)
        Me.lblBranchname.StyleController = Me.stccLabelController
        Me.lblBranchname.TabIndex = 2
        Me.lblBranchname.Text = "Description"
        Me.lblBranchname.ToolTipController = Me.ToolTipController
        '
        'lblEmailid
        '
        Me.lblEmailid.Location = New System.Drawing.Point(7, 197)
        Me.lblEmailid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblEmailid.Name = "lblEmailid"
        Me.lblEmailid.Size = New System.Drawing.Size(38, 13)
        Me.lblEmailid.TabIndex = 10
        Me.lblEmailid.Text = "Email ID"
        '
        'ntxtReasonCode
        '
        Me.ntxtReasonCode.Enabled = False
        Me.ntxtReasonCode.Location = New System.Drawing.Point(85, 27)
        Me.ntxtReasonCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtReasonCode.MenuManager = Me.BrMainMenu
        Me.ntxtReasonCode.Name = "ntxtReasonCode"
        Me.ntxtReasonCode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ntxtReasonCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtReasonCode.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtReasonCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtReasonCode.Properties.Mask.EditMask = "##"
        Me.ntxtReasonCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtReasonCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtReasonCode.Properties.MaxLength = 4
        Me.ntxtReasonCode.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;{}[],.|"
        Me.ntxtReasonCode.Size = New System.Drawing.Size(86, 22)
        Me.ntxtReasonCode.StyleController = Me.stccTextController
        Me.ntxtReasonCode.TabIndex = 3
        Me.ntxtReasonCode.ToolTip = "nReasoncode"
        Me.ntxtReasonCode.ToolTipController = Me.ToolTipController
        '
        'ctxtReasonDescription
        '
        Me.ctxtReasonDescription.Enabled = False
        Me.ctxtReasonDescription.Location = New System.Drawing.Point(85, 51)
        Me.ctxtReasonDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtReasonDescription.MenuManager = Me.BrMainMenu
        Me.ctxtReasonDescription.Name = "ctxtReasonDescription"
        Me.ctxtReasonDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtReasonDescription.Properties.MaxLength = 60
        Me.ctxtReasonDescription.Size = New System.Drawing.Size(395, 22)
        Me.ctxtReasonDescription.StyleController = Me.stccTextController
        Me.ctxtReasonDescription.TabIndex = 4
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(287, -1)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(193, 21)
        Me.dnFillDisplay.StyleController = Me.stccTextController
        Me.dnFillDisplay.TabIndex = 0
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.dnFillDisplay.ToolTipController = Me.ToolTipController
        '
        'pnDetails
        '
        Me.pnDetails.Controls.Add(Me.gcCDSLBranchMasterDetails)
        Me.pnDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnDetails.Location = New System.Drawing.Point(0, 29)
        Me.pnDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnDetails.Name = "pnDetails"
        Me.pnDetails.Size = New System.Drawing.Size(493, 83)
        Me.pnDetails.TabIndex = 6
        '
        'frmRejReasonMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 323)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnDetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmRejReasonMaster"
        Me.Text = "Reject Reason Master"
        CType(Me.imgRejReasonMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grvwRejReasonMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grRejResonMasterDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcCDSLBranchMasterDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcCDSLBranchMasterDetails.ResumeLayout(False)
        Me.gcCDSLBranchMasterDetails.PerformLayout()
        CType(Me.ntxtReasonCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtReasonDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDetails.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
End Class
