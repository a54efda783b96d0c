<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUtiBankMast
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
   Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUtiBankMast))
   Me.GrpNORBENOBankDetails = New DevExpress.XtraEditors.GroupControl()
   Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
   Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
   Me.ntxtBankCode = New DevExpress.XtraEditors.TextEdit()
   Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
   Me.lblUTIBankName = New DevExpress.XtraEditors.LabelControl()
   Me.ctxtBankName = New DevExpress.XtraEditors.TextEdit()
   Me.lblUTIBankcode = New DevExpress.XtraEditors.LabelControl()
   Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
   Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
   Me.imgUTIBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
   Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
   Me.Bar1 = New DevExpress.XtraBars.Bar()
   Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
   Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
   Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
   Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
   Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
   Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
   Me.grConUTIBankMaster = New DevExpress.XtraGrid.GridControl()
   Me.grVwUTIBankMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
   Me.NBANKCODE = New DevExpress.XtraGrid.Columns.GridColumn()
   Me.CBANKNAME = New DevExpress.XtraGrid.Columns.GridColumn()
   Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
   CType(Me.GrpNORBENOBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
   Me.GrpNORBENOBankDetails.SuspendLayout()
   CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.ntxtBankCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.imgUTIBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
   Me.pnlHeader.SuspendLayout()
   CType(Me.grConUTIBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.grVwUTIBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
   CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
   Me.SuspendLayout()
   '
   'GrpNORBENOBankDetails
   '
   Me.GrpNORBENOBankDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.GrpNORBENOBankDetails.Appearance.Options.UseFont = True
   Me.GrpNORBENOBankDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.GrpNORBENOBankDetails.AppearanceCaption.Options.UseFont = True
   Me.GrpNORBENOBankDetails.Controls.Add(Me.DNFillDisplay)
   Me.GrpNORBENOBankDetails.Controls.Add(Me.ntxtBankCode)
   Me.GrpNORBENOBankDetails.Controls.Add(Me.lblUTIBankName)
   Me.GrpNORBENOBankDetails.Controls.Add(Me.ctxtBankName)
   Me.GrpNORBENOBankDetails.Controls.Add(Me.lblUTIBankcode)
   Me.GrpNORBENOBankDetails.Dock = System.Windows.Forms.DockStyle.Fill
   Me.GrpNORBENOBankDetails.Location = New System.Drawing.Point(2, 2)
   Me.GrpNORBENOBankDetails.Margin = New System.Windows.Forms.Padding(4)
   Me.GrpNORBENOBankDetails.Name = "GrpNORBENOBankDetails"
   Me.GrpNORBENOBankDetails.Size = New System.Drawing.Size(557, 88)
   Me.GrpNORBENOBankDetails.TabIndex = 3
   Me.GrpNORBENOBankDetails.Text = "UTI Bank Details"
   '
   'DNFillDisplay
   '
   Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
   Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
   Me.DNFillDisplay.Location = New System.Drawing.Point(346, -2)
   Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4)
   Me.DNFillDisplay.Name = "DNFillDisplay"
   Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
   Me.DNFillDisplay.StyleController = Me.stccLabelController
   Me.DNFillDisplay.TabIndex = 231
   Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
   Me.DNFillDisplay.TextStringFormat = "{0}"
   '
   'stccLabelController
   '
   Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccLabelController.Appearance.Options.UseFont = True
   Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
   Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
   Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
   Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
   Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
   Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
   Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
   Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
   Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
   Me.stccLabelController.AppearanceFocused.Options.UseFont = True
   Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
   '
   'ntxtBankCode
   '
   Me.ntxtBankCode.EnterMoveNextControl = True
   Me.ntxtBankCode.Location = New System.Drawing.Point(102, 32)
   Me.ntxtBankCode.Name = "ntxtBankCode"
   Me.ntxtBankCode.Properties.Appearance.Options.UseTextOptions = True
   Me.ntxtBankCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
   Me.ntxtBankCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
   Me.ntxtBankCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
   Me.ntxtBankCode.Properties.AppearanceFocused.Options.UseTextOptions = True
   Me.ntxtBankCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
   Me.ntxtBankCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
   Me.ntxtBankCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
   Me.ntxtBankCode.Properties.AutoHeight = False
   Me.ntxtBankCode.Properties.Mask.EditMask = "99999"
   Me.ntxtBankCode.Properties.Mask.IgnoreMaskBlank = False
   Me.ntxtBankCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
   Me.ntxtBankCode.Properties.Mask.UseMaskAsDisplayFormat = True
   Me.ntxtBankCode.Properties.MaxLength = 5
   Me.ntxtBankCode.Size = New System.Drawing.Size(78, 23)
   Me.ntxtBankCode.StyleController = Me.stccTextController
   Me.ntxtBankCode.TabIndex = 0
   '
   'stccTextController
   '
   Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
   Me.stccTextController.Appearance.Options.UseFont = True
   Me.stccTextController.Appearance.Options.UseForeColor = True
   Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
   Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
   Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
   Me.stccTextController.AppearanceDisabled.Options.UseFont = True
   Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
   Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
   Me.stccTextController.AppearanceDropDown.Options.UseFont = True
   Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
   Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
   Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
   Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
   Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
   Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
   Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
   Me.stccTextController.AppearanceFocused.Options.UseFont = True
   Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
   Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
   Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
   Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
   '
   'lblUTIBankName
   '
   Me.lblUTIBankName.Location = New System.Drawing.Point(11, 58)
   Me.lblUTIBankName.Margin = New System.Windows.Forms.Padding(4)
   Me.lblUTIBankName.Name = "lblUTIBankName"
   Me.lblUTIBankName.Size = New System.Drawing.Size(78, 18)
   Me.lblUTIBankName.StyleController = Me.stccLabelController
   Me.lblUTIBankName.TabIndex = 190
   Me.lblUTIBankName.Text = "Bank Name"
   '
   'ctxtBankName
   '
   Me.ctxtBankName.EnterMoveNextControl = True
   Me.ctxtBankName.Location = New System.Drawing.Point(102, 58)
   Me.ctxtBankName.Margin = New System.Windows.Forms.Padding(4)
   Me.ctxtBankName.Name = "ctxtBankName"
   Me.ctxtBankName.Properties.AutoHeight = False
   Me.ctxtBankName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
   Me.ctxtBankName.Properties.Mask.IgnoreMaskBlank = False
   Me.ctxtBankName.Properties.MaxLength = 30
   Me.ctxtBankName.Size = New System.Drawing.Size(305, 23)
   Me.ctxtBankName.StyleController = Me.stccTextController
   Me.ctxtBankName.TabIndex = 1
   Me.ctxtBankName.Tag = "Ele=txtbo;RcdLvl=1;ParCh=SLM_CODE;ReFld=SLB_ROWNUM;ParFld=SLM_CODE"
   '
   'lblUTIBankcode
   '
   Me.lblUTIBankcode.Location = New System.Drawing.Point(11, 31)
   Me.lblUTIBankcode.Margin = New System.Windows.Forms.Padding(4)
   Me.lblUTIBankcode.Name = "lblUTIBankcode"
   Me.lblUTIBankcode.Size = New System.Drawing.Size(71, 18)
   Me.lblUTIBankcode.StyleController = Me.stccLabelController
   Me.lblUTIBankcode.TabIndex = 0
   Me.lblUTIBankcode.Text = "Bank Code"
   '
   'DxErrorProvider
   '
   Me.DxErrorProvider.ContainerControl = Me
   '
   'DxValidationProvider
   '
   Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
   '
   'imgUTIBankMaster
   '
   Me.imgUTIBankMaster.ImageStream = CType(resources.GetObject("imgUTIBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
   Me.imgUTIBankMaster.Images.SetKeyName(0, "file.gif")
   Me.imgUTIBankMaster.Images.SetKeyName(1, "modify.gif")
   Me.imgUTIBankMaster.Images.SetKeyName(2, "close.gif")
   Me.imgUTIBankMaster.Images.SetKeyName(3, "search.gif")
   Me.imgUTIBankMaster.Images.SetKeyName(4, "delete.gif")
   Me.imgUTIBankMaster.Images.SetKeyName(5, "help.gif")
   Me.imgUTIBankMaster.Images.SetKeyName(6, "refresh.gif")
   Me.imgUTIBankMaster.Images.SetKeyName(7, "forward.gif")
   Me.imgUTIBankMaster.Images.SetKeyName(8, "print.gif")
   Me.imgUTIBankMaster.Images.SetKeyName(9, "save.png")
   Me.imgUTIBankMaster.Images.SetKeyName(10, "new_doc.png")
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
   Me.brMainMenu.Images = Me.imgUTIBankMaster
   Me.brMainMenu.MaxItemId = 0
   Me.brMainMenu.ToolTipController = Me.ToolTipController
   '
   'Bar1
   '
   Me.Bar1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
   Me.Bar1.Appearance.Options.UseFont = True
   Me.Bar1.BarName = "Custom 1"
   Me.Bar1.DockCol = 0
   Me.Bar1.DockRow = 0
   Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
   Me.Bar1.FloatLocation = New System.Drawing.Point(108, 202)
   Me.Bar1.OptionsBar.AllowQuickCustomization = False
   Me.Bar1.OptionsBar.DisableClose = True
   Me.Bar1.OptionsBar.DisableCustomization = True
   Me.Bar1.OptionsBar.DrawDragBorder = False
   Me.Bar1.OptionsBar.RotateWhenVertical = False
   Me.Bar1.OptionsBar.UseWholeRow = True
   Me.Bar1.Text = "Custom 1"
   '
   'barDockControlTop
   '
   Me.barDockControlTop.CausesValidation = False
   Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
   Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
   Me.barDockControlTop.Size = New System.Drawing.Size(561, 29)
   '
   'barDockControlBottom
   '
   Me.barDockControlBottom.CausesValidation = False
   Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
   Me.barDockControlBottom.Location = New System.Drawing.Point(0, 409)
   Me.barDockControlBottom.Size = New System.Drawing.Size(561, 0)
   '
   'barDockControlLeft
   '
   Me.barDockControlLeft.CausesValidation = False
   Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
   Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
   Me.barDockControlLeft.Size = New System.Drawing.Size(0, 380)
   '
   'barDockControlRight
   '
   Me.barDockControlRight.CausesValidation = False
   Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
   Me.barDockControlRight.Location = New System.Drawing.Point(561, 29)
   Me.barDockControlRight.Size = New System.Drawing.Size(0, 380)
   '
   'ToolTipController
   '
   Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
   Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
   '
   'pnlHeader
   '
   Me.pnlHeader.Controls.Add(Me.GrpNORBENOBankDetails)
   Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
   Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
   Me.pnlHeader.Name = "pnlHeader"
   Me.pnlHeader.Size = New System.Drawing.Size(561, 92)
   Me.pnlHeader.TabIndex = 4
   '
   'grConUTIBankMaster
   '
   Me.grConUTIBankMaster.Dock = System.Windows.Forms.DockStyle.Fill
   Me.grConUTIBankMaster.Location = New System.Drawing.Point(0, 121)
   Me.grConUTIBankMaster.MainView = Me.grVwUTIBankMaster
   Me.grConUTIBankMaster.MenuManager = Me.brMainMenu
   Me.grConUTIBankMaster.Name = "grConUTIBankMaster"
   Me.grConUTIBankMaster.Size = New System.Drawing.Size(561, 288)
   Me.grConUTIBankMaster.TabIndex = 221
   Me.grConUTIBankMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUTIBankMaster, Me.GridView2})
   '
   'grVwUTIBankMaster
   '
   Me.grVwUTIBankMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
   Me.grVwUTIBankMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
   Me.grVwUTIBankMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
   Me.grVwUTIBankMaster.ColumnPanelRowHeight = 20
   Me.grVwUTIBankMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NBANKCODE, Me.CBANKNAME})
   Me.grVwUTIBankMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
   Me.grVwUTIBankMaster.GridControl = Me.grConUTIBankMaster
   Me.grVwUTIBankMaster.Name = "grVwUTIBankMaster"
   Me.grVwUTIBankMaster.OptionsCustomization.AllowColumnMoving = False
   Me.grVwUTIBankMaster.OptionsCustomization.AllowColumnResizing = False
   Me.grVwUTIBankMaster.OptionsCustomization.AllowGroup = False
   Me.grVwUTIBankMaster.OptionsDetail.AutoZoomDetail = True
   Me.grVwUTIBankMaster.OptionsMenu.EnableColumnMenu = False
   Me.grVwUTIBankMaster.OptionsView.RowAutoHeight = True
   Me.grVwUTIBankMaster.OptionsView.ShowAutoFilterRow = True
   Me.grVwUTIBankMaster.OptionsView.ShowGroupPanel = False
   '
   'NBANKCODE
   '
   Me.NBANKCODE.Caption = "BankCode"
   Me.NBANKCODE.FieldName = "NBANKCODE"
   Me.NBANKCODE.Name = "NBANKCODE"
   Me.NBANKCODE.OptionsFilter.AllowFilter = False
   Me.NBANKCODE.Visible = True
   Me.NBANKCODE.VisibleIndex = 0
   Me.NBANKCODE.Width = 90
   '
   'CBANKNAME
   '
   Me.CBANKNAME.Caption = "Bank Name"
   Me.CBANKNAME.FieldName = "CBANKNAME"
   Me.CBANKNAME.Name = "CBANKNAME"
   Me.CBANKNAME.OptionsFilter.AllowFilter = False
   Me.CBANKNAME.Visible = True
   Me.CBANKNAME.VisibleIndex = 1
   Me.CBANKNAME.Width = 315
   '
   'GridView2
   '
   Me.GridView2.GridControl = Me.grConUTIBankMaster
   Me.GridView2.Name = "GridView2"
   Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
   '
   'frmUtiBankMast
   '
   Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
   Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
   Me.ClientSize = New System.Drawing.Size(561, 409)
   Me.Controls.Add(Me.grConUTIBankMaster)
   Me.Controls.Add(Me.pnlHeader)
   Me.Controls.Add(Me.barDockControlLeft)
   Me.Controls.Add(Me.barDockControlRight)
   Me.Controls.Add(Me.barDockControlBottom)
   Me.Controls.Add(Me.barDockControlTop)
   Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
   Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
   Me.KeyPreview = True
   Me.Name = "frmUtiBankMast"
   Me.Text = "UTI Bank"
   CType(Me.GrpNORBENOBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
   Me.GrpNORBENOBankDetails.ResumeLayout(False)
   Me.GrpNORBENOBankDetails.PerformLayout()
   CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.ntxtBankCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.imgUTIBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
   Me.pnlHeader.ResumeLayout(False)
   CType(Me.grConUTIBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.grVwUTIBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
   CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
   Me.ResumeLayout(False)

 End Sub
 Friend WithEvents GrpNORBENOBankDetails As DevExpress.XtraEditors.GroupControl
 Friend WithEvents lblUTIBankName As DevExpress.XtraEditors.LabelControl
 Private WithEvents ctxtBankName As DevExpress.XtraEditors.TextEdit
 Friend WithEvents lblUTIBankcode As DevExpress.XtraEditors.LabelControl
 Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
 Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
 Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
 Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
 Friend WithEvents imgUTIBankMaster As DevExpress.Utils.ImageCollection
 Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
 Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
 Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
 Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
 Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
 Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
 Friend WithEvents ntxtBankCode As DevExpress.XtraEditors.TextEdit
 Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
 Friend WithEvents grConUTIBankMaster As DevExpress.XtraGrid.GridControl
 Friend WithEvents grVwUTIBankMaster As DevExpress.XtraGrid.Views.Grid.GridView
 Friend WithEvents NBANKCODE As DevExpress.XtraGrid.Columns.GridColumn
 Friend WithEvents CBANKNAME As DevExpress.XtraGrid.Columns.GridColumn
 Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
 Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
 Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
