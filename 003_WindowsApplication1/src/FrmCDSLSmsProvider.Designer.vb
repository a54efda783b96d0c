<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCDSLSmsProvider
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IOperationRole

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLSmsProvider))
        Me.LayCtrlSubFamily = New DevExpress.XtraLayout.LayoutControl()
        Me.chkFlashMessage = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtPwd = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUserId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPhoneNoCaption = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFlashCaption = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtMessageCaption = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPwdCaption = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtProvider = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtUserIdCaption = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLink = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSender = New DevExpress.XtraEditors.TextEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlRootGrp = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblPhoneNoCaption = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.layitemCity = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.layitemState = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.grconDPDetails = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlSubFamily, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlSubFamily.SuspendLayout()
        CType(Me.chkFlashMessage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPwd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUserId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhoneNoCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFlashCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMessageCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPwdCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtProvider.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUserIdCaption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLink.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSender.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlRootGrp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPhoneNoCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.MainPanel.Controls.Add(Me.LayCtrlSubFamily)
        Me.MainPanel.Size = New System.Drawing.Size(542, 362)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlSubFamily, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 227)
        Me.grConAllData.Size = New System.Drawing.Size(538, 133)
        '
        'LayCtrlSubFamily
        '
        Me.LayCtrlSubFamily.Controls.Add(Me.chkFlashMessage)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtPwd)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtUserId)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtPhoneNoCaption)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtFlashCaption)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtMessageCaption)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtPwdCaption)
        Me.LayCtrlSubFamily.Controls.Add(Me.ntxtProvider)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtUserIdCaption)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtLink)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtSender)
        Me.LayCtrlSubFamily.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlSubFamily.Images = Me.imageCollection1
        Me.LayCtrlSubFamily.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlSubFamily.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlSubFamily.Name = "LayCtrlSubFamily"
        Me.LayCtrlSubFamily.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(-50, 235, 250, 350)
        Me.LayCtrlSubFamily.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlSubFamily.Root = Me.LayCtrlRootGrp
        Me.LayCtrlSubFamily.Size = New System.Drawing.Size(538, 225)
        Me.LayCtrlSubFamily.StyleController = Me.StyleController
        Me.LayCtrlSubFamily.TabIndex = 19
        Me.LayCtrlSubFamily.Text = "LayCtrlSubFamily"
        '
        'chkFlashMessage
        '
        Me.chkFlashMessage.Location = New System.Drawing.Point(273, 184)
        Me.chkFlashMessage.Margin = New System.Windows.Forms.Padding(2)
        Me.chkFlashMessage.Name = "chkFlashMessage"
        Me.chkFlashMessage.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFlashMessage.Properties.Appearance.Options.UseFont = True
        Me.chkFlashMessage.Properties.Caption = "  Is Flash Message"
        Me.chkFlashMessage.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkFlashMessage.Size = New System.Drawing.Size(140, 20)
        Me.chkFlashMessage.StyleController = Me.LayCtrlSubFamily
        Me.chkFlashMessage.TabIndex = 11
        '
        'ctxtPwd
        '
        Me.ctxtPwd.Location = New System.Drawing.Point(417, 136)
        Me.ctxtPwd.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPwd.Name = "ctxtPwd"
        Me.ctxtPwd.Properties.MaxLength = 25
        Me.ctxtPwd.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtPwd.Size = New System.Drawing.Size(108, 20)
        Me.ctxtPwd.StyleController = Me.LayCtrlSubFamily
        Me.ctxtPwd.TabIndex = 7
        '
        'ctxtUserId
        '
        Me.ctxtUserId.Location = New System.Drawing.Point(417, 112)
        Me.ctxtUserId.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtUserId.Name = "ctxtUserId"
        Me.ctxtUserId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUserId.Properties.MaxLength = 25
        Me.ctxtUserId.Size = New System.Drawing.Size(108, 20)
        Me.ctxtUserId.StyleController = Me.LayCtrlSubFamily
        Me.ctxtUserId.TabIndex = 5
        '
        'ctxtPhoneNoCaption
        '
        Me.ctxtPhoneNoCaption.Location = New System.Drawing.Point(141, 160)
        Me.ctxtPhoneNoCaption.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPhoneNoCaption.Name = "ctxtPhoneNoCaption"
        Me.ctxtPhoneNoCaption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPhoneNoCaption.Properties.MaxLength = 25
        Me.ctxtPhoneNoCaption.Size = New System.Drawing.Size(128, 20)
        Me.ctxtPhoneNoCaption.StyleController = Me.LayCtrlSubFamily
        Me.ctxtPhoneNoCaption.TabIndex = 8
        '
        'ctxtFlashCaption
        '
        Me.ctxtFlashCaption.Location = New System.Drawing.Point(141, 184)
        Me.ctxtFlashCaption.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtFlashCaption.Name = "ctxtFlashCaption"
        Me.ctxtFlashCaption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFlashCaption.Properties.MaxLength = 25
        Me.ctxtFlashCaption.Size = New System.Drawing.Size(128, 20)
        Me.ctxtFlashCaption.StyleController = Me.LayCtrlSubFamily
        Me.ctxtFlashCaption.TabIndex = 10
        '
        'ctxtMessageCaption
        '
        Me.ctxtMessageCaption.Location = New System.Drawing.Point(417, 160)
        Me.ctxtMessageCaption.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtMessageCaption.Name = "ctxtMessageCaption"
        Me.ctxtMessageCaption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMessageCaption.Properties.MaxLength = 25
        Me.ctxtMessageCaption.Size = New System.Drawing.Size(108, 20)
        Me.ctxtMessageCaption.StyleController = Me.LayCtrlSubFamily
        Me.ctxtMessageCaption.TabIndex = 9
        '
        'ctxtPwdCaption
        '
        Me.ctxtPwdCaption.Location = New System.Drawing.Point(141, 136)
        Me.ctxtPwdCaption.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPwdCaption.Name = "ctxtPwdCaption"
        Me.ctxtPwdCaption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPwdCaption.Properties.MaxLength = 25
        Me.ctxtPwdCaption.Size = New System.Drawing.Size(128, 20)
        Me.ctxtPwdCaption.StyleController = Me.LayCtrlSubFamily
        Me.ctxtPwdCaption.TabIndex = 6
        '
        'ntxtProvider
        '
        Me.ntxtProvider.Location = New System.Drawing.Point(141, 32)
        Me.ntxtProvider.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtProvider.Name = "ntxtProvider"
        Me.ntxtProvider.Properties.MaxLength = 2
        Me.ntxtProvider.Size = New System.Drawing.Size(133, 20)
        Me.ntxtProvider.StyleController = Me.LayCtrlSubFamily
        Me.ntxtProvider.TabIndex = 0
        '
        'ctxtUserIdCaption
        '
        Me.ctxtUserIdCaption.Location = New System.Drawing.Point(141, 112)
        Me.ctxtUserIdCaption.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtUserIdCaption.Name = "ctxtUserIdCaption"
        Me.ctxtUserIdCaption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUserIdCaption.Properties.MaxLength = 25
        Me.ctxtUserIdCaption.Size = New System.Drawing.Size(128, 20)
        Me.ctxtUserIdCaption.StyleController = Me.LayCtrlSubFamily
        Me.ctxtUserIdCaption.TabIndex = 4
        '
        'ctxtLink
        '
        Me.ctxtLink.Location = New System.Drawing.Point(141, 56)
        Me.ctxtLink.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtLink.Name = "ctxtLink"
        Me.ctxtLink.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLink.Properties.MaxLength = 100
        Me.ctxtLink.Size = New System.Drawing.Size(389, 20)
        Me.ctxtLink.StyleController = Me.LayCtrlSubFamily
        Me.ctxtLink.TabIndex = 3
        '
        'ctxtSender
        '
        Me.ctxtSender.Location = New System.Drawing.Point(397, 32)
        Me.ctxtSender.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtSender.Name = "ctxtSender"
        Me.ctxtSender.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSender.Properties.MaxLength = 15
        Me.ctxtSender.Size = New System.Drawing.Size(133, 20)
        Me.ctxtSender.StyleController = Me.LayCtrlSubFamily
        Me.ctxtSender.TabIndex = 2
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'LayCtrlRootGrp
        '
        Me.LayCtrlRootGrp.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayCtrlRootGrp.AppearanceGroup.Options.UseFont = True
        Me.LayCtrlRootGrp.CustomizationFormText = "LayCtrlRootGrp"
        Me.LayCtrlRootGrp.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayCtrlRootGrp.GroupBordersVisible = False
        Me.LayCtrlRootGrp.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        Me.LayCtrlRootGrp.Name = "Root"
        Me.LayCtrlRootGrp.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayCtrlRootGrp.Size = New System.Drawing.Size(538, 225)
        Me.LayCtrlRootGrp.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup1.CustomizationFormText = "Sub Family Details"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.SimpleLabelItem2, Me.SimpleSeparator1, Me.SimpleLabelItem1, Me.LayoutControlItem1, Me.LayoutControlItem3, Me.SimpleLabelItem3, Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(534, 221)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup1.Text = "  SMS Details"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtLink
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(133, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(393, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "  Sub-Family Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(133, 24)
        Me.SimpleLabelItem2.Text = "Sms Provider Link"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(109, 16)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 48)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(526, 2)
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "  Dp Id"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(133, 24)
        Me.SimpleLabelItem1.Text = "Sms Provider"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(79, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ntxtProvider
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(133, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(137, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtSender
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(389, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(137, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "  Sub-Family Name"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(270, 0)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(119, 24)
        Me.SimpleLabelItem3.Text = "Sms Sender"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(72, 16)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 50)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup3
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(526, 139)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 2
        Me.LayoutControlGroup3.CustomizationFormText = " Address Info"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.SimpleLabelItem5, Me.SimpleLabelItem4, Me.lblPhoneNoCaption, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.SimpleLabelItem7, Me.SimpleLabelItem10, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.SimpleLabelItem8, Me.layitemCity, Me.SimpleLabelItem11, Me.layitemState, Me.EmptySpaceItem2})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(516, 104)
        Me.LayoutControlGroup3.Text = " Others Details"
        Me.LayoutControlGroup3.TextLocation = DevExpress.Utils.Locations.Bottom
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtUserIdCaption
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(128, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(132, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtPhoneNoCaption
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(128, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(132, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtPwdCaption
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(128, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(132, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "  Address"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(128, 24)
        Me.SimpleLabelItem5.Text = "User Id Caption"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(95, 16)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "  Password Caption"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(128, 24)
        Me.SimpleLabelItem4.Text = "Password Caption"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(108, 16)
        '
        'lblPhoneNoCaption
        '
        Me.lblPhoneNoCaption.AllowHotTrack = False
        Me.lblPhoneNoCaption.CustomizationFormText = "  Phone No Caption"
        Me.lblPhoneNoCaption.Location = New System.Drawing.Point(0, 48)
        Me.lblPhoneNoCaption.Name = "lblPhoneNoCaption"
        Me.lblPhoneNoCaption.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblPhoneNoCaption.Size = New System.Drawing.Size(128, 24)
        Me.lblPhoneNoCaption.Text = "Phone No Caption"
        Me.lblPhoneNoCaption.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblPhoneNoCaption.TextSize = New System.Drawing.Size(110, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtUserId
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(404, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(112, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtPwd
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(404, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(112, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = " User Id"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(260, 0)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(144, 24)
        Me.SimpleLabelItem7.Text = "User Id"
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(44, 16)
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.CustomizationFormText = " Password"
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(260, 24)
        Me.SimpleLabelItem10.Name = "SimpleLabelItem10"
        Me.SimpleLabelItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(144, 24)
        Me.SimpleLabelItem10.Text = "Password"
        Me.SimpleLabelItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(57, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkFlashMessage
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(260, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(144, 32)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(404, 72)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(112, 32)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = "  City"
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(260, 48)
        Me.SimpleLabelItem8.Name = "SimpleLabelItem8"
        Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(144, 24)
        Me.SimpleLabelItem8.Text = "Message Caption"
        Me.SimpleLabelItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(103, 16)
        '
        'layitemCity
        '
        Me.layitemCity.Control = Me.ctxtMessageCaption
        Me.layitemCity.CustomizationFormText = "layitemCity"
        Me.layitemCity.Location = New System.Drawing.Point(404, 48)
        Me.layitemCity.Name = "layitemCity"
        Me.layitemCity.Size = New System.Drawing.Size(112, 24)
        Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCity.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.CustomizationFormText = "  State"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(128, 20)
        Me.SimpleLabelItem11.Text = "Flash Caption"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(84, 16)
        '
        'layitemState
        '
        Me.layitemState.Control = Me.ctxtFlashCaption
        Me.layitemState.CustomizationFormText = "LayoutControlItem12"
        Me.layitemState.Location = New System.Drawing.Point(128, 72)
        Me.layitemState.Name = "layitemState"
        Me.layitemState.Size = New System.Drawing.Size(132, 32)
        Me.layitemState.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemState.TextVisible = False
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = CType("1", Object)
        Me.RepChkSelect.ValueGrayed = CType("0", Object)
        Me.RepChkSelect.ValueUnchecked = CType("0", Object)
        '
        'grconDPDetails
        '
        Me.grconDPDetails.Location = New System.Drawing.Point(595, 60)
        Me.grconDPDetails.MainView = Me.GridView1
        Me.grconDPDetails.Name = "grconDPDetails"
        Me.grconDPDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconDPDetails.Size = New System.Drawing.Size(252, 228)
        Me.grconDPDetails.TabIndex = 10
        Me.grconDPDetails.TabStop = False
        Me.grconDPDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grconDPDetails
        Me.GridView1.Name = "GridView1"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtMessageCaption
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(136, 84)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(172, 28)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 92)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(128, 12)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmCDSLSmsProvider
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 417)
        Me.Name = "FrmCDSLSmsProvider"
        Me.Text = "CDSL SMS Provider Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlSubFamily, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlSubFamily.ResumeLayout(False)
        CType(Me.chkFlashMessage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPwd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUserId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhoneNoCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFlashCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMessageCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPwdCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtProvider.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUserIdCaption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLink.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlRootGrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPhoneNoCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LayCtrlSubFamily As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayCtrlRootGrp As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtSender As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLink As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtPhoneNoCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFlashCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMessageCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPwdCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtUserIdCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents grconDPDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents RepChkSelect123 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repselect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents chkFlashMessage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtPwd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtUserId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtProvider As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblPhoneNoCaption As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents layitemCity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem11 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents layitemState As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
End Class
