<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmidbiprofilemast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbiprofilemast))
        Me.GrpAgentMaster = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblRemark = New DevExpress.XtraEditors.LabelControl()
        Me.lblProfileName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtRemarks = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtProfileName = New DevExpress.XtraEditors.TextEdit()
        Me.lblProfileId = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtProfileID = New DevExpress.XtraEditors.TextEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgNORBENOProfileMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConNORBENOProfileMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwNORBENOProfileMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CPROFILEID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPROFILENAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CREMARKS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.GrpAgentMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAgentMaster.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemarks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProfileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProfileID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNORBENOProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConNORBENOProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNORBENOProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpAgentMaster
        '
        Me.GrpAgentMaster.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAgentMaster.Appearance.Options.UseFont = True
        Me.GrpAgentMaster.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold)
        Me.GrpAgentMaster.AppearanceCaption.Options.UseFont = True
        Me.GrpAgentMaster.Controls.Add(Me.DNFillDisplay)
        Me.GrpAgentMaster.Controls.Add(Me.lblRemark)
        Me.GrpAgentMaster.Controls.Add(Me.lblProfileName)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtRemarks)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtProfileName)
        Me.GrpAgentMaster.Controls.Add(Me.lblProfileId)
        Me.GrpAgentMaster.Controls.Add(Me.ctxtProfileID)
        Me.GrpAgentMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpAgentMaster.Location = New System.Drawing.Point(2, 2)
        Me.GrpAgentMaster.Name = "GrpAgentMaster"
        Me.GrpAgentMaster.Size = New System.Drawing.Size(476, 101)
        Me.GrpAgentMaster.TabIndex = 5
        Me.GrpAgentMaster.Text = "Main Details"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(273, -2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccLabelController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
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
        'lblRemark
        '
        Me.lblRemark.Location = New System.Drawing.Point(13, 78)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(46, 16)
        Me.lblRemark.StyleController = Me.stccLabelController
        Me.lblRemark.TabIndex = 191
        Me.lblRemark.Text = "Remark"
        '
        'lblProfileName
        '
        Me.lblProfileName.Location = New System.Drawing.Point(13, 53)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.Size = New System.Drawing.Size(78, 16)
        Me.lblProfileName.StyleController = Me.stccLabelController
        Me.lblProfileName.TabIndex = 190
        Me.lblProfileName.Text = "Profile Name"
        '
        'ctxtRemarks
        '
        Me.ctxtRemarks.EnterMoveNextControl = True
        Me.ctxtRemarks.Location = New System.Drawing.Point(100, 74)
        Me.ctxtRemarks.Name = "ctxtRemarks"
        Me.ctxtRemarks.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemarks.Properties.MaxLength = 100
        Me.ctxtRemarks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtRemarks.Size = New System.Drawing.Size(369, 22)
        Me.ctxtRemarks.StyleController = Me.stccTextController
        Me.ctxtRemarks.TabIndex = 2
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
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
        'ctxtProfileName
        '
        Me.ctxtProfileName.EnterMoveNextControl = True
        Me.ctxtProfileName.Location = New System.Drawing.Point(100, 49)
        Me.ctxtProfileName.Name = "ctxtProfileName"
        Me.ctxtProfileName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProfileName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtProfileName.Properties.MaxLength = 50
        Me.ctxtProfileName.Size = New System.Drawing.Size(369, 22)
        Me.ctxtProfileName.StyleController = Me.stccTextController
        Me.ctxtProfileName.TabIndex = 1
        Me.ctxtProfileName.Tag = "First Name"
        '
        'lblProfileId
        '
        Me.lblProfileId.Location = New System.Drawing.Point(13, 28)
        Me.lblProfileId.Name = "lblProfileId"
        Me.lblProfileId.Size = New System.Drawing.Size(62, 16)
        Me.lblProfileId.StyleController = Me.stccLabelController
        Me.lblProfileId.TabIndex = 0
        Me.lblProfileId.Text = "Profile ID."
        '
        'ctxtProfileID
        '
        Me.ctxtProfileID.EnterMoveNextControl = True
        Me.ctxtProfileID.Location = New System.Drawing.Point(100, 24)
        Me.ctxtProfileID.Name = "ctxtProfileID"
        Me.ctxtProfileID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtProfileID.Properties.MaxLength = 10
        Me.ctxtProfileID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtProfileID.Size = New System.Drawing.Size(103, 22)
        Me.ctxtProfileID.StyleController = Me.stccTextController
        Me.ctxtProfileID.TabIndex = 0
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgNORBENOProfileMaster
        '
        Me.imgNORBENOProfileMaster.ImageStream = CType(resources.GetObject("imgNORBENOProfileMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNORBENOProfileMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(9, "REFRESH.png")
        Me.imgNORBENOProfileMaster.Images.SetKeyName(10, "OK.png")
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
        Me.brMainMenu.Images = Me.imgNORBENOProfileMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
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
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "UTI-City Master "
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(480, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 358)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(480, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 329)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(480, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 329)
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.LeftBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpAgentMaster)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(480, 105)
        Me.pnlHeader.TabIndex = 6
        '
        'grConNORBENOProfileMaster
        '
        Me.grConNORBENOProfileMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConNORBENOProfileMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNORBENOProfileMaster.Location = New System.Drawing.Point(0, 134)
        Me.grConNORBENOProfileMaster.MainView = Me.grVwNORBENOProfileMaster
        Me.grConNORBENOProfileMaster.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNORBENOProfileMaster.MenuManager = Me.brMainMenu
        Me.grConNORBENOProfileMaster.Name = "grConNORBENOProfileMaster"
        Me.grConNORBENOProfileMaster.Size = New System.Drawing.Size(480, 224)
        Me.grConNORBENOProfileMaster.TabIndex = 221
        Me.grConNORBENOProfileMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNORBENOProfileMaster, Me.GridView2})
        '
        'grVwNORBENOProfileMaster
        '
        Me.grVwNORBENOProfileMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwNORBENOProfileMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwNORBENOProfileMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grVwNORBENOProfileMaster.ColumnPanelRowHeight = 20
        Me.grVwNORBENOProfileMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CPROFILEID, Me.CPROFILENAME, Me.CREMARKS})
        Me.grVwNORBENOProfileMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwNORBENOProfileMaster.GridControl = Me.grConNORBENOProfileMaster
        Me.grVwNORBENOProfileMaster.Name = "grVwNORBENOProfileMaster"
        Me.grVwNORBENOProfileMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwNORBENOProfileMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwNORBENOProfileMaster.OptionsCustomization.AllowGroup = False
        Me.grVwNORBENOProfileMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwNORBENOProfileMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwNORBENOProfileMaster.OptionsView.RowAutoHeight = True
        Me.grVwNORBENOProfileMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwNORBENOProfileMaster.OptionsView.ShowGroupPanel = False
        '
        'CPROFILEID
        '
        Me.CPROFILEID.Caption = "Profile ID"
        Me.CPROFILEID.FieldName = "CPROFILEID"
        Me.CPROFILEID.Name = "CPROFILEID"
        Me.CPROFILEID.OptionsFilter.AllowFilter = False
        Me.CPROFILEID.Visible = True
        Me.CPROFILEID.VisibleIndex = 0
        Me.CPROFILEID.Width = 91
        '
        'CPROFILENAME
        '
        Me.CPROFILENAME.Caption = "Profile Name"
        Me.CPROFILENAME.FieldName = "CPROFILENAME"
        Me.CPROFILENAME.Name = "CPROFILENAME"
        Me.CPROFILENAME.OptionsFilter.AllowFilter = False
        Me.CPROFILENAME.Visible = True
        Me.CPROFILENAME.VisibleIndex = 1
        Me.CPROFILENAME.Width = 134
        '
        'CREMARKS
        '
        Me.CREMARKS.Caption = "Remark"
        Me.CREMARKS.FieldName = "CREMARKS"
        Me.CREMARKS.Name = "CREMARKS"
        Me.CREMARKS.OptionsFilter.AllowFilter = False
        Me.CREMARKS.Visible = True
        Me.CREMARKS.VisibleIndex = 2
        Me.CREMARKS.Width = 141
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConNORBENOProfileMaster
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'frmidbiprofilemast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 358)
        Me.Controls.Add(Me.grConNORBENOProfileMaster)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmidbiprofilemast"
        Me.Text = "NORBENO Profile Master"
        CType(Me.GrpAgentMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAgentMaster.ResumeLayout(False)
        Me.GrpAgentMaster.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemarks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProfileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProfileID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNORBENOProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConNORBENOProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNORBENOProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
