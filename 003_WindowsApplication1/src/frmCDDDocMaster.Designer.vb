<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCDDDocMaster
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCDDDocMaster))
        Me.GrpSubProductDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtDocDesc = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgProfileMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtDocCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblProfileName = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblProfileCode = New DevExpress.XtraEditors.LabelControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.grConCDDDocMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwCDDDocMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CDOCCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CDOCDESC = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSubProductDetails.SuspendLayout()
        CType(Me.ctxtDocDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDocCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.grConCDDDocMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCDDDocMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpSubProductDetails
        '
        Me.GrpSubProductDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.Appearance.Options.UseFont = True
        Me.GrpSubProductDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSubProductDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtDocDesc)
        Me.GrpSubProductDetails.Controls.Add(Me.ctxtDocCode)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileName)
        Me.GrpSubProductDetails.Controls.Add(Me.lblProfileCode)
        Me.GrpSubProductDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpSubProductDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpSubProductDetails.Location = New System.Drawing.Point(2, 2)
        Me.GrpSubProductDetails.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpSubProductDetails.Name = "GrpSubProductDetails"
        Me.GrpSubProductDetails.Size = New System.Drawing.Size(566, 81)
        Me.GrpSubProductDetails.TabIndex = 3
        Me.GrpSubProductDetails.Text = "CDD DocMaster"
        '
        'ctxtDocDesc
        '
        Me.ctxtDocDesc.Location = New System.Drawing.Point(161, 51)
        Me.ctxtDocDesc.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtDocDesc.MenuManager = Me.brMainMenu
        Me.ctxtDocDesc.Name = "ctxtDocDesc"
        Me.ctxtDocDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDocDesc.Properties.MaxLength = 100
        Me.ctxtDocDesc.Size = New System.Drawing.Size(396, 22)
        Me.ctxtDocDesc.StyleController = Me.stccTextController
        Me.ctxtDocDesc.TabIndex = 239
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
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(570, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 390)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(570, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 361)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(570, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 361)
        '
        'imgProfileMaster
        '
        Me.imgProfileMaster.ImageStream = CType(resources.GetObject("imgProfileMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgProfileMaster.Images.SetKeyName(0, "save2.ico")
        Me.imgProfileMaster.Images.SetKeyName(1, "Find.ico")
        Me.imgProfileMaster.Images.SetKeyName(2, "Exit.ico")
        Me.imgProfileMaster.Images.SetKeyName(3, "New.ico")
        Me.imgProfileMaster.Images.SetKeyName(4, "undone.ico")
        Me.imgProfileMaster.Images.SetKeyName(5, "delete.ico")
        Me.imgProfileMaster.Images.SetKeyName(6, "refresh.ico")
        Me.imgProfileMaster.Images.SetKeyName(7, "Close.ico")
        Me.imgProfileMaster.Images.SetKeyName(8, "Com1.ico")
        Me.imgProfileMaster.Images.SetKeyName(9, "Com2.ico")
        Me.imgProfileMaster.Images.SetKeyName(10, "Com3.ico")
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtDocCode
        '
        Me.ctxtDocCode.Location = New System.Drawing.Point(161, 26)
        Me.ctxtDocCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtDocCode.MenuManager = Me.brMainMenu
        Me.ctxtDocCode.Name = "ctxtDocCode"
        Me.ctxtDocCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDocCode.Properties.MaxLength = 10
        Me.ctxtDocCode.Size = New System.Drawing.Size(396, 22)
        Me.ctxtDocCode.StyleController = Me.stccTextController
        Me.ctxtDocCode.TabIndex = 235
        '
        'lblProfileName
        '
        Me.lblProfileName.Location = New System.Drawing.Point(14, 55)
        Me.lblProfileName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.Size = New System.Drawing.Size(136, 16)
        Me.lblProfileName.StyleController = Me.stccLabelController
        Me.lblProfileName.TabIndex = 234
        Me.lblProfileName.Text = "Document Desciption"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblProfileCode
        '
        Me.lblProfileCode.Location = New System.Drawing.Point(13, 30)
        Me.lblProfileCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblProfileCode.Name = "lblProfileCode"
        Me.lblProfileCode.Size = New System.Drawing.Size(96, 16)
        Me.lblProfileCode.StyleController = Me.stccLabelController
        Me.lblProfileCode.TabIndex = 232
        Me.lblProfileCode.Text = "Document Code"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(385, -1)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 20)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 231
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "Record {0} of {1}"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.grConCDDDocMaster)
        Me.pnlHeader.Controls.Add(Me.GrpSubProductDetails)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(570, 361)
        Me.pnlHeader.TabIndex = 4
        '
        'grConCDDDocMaster
        '
        Me.grConCDDDocMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCDDDocMaster.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConCDDDocMaster.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grConCDDDocMaster.Location = New System.Drawing.Point(2, 83)
        Me.grConCDDDocMaster.MainView = Me.grVwCDDDocMaster
        Me.grConCDDDocMaster.Margin = New System.Windows.Forms.Padding(2)
        Me.grConCDDDocMaster.MenuManager = Me.brMainMenu
        Me.grConCDDDocMaster.Name = "grConCDDDocMaster"
        Me.grConCDDDocMaster.Size = New System.Drawing.Size(566, 276)
        Me.grConCDDDocMaster.TabIndex = 4
        Me.grConCDDDocMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCDDDocMaster})
        '
        'grVwCDDDocMaster
        '
        Me.grVwCDDDocMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwCDDDocMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwCDDDocMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwCDDDocMaster.ColumnPanelRowHeight = 20
        Me.grVwCDDDocMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CDOCCODE, Me.CDOCDESC})
        Me.grVwCDDDocMaster.GridControl = Me.grConCDDDocMaster
        Me.grVwCDDDocMaster.Name = "grVwCDDDocMaster"
        Me.grVwCDDDocMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwCDDDocMaster.OptionsCustomization.AllowColumnResizing = False
        Me.grVwCDDDocMaster.OptionsCustomization.AllowGroup = False
        Me.grVwCDDDocMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwCDDDocMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwCDDDocMaster.OptionsView.RowAutoHeight = True
        Me.grVwCDDDocMaster.OptionsView.ShowAutoFilterRow = True
        Me.grVwCDDDocMaster.OptionsView.ShowGroupPanel = False
        '
        'CDOCCODE
        '
        Me.CDOCCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDOCCODE.AppearanceCell.Options.UseFont = True
        Me.CDOCCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDOCCODE.AppearanceHeader.Options.UseFont = True
        Me.CDOCCODE.Caption = "Document Code"
        Me.CDOCCODE.FieldName = "CDOCCODE"
        Me.CDOCCODE.Name = "CDOCCODE"
        Me.CDOCCODE.OptionsFilter.AllowFilter = False
        Me.CDOCCODE.Visible = True
        Me.CDOCCODE.VisibleIndex = 0
        '
        'CDOCDESC
        '
        Me.CDOCDESC.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDOCDESC.AppearanceCell.Options.UseFont = True
        Me.CDOCDESC.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDOCDESC.AppearanceHeader.Options.UseFont = True
        Me.CDOCDESC.Caption = "Document Desciption"
        Me.CDOCDESC.FieldName = "CDOCDESC"
        Me.CDOCDESC.Name = "CDOCDESC"
        Me.CDOCDESC.OptionsFilter.AllowFilter = False
        Me.CDOCDESC.Visible = True
        Me.CDOCDESC.VisibleIndex = 1
        '
        'frmCDDDocMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 390)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmCDDDocMaster"
        Me.Text = "CDD DocMaster"
        CType(Me.GrpSubProductDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSubProductDetails.ResumeLayout(False)
        Me.GrpSubProductDetails.PerformLayout()
        CType(Me.ctxtDocDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgProfileMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDocCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.grConCDDDocMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCDDDocMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
