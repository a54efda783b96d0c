<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDalvezoBlockSeries
    Inherits WindowsApplication1.FrmCDSLBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDalvezoBlockSeries))
        Me.LayCtrlCourier = New DevExpress.XtraLayout.LayoutControl()
        Me.spnEndRange = New DevExpress.XtraEditors.SpinEdit()
        Me.spnStartRange = New DevExpress.XtraEditors.SpinEdit()
        Me.ctxtSeriesCode = New DevExpress.XtraEditors.TextEdit()
        Me.cbooption = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.laygrpCourIntroAnalyst = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblCode = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblName = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlCourier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlCourier.SuspendLayout()
        CType(Me.spnEndRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnStartRange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSeriesCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbooption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpCourIntroAnalyst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlCourier)
        Me.MainPanel.Size = New System.Drawing.Size(537, 318)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlCourier, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 121)
        Me.grConAllData.Size = New System.Drawing.Size(533, 195)
        '
        'LayCtrlCourier
        '
        Me.LayCtrlCourier.Controls.Add(Me.spnEndRange)
        Me.LayCtrlCourier.Controls.Add(Me.spnStartRange)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtSeriesCode)
        Me.LayCtrlCourier.Controls.Add(Me.cbooption)
        Me.LayCtrlCourier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlCourier.Images = Me.imageCollection1
        Me.LayCtrlCourier.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlCourier.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlCourier.Name = "LayCtrlCourier"
        Me.LayCtrlCourier.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(648, 129, 310, 316)
        Me.LayCtrlCourier.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlCourier.Root = Me.laygrpRoot
        Me.LayCtrlCourier.Size = New System.Drawing.Size(533, 119)
        Me.LayCtrlCourier.StyleController = Me.StyleController
        Me.LayCtrlCourier.TabIndex = 3
        Me.LayCtrlCourier.Text = "LayoutControl1"
        '
        'spnEndRange
        '
        Me.spnEndRange.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnEndRange.Location = New System.Drawing.Point(249, 56)
        Me.spnEndRange.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.spnEndRange.Name = "spnEndRange"
        Me.spnEndRange.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnEndRange.Properties.Appearance.Options.UseFont = True
        Me.spnEndRange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spnEndRange.Properties.MaxLength = 8
        Me.spnEndRange.Properties.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.spnEndRange.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnEndRange.Size = New System.Drawing.Size(89, 20)
        Me.spnEndRange.StyleController = Me.LayCtrlCourier
        Me.spnEndRange.TabIndex = 11
        '
        'spnStartRange
        '
        Me.spnStartRange.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnStartRange.Location = New System.Drawing.Point(116, 56)
        Me.spnStartRange.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.spnStartRange.Name = "spnStartRange"
        Me.spnStartRange.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spnStartRange.Properties.Appearance.Options.UseFont = True
        Me.spnStartRange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spnStartRange.Properties.MaxLength = 8
        Me.spnStartRange.Properties.MaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.spnStartRange.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnStartRange.Size = New System.Drawing.Size(98, 20)
        Me.spnStartRange.StyleController = Me.LayCtrlCourier
        Me.spnStartRange.TabIndex = 10
        '
        'ctxtSeriesCode
        '
        Me.ctxtSeriesCode.Location = New System.Drawing.Point(116, 32)
        Me.ctxtSeriesCode.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.ctxtSeriesCode.Name = "ctxtSeriesCode"
        Me.ctxtSeriesCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSeriesCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtSeriesCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSeriesCode.Properties.MaxLength = 2
        Me.ctxtSeriesCode.Size = New System.Drawing.Size(98, 20)
        Me.ctxtSeriesCode.StyleController = Me.LayCtrlCourier
        Me.ctxtSeriesCode.TabIndex = 0
        Me.ctxtSeriesCode.Tag = "Mandatory"
        '
        'cbooption
        '
        Me.cbooption.EditValue = "INV"
        Me.cbooption.Location = New System.Drawing.Point(116, 80)
        Me.cbooption.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cbooption.Name = "cbooption"
        Me.cbooption.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbooption.Properties.Appearance.Options.UseFont = True
        Me.cbooption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbooption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cbooption.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cbooption.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Investment Account", "INV", -1)})
        Me.cbooption.Properties.MaxLength = 50
        Me.cbooption.Size = New System.Drawing.Size(220, 20)
        Me.cbooption.StyleController = Me.LayCtrlCourier
        Me.cbooption.TabIndex = 1
        Me.cbooption.Tag = "Mandatory"
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "2.jpg")
        Me.imageCollection1.Images.SetKeyName(6, "4.jpg")
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "LayoutControlGroup1"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpCourIntroAnalyst})
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpRoot.Size = New System.Drawing.Size(533, 119)
        Me.laygrpRoot.TextVisible = False
        '
        'laygrpCourIntroAnalyst
        '
        Me.laygrpCourIntroAnalyst.CaptionImageOptions.Image = CType(resources.GetObject("laygrpCourIntroAnalyst.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.laygrpCourIntroAnalyst.CaptionImageOptions.ImageIndex = 3
        Me.laygrpCourIntroAnalyst.CustomizationFormText = "LayoutControlGroup2"
        Me.laygrpCourIntroAnalyst.HeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.laygrpCourIntroAnalyst.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblCode, Me.LayoutControlItem1, Me.lblName, Me.LayoutControlItem2, Me.SimpleLabelItem1, Me.LayoutControlItem3, Me.SimpleLabelItem2, Me.LayoutControlItem4, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem4})
        Me.laygrpCourIntroAnalyst.Location = New System.Drawing.Point(0, 0)
        Me.laygrpCourIntroAnalyst.Name = "laygrpCourierIntro"
        Me.laygrpCourIntroAnalyst.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpCourIntroAnalyst.Size = New System.Drawing.Size(529, 115)
        Me.laygrpCourIntroAnalyst.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.laygrpCourIntroAnalyst.Text = "Block Series Details"
        '
        'lblCode
        '
        Me.lblCode.AllowHotTrack = False
        Me.lblCode.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCode.AppearanceItemCaption.Options.UseFont = True
        Me.lblCode.CustomizationFormText = "LabelSimpleLabelItem1"
        Me.lblCode.Location = New System.Drawing.Point(0, 0)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(108, 24)
        Me.lblCode.Text = "   Series Code"
        Me.lblCode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblCode.TextSize = New System.Drawing.Size(84, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtSeriesCode
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(108, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(102, 24)
        Me.LayoutControlItem1.Tag = "Mandatory"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'lblName
        '
        Me.lblName.AllowHotTrack = False
        Me.lblName.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.lblName.AppearanceItemCaption.Options.UseFont = True
        Me.lblName.CustomizationFormText = "LabelSimpleLabelItem2"
        Me.lblName.Location = New System.Drawing.Point(0, 48)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(108, 24)
        Me.lblName.Text = "   Option Name"
        Me.lblName.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblName.TextSize = New System.Drawing.Size(92, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cbooption
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(108, 48)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(224, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.SimpleLabelItem1.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem1.CustomizationFormText = "   Range"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(108, 24)
        Me.SimpleLabelItem1.Text = "   Range"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(49, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.spnStartRange
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(108, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(102, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Broadway", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleLabelItem2.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem2.CustomizationFormText = " -- "
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(210, 24)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(31, 24)
        Me.SimpleLabelItem2.Text = " -- "
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(26, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.spnEndRange
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(241, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(93, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(210, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(311, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(334, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(187, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(332, 48)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(189, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(521, 11)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'Appearance
        '
        Me.Appearance.Options.UseFont = True
        '
        'frmDalvezoBlockSeries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(537, 373)
        Me.Name = "frmDalvezoBlockSeries"
        Me.Text = "Block Series Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlCourier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlCourier.ResumeLayout(False)
        CType(Me.spnEndRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnStartRange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSeriesCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbooption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpCourIntroAnalyst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LayCtrlCourier As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtSeriesCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblCode As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblName As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents laygrpCourIntroAnalyst As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cbooption As DevExpress.XtraEditors.ImageComboBoxEdit
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents spnEndRange As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnStartRange As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
End Class
