<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmISICmaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmISICmaster))
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtisicglobalDesc = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgProfileMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtisiclocalDesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtisicglobalcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtisiclocalcode = New DevExpress.XtraEditors.TextEdit()
        Me.lblProfileName = New DevExpress.XtraEditors.LabelControl()
        Me.lblProfileCode = New DevExpress.XtraEditors.LabelControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConISICMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwISICMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CLOCALISICCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLOCALISICDESC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CGLOBALISICCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CGLOBALISICDES = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtisicglobalDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtisiclocalDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtisicglobalcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtisiclocalcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConISICMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwISICMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl4)
        Me.GrpSubProductDetails.Controls.Add(Me.LabelControl1)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtisicglobalDesc)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtisiclocalDesc)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtisicglobalcode)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtisiclocalcode)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileCode)
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(756, 100)
        Me.GrpSubProductDetails.TabIndex = 3
        Me.GrpSubProductDetails.Text = "Main Details"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Location = New System.Drawing.Point(299, 65)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(109, 18)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 246
        Me.LabelControl4.Text = "Global ISIC Desc"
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
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(11, 65)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(109, 18)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 243
        Me.LabelControl1.Text = "Global ISIC Code"
        '
        'ctxtisicglobalDesc
        '
        Me.ctxtisicglobalDesc.Location = New System.Drawing.Point(416, 64)
        Me.ctxtisicglobalDesc.MenuManager = Me.brMainMenu
        Me.ctxtisicglobalDesc.Name = "ctxtisicglobalDesc"
        Me.ctxtisicglobalDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtisicglobalDesc.Size = New System.Drawing.Size(330, 24)
        Me.ctxtisicglobalDesc.StyleController = Me.stccTextController
        Me.ctxtisicglobalDesc.TabIndex = 240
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
        Me.brMainMenu.Images = Me.imgProfileMaster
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
        Me.barDockControlTop.Size = New System.Drawing.Size(760, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 501)
        Me.barDockControlBottom.Size = New System.Drawing.Size(760, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 472)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(760, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 472)
        '
        'imgProfileMaster
        '
        Me.imgProfileMaster.ImageStream = CType(resources.GetObject("imgProfileMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgProfileMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgProfileMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgProfileMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgProfileMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgProfileMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgProfileMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgProfileMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgProfileMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgProfileMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgProfileMaster.Images.SetKeyName(9, "REFRESH.png")
        Me.imgProfileMaster.Images.SetKeyName(10, "OK.png")
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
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
        'ctxtisiclocalDesc
        '
        Me.ctxtisiclocalDesc.Location = New System.Drawing.Point(416, 36)
        Me.ctxtisiclocalDesc.MenuManager = Me.brMainMenu
        Me.ctxtisiclocalDesc.Name = "ctxtisiclocalDesc"
        Me.ctxtisiclocalDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtisiclocalDesc.Size = New System.Drawing.Size(330, 24)
        Me.ctxtisiclocalDesc.StyleController = Me.stccTextController
        Me.ctxtisiclocalDesc.TabIndex = 239
        '
        'ctxtisicglobalcode
        '
        Me.ctxtisicglobalcode.Location = New System.Drawing.Point(130, 64)
        Me.ctxtisicglobalcode.MenuManager = Me.brMainMenu
        Me.ctxtisicglobalcode.Name = "ctxtisicglobalcode"
        Me.ctxtisicglobalcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtisicglobalcode.Properties.MaxLength = 10
        Me.ctxtisicglobalcode.Size = New System.Drawing.Size(155, 24)
        Me.ctxtisicglobalcode.StyleController = Me.stccTextController
        Me.ctxtisicglobalcode.TabIndex = 236
        '
        'ctxtisiclocalcode
        '
        Me.ctxtisiclocalcode.Location = New System.Drawing.Point(130, 34)
        Me.ctxtisiclocalcode.MenuManager = Me.brMainMenu
        Me.ctxtisiclocalcode.Name = "ctxtisiclocalcode"
        Me.ctxtisiclocalcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtisiclocalcode.Properties.MaxLength = 10
        Me.ctxtisiclocalcode.Size = New System.Drawing.Size(155, 24)
        Me.ctxtisiclocalcode.StyleController = Me.stccTextController
        Me.ctxtisiclocalcode.TabIndex = 235
        '
        'lblProfileName
        '
        Me.lblProfileName.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfileName.Location = New System.Drawing.Point(300, 39)
        Me.lblProfileName.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.Size = New System.Drawing.Size(103, 18)
        Me.lblProfileName.StyleController = Me.stccLabelController
        Me.lblProfileName.TabIndex = 234
        Me.lblProfileName.Text = "Local ISIC Desc"
        '
        'lblProfileCode
        '
        Me.lblProfileCode.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfileCode.Location = New System.Drawing.Point(11, 37)
        Me.lblProfileCode.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.lblProfileCode.Name = "lblProfileCode"
        Me.lblProfileCode.Size = New System.Drawing.Size(103, 18)
        Me.lblProfileCode.StyleController = Me.stccLabelController
        Me.lblProfileCode.TabIndex = 232
        Me.lblProfileCode.Text = "Local ISIC Code"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(513, -1)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(241, 24)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.grConISICMaster)
        Me.pnlHeader.Controls.Add(Me.GrpSubProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(760, 472)
        Me.pnlHeader.TabIndex = 4
        '
        'grConISICMaster
        '
        Me.grConISICMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConISICMaster.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grConISICMaster.Location = New System.Drawing.Point(2, 102)
        Me.grConISICMaster.MainView = Me.grVwISICMaster
        Me.grConISICMaster.MenuManager = Me.brMainMenu
        Me.grConISICMaster.Name = "grConISICMaster"
        Me.grConISICMaster.Size = New System.Drawing.Size(756, 368)
        Me.grConISICMaster.TabIndex = 4
        Me.grConISICMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwISICMaster})
        '
        'grVwISICMaster
        '
        Me.grVwISICMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwISICMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwISICMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grVwISICMaster.ColumnPanelRowHeight = 20
        Me.grVwISICMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CLOCALISICCODE, Me.CLOCALISICDESC, Me.CGLOBALISICCODE, Me.CGLOBALISICDES})
        Me.grVwISICMaster.GridControl = Me.grConISICMaster
        Me.grVwISICMaster.Name = "grVwISICMaster"
        Me.grVwISICMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwISICMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwISICMaster.OptionsCustomization.AllowGroup = False
        Me.grVwISICMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwISICMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwISICMaster.OptionsView.RowAutoHeight = True
        Me.grVwISICMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwISICMaster.OptionsView.ShowGroupPanel = False
        '
        'CLOCALISICCODE
        '
        Me.CLOCALISICCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLOCALISICCODE.AppearanceCell.Options.UseFont = True
        Me.CLOCALISICCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLOCALISICCODE.AppearanceHeader.Options.UseFont = True
        Me.CLOCALISICCODE.Caption = "Local ISIC Code"
        Me.CLOCALISICCODE.FieldName = "CLOCALISICCODE"
        Me.CLOCALISICCODE.Name = "CLOCALISICCODE"
        Me.CLOCALISICCODE.OptionsFilter.AllowFilter = False
        Me.CLOCALISICCODE.Visible = True
        Me.CLOCALISICCODE.VisibleIndex = 0
        '
        'CLOCALISICDESC
        '
        Me.CLOCALISICDESC.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLOCALISICDESC.AppearanceCell.Options.UseFont = True
        Me.CLOCALISICDESC.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLOCALISICDESC.AppearanceHeader.Options.UseFont = True
        Me.CLOCALISICDESC.Caption = "Local ISIC Desc"
        Me.CLOCALISICDESC.FieldName = "CLOCALISICDESC"
        Me.CLOCALISICDESC.Name = "CLOCALISICDESC"
        Me.CLOCALISICDESC.OptionsFilter.AllowFilter = False
        Me.CLOCALISICDESC.Visible = True
        Me.CLOCALISICDESC.VisibleIndex = 1
        '
        'CGLOBALISICCODE
        '
        Me.CGLOBALISICCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGLOBALISICCODE.AppearanceCell.Options.UseFont = True
        Me.CGLOBALISICCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGLOBALISICCODE.AppearanceHeader.Options.UseFont = True
        Me.CGLOBALISICCODE.Caption = "Global ISIC Code"
        Me.CGLOBALISICCODE.FieldName = "CGLOBALISICCODE"
        Me.CGLOBALISICCODE.Name = "CGLOBALISICCODE"
        Me.CGLOBALISICCODE.OptionsFilter.AllowFilter = False
        Me.CGLOBALISICCODE.Visible = True
        Me.CGLOBALISICCODE.VisibleIndex = 2
        '
        'CGLOBALISICDES
        '
        Me.CGLOBALISICDES.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGLOBALISICDES.AppearanceCell.Options.UseFont = True
        Me.CGLOBALISICDES.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGLOBALISICDES.AppearanceHeader.Options.UseFont = True
        Me.CGLOBALISICDES.Caption = "Global ISIC Desc"
        Me.CGLOBALISICDES.FieldName = "CGLOBALISICDES"
        Me.CGLOBALISICDES.Name = "CGLOBALISICDES"
        Me.CGLOBALISICDES.OptionsFilter.AllowFilter = False
        Me.CGLOBALISICDES.Visible = True
        Me.CGLOBALISICDES.VisibleIndex = 3
        '
        'frmISICmaster
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 501)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmISICmaster"
        Me.Text = "ISIC Master"
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtisicglobalDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtisiclocalDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtisicglobalcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtisiclocalcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConISICMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwISICMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
