<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUTILDBranch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUTILDBranch))
        Me.grConLDBranchMaster = New DevExpress.XtraGrid.GridControl()
        Me.grVwLDBranchMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCDSLCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryctxtCDSLCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.NNSDLCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryctxtNSDLCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.NCCRCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryctxtCCRCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.ccboFirmName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblFirmnumber = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.imgLDBranchMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.pnlFooter = New DevExpress.XtraEditors.PanelControl()
        CType(Me.grConLDBranchMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwLDBranchMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryctxtCDSLCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryctxtNSDLCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryctxtCCRCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboFirmName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLDBranchMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.pnlFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'grConLDBranchMaster
        '
        Me.grConLDBranchMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConLDBranchMaster.Location = New System.Drawing.Point(2, 2)
        Me.grConLDBranchMaster.MainView = Me.grVwLDBranchMaster
        Me.grConLDBranchMaster.Name = "grConLDBranchMaster"
        Me.grConLDBranchMaster.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryctxtCDSLCode, Me.RepositoryctxtNSDLCode, Me.RepositoryctxtCCRCode})
        Me.grConLDBranchMaster.Size = New System.Drawing.Size(490, 362)
        Me.grConLDBranchMaster.TabIndex = 226
        Me.grConLDBranchMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwLDBranchMaster})
        '
        'grVwLDBranchMaster
        '
        Me.grVwLDBranchMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwLDBranchMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwLDBranchMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwLDBranchMaster.ColumnPanelRowHeight = 20
        Me.grVwLDBranchMaster.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CBRANCHCODE, Me.NCDSLCODE, Me.NNSDLCODE, Me.NCCRCODE})
        Me.grVwLDBranchMaster.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwLDBranchMaster.GridControl = Me.grConLDBranchMaster
        Me.grVwLDBranchMaster.Name = "grVwLDBranchMaster"
        Me.grVwLDBranchMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grVwLDBranchMaster.OptionsCustomization.AllowGroup = False
        Me.grVwLDBranchMaster.OptionsDetail.AutoZoomDetail = True
        Me.grVwLDBranchMaster.OptionsMenu.EnableColumnMenu = False
        Me.grVwLDBranchMaster.OptionsView.RowAutoHeight = True
        Me.grVwLDBranchMaster.OptionsView.ShowGroupPanel = False
        '
        'CBRANCHCODE
        '
        Me.CBRANCHCODE.Caption = "Branch Code"
        Me.CBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CBRANCHCODE.Name = "CBRANCHCODE"
        Me.CBRANCHCODE.OptionsColumn.FixedWidth = True
        Me.CBRANCHCODE.Visible = True
        Me.CBRANCHCODE.VisibleIndex = 0
        Me.CBRANCHCODE.Width = 139
        '
        'NCDSLCODE
        '
        Me.NCDSLCODE.Caption = "CDSL Code"
        Me.NCDSLCODE.ColumnEdit = Me.RepositoryctxtCDSLCode
        Me.NCDSLCODE.FieldName = "NCDSLCODE"
        Me.NCDSLCODE.Name = "NCDSLCODE"
        Me.NCDSLCODE.OptionsColumn.FixedWidth = True
        Me.NCDSLCODE.Visible = True
        Me.NCDSLCODE.VisibleIndex = 1
        Me.NCDSLCODE.Width = 110
        '
        'RepositoryctxtCDSLCode
        '
        Me.RepositoryctxtCDSLCode.AutoHeight = False
        Me.RepositoryctxtCDSLCode.Mask.EditMask = "####"
        Me.RepositoryctxtCDSLCode.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryctxtCDSLCode.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryctxtCDSLCode.Name = "RepositoryctxtCDSLCode"
        '
        'NNSDLCODE
        '
        Me.NNSDLCODE.Caption = "NSDL Code"
        Me.NNSDLCODE.ColumnEdit = Me.RepositoryctxtNSDLCode
        Me.NNSDLCODE.FieldName = "NNSDLCODE"
        Me.NNSDLCODE.Name = "NNSDLCODE"
        Me.NNSDLCODE.OptionsColumn.FixedWidth = True
        Me.NNSDLCODE.Visible = True
        Me.NNSDLCODE.VisibleIndex = 2
        Me.NNSDLCODE.Width = 110
        '
        'RepositoryctxtNSDLCode
        '
        Me.RepositoryctxtNSDLCode.AutoHeight = False
        Me.RepositoryctxtNSDLCode.Mask.EditMask = "####"
        Me.RepositoryctxtNSDLCode.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryctxtNSDLCode.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryctxtNSDLCode.Name = "RepositoryctxtNSDLCode"
        '
        'NCCRCODE
        '
        Me.NCCRCODE.Caption = "CCR Code"
        Me.NCCRCODE.ColumnEdit = Me.RepositoryctxtCCRCode
        Me.NCCRCODE.FieldName = "NCCRCODE"
        Me.NCCRCODE.Name = "NCCRCODE"
        Me.NCCRCODE.OptionsColumn.FixedWidth = True
        Me.NCCRCODE.Visible = True
        Me.NCCRCODE.VisibleIndex = 3
        Me.NCCRCODE.Width = 110
        '
        'RepositoryctxtCCRCode
        '
        Me.RepositoryctxtCCRCode.AutoHeight = False
        Me.RepositoryctxtCCRCode.Mask.EditMask = "####"
        Me.RepositoryctxtCCRCode.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryctxtCCRCode.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryctxtCCRCode.Name = "RepositoryctxtCCRCode"
        '
        'ccboFirmName
        '
        Me.ccboFirmName.Location = New System.Drawing.Point(83, 7)
        Me.ccboFirmName.Name = "ccboFirmName"
        Me.ccboFirmName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboFirmName.Properties.ImmediatePopup = True
        Me.ccboFirmName.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ccboFirmName.Size = New System.Drawing.Size(314, 24)
        Me.ccboFirmName.StyleController = Me.stccTextController
        Me.ccboFirmName.TabIndex = 225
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
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = False
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = False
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
        'lblFirmnumber
        '
        Me.lblFirmnumber.Location = New System.Drawing.Point(5, 9)
        Me.lblFirmnumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFirmnumber.Name = "lblFirmnumber"
        Me.lblFirmnumber.Size = New System.Drawing.Size(71, 18)
        Me.lblFirmnumber.StyleController = Me.stccLabelController
        Me.lblFirmnumber.TabIndex = 224
        Me.lblFirmnumber.Text = "FirmName"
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
        'cmdExit
        '
        Me.cmdExit.ImageIndex = 3
        Me.cmdExit.ImageList = Me.imgLDBranchMaster
        Me.cmdExit.Location = New System.Drawing.Point(462, 7)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(26, 23)
        Me.cmdExit.TabIndex = 229
        '
        'imgLDBranchMaster
        '
        Me.imgLDBranchMaster.ImageStream = CType(resources.GetObject("imgLDBranchMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgLDBranchMaster.Images.SetKeyName(0, "REFRESH.png")
        Me.imgLDBranchMaster.Images.SetKeyName(1, "SAVE.png")
        Me.imgLDBranchMaster.Images.SetKeyName(2, "NEW EXCEL 64 1.png")
        Me.imgLDBranchMaster.Images.SetKeyName(3, "NEW EXIT 64 1.png")
        '
        'cmdSave
        '
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imgLDBranchMaster
        Me.cmdSave.Location = New System.Drawing.Point(433, 7)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(26, 23)
        Me.cmdSave.TabIndex = 228
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageIndex = 0
        Me.cmdRefresh.ImageList = Me.imgLDBranchMaster
        Me.cmdRefresh.Location = New System.Drawing.Point(404, 7)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(26, 23)
        Me.cmdRefresh.TabIndex = 227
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
        Me.pnlHeader.Controls.Add(Me.ccboFirmName)
        Me.pnlHeader.Controls.Add(Me.cmdExit)
        Me.pnlHeader.Controls.Add(Me.lblFirmnumber)
        Me.pnlHeader.Controls.Add(Me.cmdSave)
        Me.pnlHeader.Controls.Add(Me.cmdRefresh)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(494, 39)
        Me.pnlHeader.TabIndex = 230
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.grConLDBranchMaster)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFooter.Location = New System.Drawing.Point(0, 39)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(494, 366)
        Me.pnlFooter.TabIndex = 231
        '
        'FrmUTILDBranch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 405)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmUTILDBranch"
        Me.Text = "LD Branch Master"
        CType(Me.grConLDBranchMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwLDBranchMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryctxtCDSLCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryctxtNSDLCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryctxtCCRCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboFirmName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLDBranchMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.pnlFooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
