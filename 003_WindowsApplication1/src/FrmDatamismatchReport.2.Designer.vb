Partial Class FrmDatamismatchReport
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDatamismatchReport))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grpDateCriteria = New DevExpress.XtraEditors.GroupControl()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lbldatefrom = New DevExpress.XtraEditors.LabelControl()
        Me.chkEEntireDate = New DevExpress.XtraEditors.CheckEdit()
        Me.ddpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.chkmodified = New DevExpress.XtraEditors.CheckEdit()
        Me.grpSelectionCriteria = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.chkcmbLDsubtype = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.tabMismatchdata = New DevExpress.XtraTab.XtraTabControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarManagerRptAll = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grpDateCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDateCriteria.SuspendLayout()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEEntireDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkmodified.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpSelectionCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSelectionCriteria.SuspendLayout()
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkcmbLDsubtype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMismatchdata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grpDateCriteria)
        Me.PanelControl1.Controls.Add(Me.grpSelectionCriteria)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 29)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(810, 93)
        Me.PanelControl1.TabIndex = 0
        '
        'grpDateCriteria
        '
        Me.grpDateCriteria.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDateCriteria.AppearanceCaption.Options.UseFont = True
        Me.grpDateCriteria.Controls.Add(Me.ddpTodate)
        Me.grpDateCriteria.Controls.Add(Me.lbldatefrom)
        Me.grpDateCriteria.Controls.Add(Me.chkEEntireDate)
        Me.grpDateCriteria.Controls.Add(Me.ddpFromdate)
        Me.grpDateCriteria.Controls.Add(Me.lblDateTo)
        Me.grpDateCriteria.Controls.Add(Me.chkmodified)
        Me.grpDateCriteria.Location = New System.Drawing.Point(5, 7)
        Me.grpDateCriteria.Name = "grpDateCriteria"
        Me.grpDateCriteria.Size = New System.Drawing.Size(314, 79)
        Me.grpDateCriteria.TabIndex = 84555
        Me.grpDateCriteria.Text = "Date Criteria"
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(186, 51)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpTodate.Name = "ddpTodate"
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Size = New System.Drawing.Size(117, 22)
        Me.ddpTodate.StyleController = Me.stcLabelController
        Me.ddpTodate.TabIndex = 10
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lbldatefrom
        '
        Me.lbldatefrom.Location = New System.Drawing.Point(7, 54)
        Me.lbldatefrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldatefrom.Name = "lbldatefrom"
        Me.lbldatefrom.Size = New System.Drawing.Size(30, 16)
        Me.lbldatefrom.StyleController = Me.stcLabelController
        Me.lbldatefrom.TabIndex = 8
        Me.lbldatefrom.Text = "From"
        '
        'chkEEntireDate
        '
        Me.chkEEntireDate.Location = New System.Drawing.Point(7, 24)
        Me.chkEEntireDate.Name = "chkEEntireDate"
        Me.chkEEntireDate.Properties.Caption = "Entire Date"
        Me.chkEEntireDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEEntireDate.Size = New System.Drawing.Size(99, 20)
        Me.chkEEntireDate.StyleController = Me.stcLabelController
        Me.chkEEntireDate.TabIndex = 84554
        '
        'ddpFromdate
        '
        Me.ddpFromdate.EditValue = Nothing
        Me.ddpFromdate.Location = New System.Drawing.Point(48, 51)
        Me.ddpFromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFromdate.Name = "ddpFromdate"
        Me.ddpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.ddpFromdate.Size = New System.Drawing.Size(99, 22)
        Me.ddpFromdate.StyleController = Me.stcLabelController
        Me.ddpFromdate.TabIndex = 7
        '
        'lblDateTo
        '
        Me.lblDateTo.Location = New System.Drawing.Point(159, 54)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(14, 16)
        Me.lblDateTo.StyleController = Me.stcLabelController
        Me.lblDateTo.TabIndex = 11
        Me.lblDateTo.Text = "To"
        '
        'chkmodified
        '
        Me.chkmodified.Location = New System.Drawing.Point(159, 26)
        Me.chkmodified.Name = "chkmodified"
        Me.chkmodified.Properties.Caption = "Modified Date"
        Me.chkmodified.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkmodified.Size = New System.Drawing.Size(124, 20)
        Me.chkmodified.StyleController = Me.stcLabelController
        Me.chkmodified.TabIndex = 84553
        '
        'grpSelectionCriteria
        '
        Me.grpSelectionCriteria.Appearance.Font = New System.Drawing.Font("Tahoma", 8.999999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSelectionCriteria.Appearance.Options.UseFont = True
        Me.grpSelectionCriteria.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grpSelectionCriteria.AppearanceCaption.Options.UseFont = True
        Me.grpSelectionCriteria.Controls.Add(Me.LabelControl2)
        Me.grpSelectionCriteria.Controls.Add(Me.LabelControl1)
        Me.grpSelectionCriteria.Controls.Add(Me.cmbOption)
        Me.grpSelectionCriteria.Controls.Add(Me.chkcmbLDsubtype)
        Me.grpSelectionCriteria.Location = New System.Drawing.Point(326, 7)
        Me.grpSelectionCriteria.Name = "grpSelectionCriteria"
        Me.grpSelectionCriteria.Size = New System.Drawing.Size(306, 79)
        Me.grpSelectionCriteria.TabIndex = 84554
        Me.grpSelectionCriteria.Text = "Selection Criteria"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(15, 54)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(74, 16)
        Me.LabelControl2.StyleController = Me.stcLabelController
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "LD Sub-Type"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(15, 29)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(41, 16)
        Me.LabelControl1.StyleController = Me.stcLabelController
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Option"
        '
        'cmbOption
        '
        Me.cmbOption.Location = New System.Drawing.Point(97, 26)
        Me.cmbOption.Name = "cmbOption"
        Me.cmbOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOption.Properties.Items.AddRange(New Object() {"ALL", "MISMATCH", "MATCH"})
        Me.cmbOption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cmbOption.Size = New System.Drawing.Size(192, 22)
        Me.cmbOption.StyleController = Me.stcLabelController
        Me.cmbOption.TabIndex = 1
        '
        'chkcmbLDsubtype
        '
        Me.chkcmbLDsubtype.EditValue = ""
        Me.chkcmbLDsubtype.Location = New System.Drawing.Point(97, 51)
        Me.chkcmbLDsubtype.Name = "chkcmbLDsubtype"
        Me.chkcmbLDsubtype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkcmbLDsubtype.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.chkcmbLDsubtype.Size = New System.Drawing.Size(192, 22)
        Me.chkcmbLDsubtype.StyleController = Me.stcLabelController
        Me.chkcmbLDsubtype.TabIndex = 84550
        '
        'tabMismatchdata
        '
        Me.tabMismatchdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMismatchdata.Location = New System.Drawing.Point(0, 122)
        Me.tabMismatchdata.Name = "tabMismatchdata"
        Me.tabMismatchdata.Size = New System.Drawing.Size(810, 352)
        Me.tabMismatchdata.TabIndex = 1
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(810, 29)
        Me.barDockControlRight.Manager = Nothing
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 445)
        '
        'BarDockControl5
        '
        Me.BarDockControl5.CausesValidation = False
        Me.BarDockControl5.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl5.Location = New System.Drawing.Point(810, 29)
        Me.BarDockControl5.Manager = Nothing
        Me.BarDockControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl5.Size = New System.Drawing.Size(0, 445)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("new_32x32.png", "images/actions/new_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/new_32x32.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "new_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "delete_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "pagesetup_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "close_32x32.png")
        '
        'BarManagerRptAll
        '
        Me.BarManagerRptAll.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerRptAll.DockControls.Add(Me.BarDockControl1)
        Me.BarManagerRptAll.Form = Me
        Me.BarManagerRptAll.HideBarsWhenMerging = False
        Me.BarManagerRptAll.Images = Me.ImageCollectionNew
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
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlTop.Appearance.Options.UseFont = True
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerRptAll
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(810, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 474)
        Me.barDockControlBottom.Manager = Me.BarManagerRptAll
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(810, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManagerRptAll
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 445)
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl1.Location = New System.Drawing.Point(810, 29)
        Me.BarDockControl1.Manager = Me.BarManagerRptAll
        Me.BarDockControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl1.Size = New System.Drawing.Size(0, 445)
        '
        'FrmDatamismatchReport
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 474)
        Me.Controls.Add(Me.tabMismatchdata)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.BarDockControl5)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmDatamismatchReport"
        Me.Text = "Data Mismatch/Match Report"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grpDateCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDateCriteria.ResumeLayout(False)
        Me.grpDateCriteria.PerformLayout()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEEntireDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkmodified.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSelectionCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSelectionCriteria.ResumeLayout(False)
        Me.grpSelectionCriteria.PerformLayout()
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkcmbLDsubtype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMismatchdata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
