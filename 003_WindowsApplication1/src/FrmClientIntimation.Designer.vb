Partial Class FrmClientIntimation
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClientIntimation))
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LookUpEdit3 = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgComRptLet = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkincludeprevyear = New DevExpress.XtraEditors.CheckEdit()
        Me.chkcboclientstatus = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtDatebefore = New DevExpress.XtraEditors.TextEdit()
        Me.leoption = New DevExpress.XtraEditors.LookUpEdit()
        Me.lefirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutDatebefore = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.layout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.chkselectall = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.grconclient = New DevExpress.XtraGrid.GridControl()
        Me.grvwclient = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.cmdWhatsApp = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdsms = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdexit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdexcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdmail = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdrefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.lblselectedcount1 = New System.Windows.Forms.LinkLabel()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgComRptLet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.chkincludeprevyear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkcboclientstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDatebefore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leoption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutDatebefore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grconclient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwclient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(743, 10)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(747, 348)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(747, 348)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.LookUpEdit3
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(727, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(50, 20)
        '
        'LookUpEdit3
        '
        Me.LookUpEdit3.Location = New System.Drawing.Point(112, 12)
        Me.LookUpEdit3.Name = "LookUpEdit3"
        Me.LookUpEdit3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LookUpEdit3.Size = New System.Drawing.Size(623, 28)
        Me.LookUpEdit3.TabIndex = 4
        '
        'txtStyleController
        '
        Me.txtStyleController.Appearance.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtStyleController.Appearance.Options.UseBackColor = True
        Me.txtStyleController.Appearance.Options.UseFont = True
        Me.txtStyleController.Appearance.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtStyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtStyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.txtStyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.txtStyleController.AppearanceDisabled.Options.UseFont = True
        Me.txtStyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtStyleController.AppearanceDropDown.Options.UseFont = True
        Me.txtStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.txtStyleController.AppearanceFocused.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtStyleController.AppearanceFocused.Options.UseBackColor = True
        Me.txtStyleController.AppearanceFocused.Options.UseFont = True
        Me.txtStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgComRptLet
        '
        Me.imgComRptLet.ImageSize = New System.Drawing.Size(28, 28)
        Me.imgComRptLet.ImageStream = CType(resources.GetObject("imgComRptLet.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgComRptLet.Images.SetKeyName(0, "Refresh-1.png")
        Me.imgComRptLet.Images.SetKeyName(1, "mail.png")
        Me.imgComRptLet.Images.SetKeyName(2, "letter_draft.png")
        Me.imgComRptLet.Images.SetKeyName(3, "Close.png")
        Me.imgComRptLet.Images.SetKeyName(4, "Print.png")
        Me.imgComRptLet.Images.SetKeyName(5, "export.png")
        Me.imgComRptLet.Images.SetKeyName(6, "Mail.ico")
        Me.imgComRptLet.Images.SetKeyName(7, "Excel.ico")
        Me.imgComRptLet.Images.SetKeyName(8, "SmsCover.ico")
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.LayoutControl2)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(758, 97)
        Me.GroupControl2.TabIndex = 5
        Me.GroupControl2.Text = "Post Details"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.chkincludeprevyear)
        Me.LayoutControl2.Controls.Add(Me.chkcboclientstatus)
        Me.LayoutControl2.Controls.Add(Me.ctxtDatebefore)
        Me.LayoutControl2.Controls.Add(Me.leoption)
        Me.LayoutControl2.Controls.Add(Me.lefirm)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 21)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(710, 0, 650, 400))
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(754, 82)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'chkincludeprevyear
        '
        Me.chkincludeprevyear.Location = New System.Drawing.Point(478, 27)
        Me.chkincludeprevyear.Name = "chkincludeprevyear"
        Me.chkincludeprevyear.Properties.Caption = "Include Previous/Closed"
        Me.chkincludeprevyear.Size = New System.Drawing.Size(264, 19)
        Me.chkincludeprevyear.StyleController = Me.LayoutControl2
        Me.chkincludeprevyear.TabIndex = 17
        '
        'chkcboclientstatus
        '
        Me.chkcboclientstatus.EditValue = ""
        Me.chkcboclientstatus.Location = New System.Drawing.Point(291, 50)
        Me.chkcboclientstatus.Name = "chkcboclientstatus"
        Me.chkcboclientstatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkcboclientstatus.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("BASE"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("LISTING (A)"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("PRE-DIVORCE"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("POST DIVORCE (B)"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("ENQUIRY"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("SHARE MARKET")})
        Me.chkcboclientstatus.Size = New System.Drawing.Size(183, 20)
        Me.chkcboclientstatus.StyleController = Me.LayoutControl2
        Me.chkcboclientstatus.TabIndex = 16
        '
        'ctxtDatebefore
        '
        Me.ctxtDatebefore.Location = New System.Drawing.Point(291, 27)
        Me.ctxtDatebefore.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtDatebefore.Name = "ctxtDatebefore"
        Me.ctxtDatebefore.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDatebefore.Properties.Appearance.Options.UseFont = True
        Me.ctxtDatebefore.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtDatebefore.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtDatebefore.Size = New System.Drawing.Size(183, 18)
        Me.ctxtDatebefore.StyleController = Me.LayoutControl2
        Me.ctxtDatebefore.TabIndex = 9
        '
        'leoption
        '
        Me.leoption.Location = New System.Drawing.Point(87, 50)
        Me.leoption.Margin = New System.Windows.Forms.Padding(2)
        Me.leoption.Name = "leoption"
        Me.leoption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leoption.Properties.NullText = ""
        Me.leoption.Size = New System.Drawing.Size(125, 20)
        Me.leoption.StyleController = Me.LayoutControl2
        Me.leoption.TabIndex = 5
        '
        'lefirm
        '
        Me.lefirm.EditValue = ""
        Me.lefirm.Location = New System.Drawing.Point(87, 27)
        Me.lefirm.Margin = New System.Windows.Forms.Padding(2)
        Me.lefirm.Name = "lefirm"
        Me.lefirm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.lefirm.Properties.Appearance.Options.UseFont = True
        Me.lefirm.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lefirm.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.lefirm.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Yellow
        Me.lefirm.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.lefirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefirm.Properties.NullText = ""
        Me.lefirm.Size = New System.Drawing.Size(125, 18)
        Me.lefirm.StyleController = Me.LayoutControl2
        Me.lefirm.TabIndex = 4
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.layoutDatebefore, Me.LayoutControlItem5, Me.EmptySpaceItem1, Me.layout, Me.LayoutControlItem8, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(754, 82)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.lefirm
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 15)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.OptionsPrint.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem4.OptionsPrint.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(204, 23)
        Me.LayoutControlItem4.Text = "Firm      :"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(64, 13)
        '
        'layoutDatebefore
        '
        Me.layoutDatebefore.Control = Me.ctxtDatebefore
        Me.layoutDatebefore.Location = New System.Drawing.Point(204, 15)
        Me.layoutDatebefore.Name = "layoutDatebefore"
        Me.layoutDatebefore.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.layoutDatebefore.Size = New System.Drawing.Size(262, 23)
        Me.layoutDatebefore.Text = "Date Before  :"
        Me.layoutDatebefore.TextSize = New System.Drawing.Size(64, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkincludeprevyear
        Me.LayoutControlItem5.Location = New System.Drawing.Point(466, 15)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(268, 23)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(734, 15)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'layout
        '
        Me.layout.Control = Me.leoption
        Me.layout.Location = New System.Drawing.Point(0, 38)
        Me.layout.Name = "layout"
        Me.layout.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.layout.Size = New System.Drawing.Size(204, 24)
        Me.layout.Text = "Option  :"
        Me.layout.TextSize = New System.Drawing.Size(64, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.chkcboclientstatus
        Me.LayoutControlItem8.CustomizationFormText = "ClientStatus"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(204, 38)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(262, 24)
        Me.LayoutControlItem8.Text = "ClientStatus"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(64, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(466, 38)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(268, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'chkselectall
        '
        Me.chkselectall.Location = New System.Drawing.Point(19, 1)
        Me.chkselectall.Name = "chkselectall"
        Me.chkselectall.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkselectall.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.chkselectall.Properties.Caption = "Select All"
        Me.chkselectall.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkselectall.Size = New System.Drawing.Size(86, 19)
        Me.chkselectall.StyleController = Me.txtStyleController
        Me.chkselectall.TabIndex = 14
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.grconclient)
        Me.LayoutControl1.Controls.Add(Me.GroupControl1)
        Me.LayoutControl1.Controls.Add(Me.GroupControl3)
        Me.LayoutControl1.Controls.Add(Me.GroupControl2)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(950, 166, 650, 400))
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(1034, 558)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grconclient
        '
        Me.grconclient.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 31552152, 2, 31552152)
        Me.grconclient.Location = New System.Drawing.Point(12, 139)
        Me.grconclient.MainView = Me.grvwclient
        Me.grconclient.Name = "grconclient"
        Me.grconclient.Size = New System.Drawing.Size(1010, 407)
        Me.grconclient.TabIndex = 15
        Me.grconclient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwclient})
        '
        'grvwclient
        '
        Me.grvwclient.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwclient.Appearance.FocusedRow.Options.UseFont = True
        Me.grvwclient.DetailHeight = 294
        Me.grvwclient.GridControl = Me.grconclient
        Me.grvwclient.GroupRowHeight = 34
        Me.grvwclient.Name = "grvwclient"
        Me.grvwclient.OptionsBehavior.Editable = False
        Me.grvwclient.OptionsBehavior.ReadOnly = True
        Me.grvwclient.OptionsEditForm.ActionOnModifiedRowChange = DevExpress.XtraGrid.Views.Grid.EditFormModifiedAction.Cancel
        Me.grvwclient.OptionsView.ColumnAutoWidth = False
        Me.grvwclient.OptionsView.ShowGroupPanel = False
        '
        'GroupControl1
        '
        Me.GroupControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GroupControl1.Controls.Add(Me.cmdWhatsApp)
        Me.GroupControl1.Controls.Add(Me.cmdsms)
        Me.GroupControl1.Controls.Add(Me.cmdexit)
        Me.GroupControl1.Controls.Add(Me.cmdexcel)
        Me.GroupControl1.Controls.Add(Me.cmdmail)
        Me.GroupControl1.Controls.Add(Me.cmdrefresh)
        Me.GroupControl1.Location = New System.Drawing.Point(774, 12)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(248, 97)
        Me.GroupControl1.TabIndex = 13
        Me.GroupControl1.Text = "GroupControl1"
        '
        'cmdWhatsApp
        '
        Me.cmdWhatsApp.ImageOptions.Image = CType(resources.GetObject("cmdWhatsApp.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdWhatsApp.Location = New System.Drawing.Point(129, 30)
        Me.cmdWhatsApp.Name = "cmdWhatsApp"
        Me.cmdWhatsApp.Size = New System.Drawing.Size(39, 33)
        Me.cmdWhatsApp.TabIndex = 16
        Me.cmdWhatsApp.ToolTip = "Click to send Whatsapp message cover"
        '
        'cmdsms
        '
        Me.cmdsms.ImageOptions.ImageIndex = 8
        Me.cmdsms.ImageOptions.ImageList = Me.imgComRptLet
        Me.cmdsms.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdsms.Location = New System.Drawing.Point(89, 30)
        Me.cmdsms.Name = "cmdsms"
        Me.cmdsms.Size = New System.Drawing.Size(37, 35)
        Me.cmdsms.TabIndex = 4
        Me.cmdsms.Text = "SMS"
        Me.cmdsms.ToolTip = "Click to send sms message Cover"
        '
        'cmdexit
        '
        Me.cmdexit.ImageOptions.ImageIndex = 3
        Me.cmdexit.ImageOptions.ImageList = Me.imgComRptLet
        Me.cmdexit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdexit.Location = New System.Drawing.Point(212, 28)
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(35, 35)
        Me.cmdexit.TabIndex = 3
        Me.cmdexit.Text = "Exit"
        Me.cmdexit.ToolTip = "Exit"
        '
        'cmdexcel
        '
        Me.cmdexcel.ImageOptions.ImageIndex = 7
        Me.cmdexcel.ImageOptions.ImageList = Me.imgComRptLet
        Me.cmdexcel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdexcel.Location = New System.Drawing.Point(174, 28)
        Me.cmdexcel.Name = "cmdexcel"
        Me.cmdexcel.Size = New System.Drawing.Size(33, 35)
        Me.cmdexcel.StyleController = Me.txtStyleController
        Me.cmdexcel.TabIndex = 2
        Me.cmdexcel.ToolTip = "Export to Excel Greetings"
        '
        'cmdmail
        '
        Me.cmdmail.ImageOptions.ImageIndex = 6
        Me.cmdmail.ImageOptions.ImageList = Me.imgComRptLet
        Me.cmdmail.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdmail.Location = New System.Drawing.Point(48, 30)
        Me.cmdmail.Name = "cmdmail"
        Me.cmdmail.Size = New System.Drawing.Size(35, 35)
        Me.cmdmail.TabIndex = 1
        Me.cmdmail.Text = "Mail"
        Me.cmdmail.ToolTip = "Mail"
        '
        'cmdrefresh
        '
        Me.cmdrefresh.ImageOptions.ImageIndex = 0
        Me.cmdrefresh.ImageOptions.ImageList = Me.imgComRptLet
        Me.cmdrefresh.Location = New System.Drawing.Point(4, 30)
        Me.cmdrefresh.Name = "cmdrefresh"
        Me.cmdrefresh.Size = New System.Drawing.Size(38, 35)
        Me.cmdrefresh.TabIndex = 0
        Me.cmdrefresh.Text = "Refresh"
        Me.cmdrefresh.ToolTip = "Refresh"
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.lblselectedcount1)
        Me.GroupControl3.Controls.Add(Me.LayoutControl3)
        Me.GroupControl3.Controls.Add(Me.chkselectall)
        Me.GroupControl3.Location = New System.Drawing.Point(12, 113)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(1010, 22)
        Me.GroupControl3.TabIndex = 5
        '
        'lblselectedcount1
        '
        Me.lblselectedcount1.AutoSize = True
        Me.lblselectedcount1.Location = New System.Drawing.Point(111, 3)
        Me.lblselectedcount1.Name = "lblselectedcount1"
        Me.lblselectedcount1.Size = New System.Drawing.Size(64, 13)
        Me.lblselectedcount1.TabIndex = 15
        Me.lblselectedcount1.TabStop = True
        Me.lblselectedcount1.Text = "lblselcount"
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl3.Location = New System.Drawing.Point(2, 20)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.Root = Me.LayoutControlGroup3
        Me.LayoutControl3.Size = New System.Drawing.Size(1006, 52)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl2"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1006, 52)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem1, Me.LayoutControlItem6, Me.LayoutControlItem11})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(1034, 558)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.GroupControl2
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(762, 101)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.GroupControl1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(762, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(252, 101)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.grconclient
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 127)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(1014, 411)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.GroupControl3
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 101)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(1014, 26)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'FrmClientIntimation
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 558)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmClientIntimation"
        Me.Text = "Client Intimation - [View]"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgComRptLet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.chkincludeprevyear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkcboclientstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDatebefore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leoption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutDatebefore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grconclient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwclient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
