<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPledgePreference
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPledgePreference))
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Imagecollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.grconPledgeDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwPledgeDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ntxtPreference = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBOName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBOID = New DevExpress.XtraEditors.TextEdit()
        Me.ccboFirmnumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.grConFirmDetail = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grconPledgeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwPledgeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtPreference.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBOName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBOID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Main Menu"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "Main Menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(598, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 381)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(598, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 352)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(598, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 352)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "" & Global.Microsoft.VisualBasic.ChrW(16) & _
        "")
        Me.ImageCollectionNew.Images.SetKeyName(1, "add")
        Me.ImageCollectionNew.Images.SetKeyName(2, "cancel")
        Me.ImageCollectionNew.Images.SetKeyName(3, "edit")
        Me.ImageCollectionNew.Images.SetKeyName(4, "find")
        Me.ImageCollectionNew.Images.SetKeyName(5, "delete")
        Me.ImageCollectionNew.Images.SetKeyName(6, "save")
        Me.ImageCollectionNew.Images.SetKeyName(7, "")
        '
        'Imagecollection
        '
        Me.Imagecollection.ImageStream = CType(resources.GetObject("Imagecollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imagecollection.Images.SetKeyName(0, "security1.ico")
        Me.Imagecollection.Images.SetKeyName(1, "username.gif")
        Me.Imagecollection.Images.SetKeyName(2, "password.gif")
        Me.Imagecollection.Images.SetKeyName(3, "user.ico")
        Me.Imagecollection.Images.SetKeyName(4, "finish.gif")
        Me.Imagecollection.Images.SetKeyName(5, "add.gif")
        Me.Imagecollection.Images.SetKeyName(6, "Login.ico")
        Me.Imagecollection.Images.SetKeyName(7, "")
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
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.dnFillDisplay)
        Me.LayoutControl1.Controls.Add(Me.grconPledgeDetails)
        Me.LayoutControl1.Controls.Add(Me.ntxtPreference)
        Me.LayoutControl1.Controls.Add(Me.ctxtBOName)
        Me.LayoutControl1.Controls.Add(Me.ctxtBOID)
        Me.LayoutControl1.Controls.Add(Me.ccboFirmnumber)
        Me.LayoutControl1.Controls.Add(Me.grConFirmDetail)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(598, 352)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(391, 320)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(195, 20)
        Me.dnFillDisplay.StyleController = Me.LayoutControl1
        Me.dnFillDisplay.TabIndex = 11
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'grconPledgeDetails
        '
        '
        '
        '
        Me.grconPledgeDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconPledgeDetails.Location = New System.Drawing.Point(12, 170)
        Me.grconPledgeDetails.MainView = Me.grvwPledgeDetails
        Me.grconPledgeDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconPledgeDetails.MenuManager = Me.brMainMenu
        Me.grconPledgeDetails.Name = "grconPledgeDetails"
        Me.grconPledgeDetails.Size = New System.Drawing.Size(574, 146)
        Me.grconPledgeDetails.TabIndex = 9
        Me.grconPledgeDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwPledgeDetails})
        '
        'grvwPledgeDetails
        '
        Me.grvwPledgeDetails.GridControl = Me.grconPledgeDetails
        Me.grvwPledgeDetails.Name = "grvwPledgeDetails"
        Me.grvwPledgeDetails.OptionsView.ShowGroupPanel = False
        '
        'ntxtPreference
        '
        Me.ntxtPreference.Location = New System.Drawing.Point(161, 117)
        Me.ntxtPreference.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtPreference.MenuManager = Me.brMainMenu
        Me.ntxtPreference.Name = "ntxtPreference"
        Me.ntxtPreference.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPreference.Properties.Appearance.Options.UseFont = True
        Me.ntxtPreference.Size = New System.Drawing.Size(243, 20)
        Me.ntxtPreference.StyleController = Me.LayoutControl1
        Me.ntxtPreference.TabIndex = 7
        '
        'ctxtBOName
        '
        Me.ctxtBOName.Location = New System.Drawing.Point(161, 93)
        Me.ctxtBOName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtBOName.MenuManager = Me.brMainMenu
        Me.ctxtBOName.Name = "ctxtBOName"
        Me.ctxtBOName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBOName.Properties.Appearance.Options.UseFont = True
        Me.ctxtBOName.Size = New System.Drawing.Size(243, 20)
        Me.ctxtBOName.StyleController = Me.LayoutControl1
        Me.ctxtBOName.TabIndex = 6
        '
        'ctxtBOID
        '
        Me.ctxtBOID.Location = New System.Drawing.Point(161, 69)
        Me.ctxtBOID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtBOID.MenuManager = Me.brMainMenu
        Me.ctxtBOID.Name = "ctxtBOID"
        Me.ctxtBOID.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBOID.Properties.Appearance.Options.UseFont = True
        Me.ctxtBOID.Properties.MaxLength = 16
        Me.ctxtBOID.Size = New System.Drawing.Size(243, 20)
        Me.ctxtBOID.StyleController = Me.LayoutControl1
        Me.ctxtBOID.TabIndex = 5
        '
        'ccboFirmnumber
        '
        Me.ccboFirmnumber.Location = New System.Drawing.Point(161, 45)
        Me.ccboFirmnumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboFirmnumber.MenuManager = Me.brMainMenu
        Me.ccboFirmnumber.Name = "ccboFirmnumber"
        Me.ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboFirmnumber.Properties.Appearance.Options.UseFont = True
        Me.ccboFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboFirmnumber.Size = New System.Drawing.Size(243, 20)
        Me.ccboFirmnumber.StyleController = Me.LayoutControl1
        Me.ccboFirmnumber.TabIndex = 4
        '
        'grConFirmDetail
        '
        '
        '
        '
        Me.grConFirmDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmDetail.Location = New System.Drawing.Point(408, 45)
        Me.grConFirmDetail.MainView = Me.grvwFirmDetail
        Me.grConFirmDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmDetail.MenuManager = Me.brMainMenu
        Me.grConFirmDetail.Name = "grConFirmDetail"
        Me.grConFirmDetail.Size = New System.Drawing.Size(166, 92)
        Me.grConFirmDetail.TabIndex = 8
        Me.grConFirmDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetail})
        '
        'grvwFirmDetail
        '
        Me.grvwFirmDetail.GridControl = Me.grConFirmDetail
        Me.grvwFirmDetail.Name = "grvwFirmDetail"
        Me.grvwFirmDetail.OptionsView.ShowGroupPanel = False
        Me.grvwFirmDetail.OptionsView.ShowIndicator = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(598, 352)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "999"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(578, 141)
        Me.LayoutControlGroup2.Text = "999"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ccboFirmnumber
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem1.Text = "Firm Number"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(126, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtBOID
        Me.LayoutControlItem2.CustomizationFormText = "Order Date"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem2.Text = "BO ID"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(126, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtBOName
        Me.LayoutControlItem3.CustomizationFormText = "Broker Code"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem3.Text = "BO Name"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(126, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ntxtPreference
        Me.LayoutControlItem4.CustomizationFormText = "Exchange"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem4.Text = "Preference"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(126, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.grConFirmDetail
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(384, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(170, 96)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem7.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlItem7.Control = Me.grconPledgeDetails
        Me.LayoutControlItem7.CustomizationFormText = "Order Details"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 141)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(578, 167)
        Me.LayoutControlItem7.Text = "Order Details"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(126, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.dnFillDisplay
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(379, 308)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(199, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 308)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(379, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlItem6.CustomizationFormText = "Order Quantity Summary"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 230)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(663, 166)
        Me.LayoutControlItem6.Text = "Final Allocation"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(130, 18)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 396)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(424, 28)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'frmPledgePreference
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 381)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmPledgePreference"
        Me.Text = "999"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grconPledgeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwPledgeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtPreference.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBOName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBOID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Imagecollection As DevExpress.Utils.ImageCollection
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ccboFirmnumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ntxtPreference As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBOName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBOID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConFirmDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFirmDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconPledgeDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwPledgeDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class
