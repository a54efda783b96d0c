<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEKYCMISReport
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEKYCMISReport))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.chkEditEntireDt = New DevExpress.XtraEditors.CheckEdit()
        Me.DtpFromDate = New DevExpress.XtraEditors.DateEdit()
        Me.DtpToDate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.leFirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.leRequestStatus = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1a = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GrConMain = New DevExpress.XtraGrid.GridControl()
        Me.GrVwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BarManagerRptAll = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtpFromDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtpToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtpToDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRequestStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LayoutControl2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1028, 94)
        Me.Panel1.TabIndex = 1
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.chkEditEntireDt)
        Me.LayoutControl2.Controls.Add(Me.DtpFromDate)
        Me.LayoutControl2.Controls.Add(Me.DtpToDate)
        Me.LayoutControl2.Controls.Add(Me.ctxtClientCode)
        Me.LayoutControl2.Controls.Add(Me.leFirm)
        Me.LayoutControl2.Controls.Add(Me.leRequestStatus)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(374, 0, 650, 400)
        Me.LayoutControl2.Root = Me.Root
        Me.LayoutControl2.Size = New System.Drawing.Size(1028, 94)
        Me.LayoutControl2.TabIndex = 311
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'chkEditEntireDt
        '
        Me.chkEditEntireDt.Location = New System.Drawing.Point(30, 24)
        Me.chkEditEntireDt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkEditEntireDt.Name = "chkEditEntireDt"
        Me.chkEditEntireDt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEditEntireDt.Properties.Appearance.Options.UseFont = True
        Me.chkEditEntireDt.Properties.Caption = "All"
        Me.chkEditEntireDt.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEditEntireDt.Size = New System.Drawing.Size(96, 19)
        Me.chkEditEntireDt.StyleController = Me.LayoutControl2
        Me.chkEditEntireDt.TabIndex = 34
        '
        'DtpFromDate
        '
        Me.DtpFromDate.EditValue = Nothing
        Me.DtpFromDate.Location = New System.Drawing.Point(107, 47)
        Me.DtpFromDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtpFromDate.Name = "DtpFromDate"
        Me.DtpFromDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtpFromDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtpFromDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtpFromDate.Size = New System.Drawing.Size(89, 20)
        Me.DtpFromDate.StyleController = Me.LayoutControl2
        Me.DtpFromDate.TabIndex = 23
        '
        'DtpToDate
        '
        Me.DtpToDate.EditValue = Nothing
        Me.DtpToDate.Location = New System.Drawing.Point(243, 47)
        Me.DtpToDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtpToDate.Name = "DtpToDate"
        Me.DtpToDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtpToDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DtpToDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtpToDate.Size = New System.Drawing.Size(106, 20)
        Me.DtpToDate.StyleController = Me.LayoutControl2
        Me.DtpToDate.TabIndex = 25
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(805, 48)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Size = New System.Drawing.Size(199, 20)
        Me.ctxtClientCode.StyleController = Me.LayoutControl2
        Me.ctxtClientCode.TabIndex = 31
        '
        'leFirm
        '
        Me.leFirm.Location = New System.Drawing.Point(490, 24)
        Me.leFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leFirm.Name = "leFirm"
        Me.leFirm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leFirm.Properties.Appearance.Options.UseFont = True
        Me.leFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirm.Properties.NullText = ""
        Me.leFirm.Size = New System.Drawing.Size(198, 18)
        Me.leFirm.StyleController = Me.LayoutControl2
        Me.leFirm.TabIndex = 307
        '
        'leRequestStatus
        '
        Me.leRequestStatus.EditValue = ""
        Me.leRequestStatus.Location = New System.Drawing.Point(490, 48)
        Me.leRequestStatus.Name = "leRequestStatus"
        Me.leRequestStatus.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leRequestStatus.Properties.Appearance.Options.UseFont = True
        Me.leRequestStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRequestStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.leRequestStatus.Properties.DropDownRows = 4
        Me.leRequestStatus.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("APPROVED", "APPROVED"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("REGISTERED", "REGISTERED"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("SUCCESS", "SUCCESS"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("DUPLICATE_ENTRY", "DUPLICATE_ENTRY"), New DevExpress.XtraEditors.Controls.CheckedListBoxItem("WRONG_INFO", "WRONG_INFO")})
        Me.leRequestStatus.Size = New System.Drawing.Size(198, 20)
        Me.leRequestStatus.StyleController = Me.LayoutControl2
        Me.leRequestStatus.TabIndex = 84549
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1, Me.LayoutControlGroup2})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(1028, 94)
        Me.Root.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.EmptySpaceItem1, Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(353, 74)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkEditEntireDt
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(106, 23)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(106, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(223, 23)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.DtpFromDate
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(176, 27)
        Me.LayoutControlItem1.Text = "Date Range"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(70, 20)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.DtpToDate
        Me.LayoutControlItem2.Location = New System.Drawing.Point(176, 23)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(153, 27)
        Me.LayoutControlItem2.Text = "To"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(30, 20)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.EmptySpaceItem1a, Me.LayoutControlItem4, Me.LayoutControlItem6})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(353, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(655, 74)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.leRequestStatus
        Me.LayoutControlItem9.CustomizationFormText = "Request Status"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(315, 26)
        Me.LayoutControlItem9.Text = "Request Status"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(100, 20)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'EmptySpaceItem1a
        '
        Me.EmptySpaceItem1a.AllowHotTrack = False
        Me.EmptySpaceItem1a.Location = New System.Drawing.Point(315, 0)
        Me.EmptySpaceItem1a.Name = "EmptySpaceItem1a"
        Me.EmptySpaceItem1a.Size = New System.Drawing.Size(316, 24)
        Me.EmptySpaceItem1a.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.leFirm
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(315, 24)
        Me.LayoutControlItem4.Text = "Firm Name"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(100, 20)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtClientCode
        Me.LayoutControlItem6.Location = New System.Drawing.Point(315, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(316, 26)
        Me.LayoutControlItem6.Text = "Client Code"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(100, 20)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'GrConMain
        '
        Me.GrConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConMain.Location = New System.Drawing.Point(0, 123)
        Me.GrConMain.MainView = Me.GrVwMain
        Me.GrConMain.Name = "GrConMain"
        Me.GrConMain.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit1, Me.RepositoryItemButtonEdit2})
        Me.GrConMain.Size = New System.Drawing.Size(1028, 299)
        Me.GrConMain.TabIndex = 2
        Me.GrConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwMain})
        '
        'GrVwMain
        '
        Me.GrVwMain.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrVwMain.Appearance.HeaderPanel.Options.UseFont = True
        Me.GrVwMain.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GrVwMain.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.GrVwMain.ColumnPanelRowHeight = 40
        Me.GrVwMain.CustomizationFormBounds = New System.Drawing.Rectangle(639, 273, 210, 312)
        Me.GrVwMain.GridControl = Me.GrConMain
        Me.GrVwMain.Name = "GrVwMain"
        Me.GrVwMain.OptionsBehavior.Editable = False
        Me.GrVwMain.OptionsView.ColumnAutoWidth = False
        Me.GrVwMain.OptionsView.ShowAutoFilterRow = True
        Me.GrVwMain.OptionsView.ShowFooter = True
        Me.GrVwMain.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'RepositoryItemButtonEdit2
        '
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        '
        'BarManagerRptAll
        '
        Me.BarManagerRptAll.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlRight)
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
        Me.barDockControlTop.Size = New System.Drawing.Size(1028, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 422)
        Me.barDockControlBottom.Manager = Me.BarManagerRptAll
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1028, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManagerRptAll
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 393)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1028, 29)
        Me.barDockControlRight.Manager = Me.BarManagerRptAll
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 393)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("print_16x16.png", "images/print/print_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/print_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "print_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "refresh_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Fx_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "SettingGreen.png")
        '
        'frmEKYCMISReport
        '
        Me.AllowMdiBar = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 422)
        Me.Controls.Add(Me.GrConMain)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEKYCMISReport"
        Me.Text = "EKYC MIS Report"
        Me.Panel1.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtpFromDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtpToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtpToDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRequestStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents leFirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkEditEntireDt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DtpFromDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents DtpToDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GrConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BarManagerRptAll As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leRequestStatus As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1a As DevExpress.XtraLayout.EmptySpaceItem
End Class
