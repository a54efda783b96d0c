<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoProcessReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoProcessReport))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.DtpToDate = New DevExpress.XtraEditors.DateEdit()
        Me.DtpFromDate = New DevExpress.XtraEditors.DateEdit()
        Me.leFirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grpDateSelection1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grpReportDest = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblFirmNumber = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.BarManagerpmlarpt = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.grcompmla = New DevExpress.XtraGrid.GridControl()
        Me.grvwpmla = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.CcmFlowLayoutPanel1 = New WindowsApplication1.CCMFlowLayoutPanel()
        Me.leFirmnumber = New DevExpress.XtraEditors.LookUpEdit()
        Me.dtdatefrom = New DevExpress.XtraEditors.DateEdit()
        Me.dtdateto = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.Chktrandate = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.DtpToDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtpToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtpFromDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDateSelection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerpmlarpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grcompmla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwpmla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtdatefrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtdatefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtdateto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtdateto.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chktrandate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.DtpToDate)
        Me.LayoutControl1.Controls.Add(Me.DtpFromDate)
        Me.LayoutControl1.Controls.Add(Me.leFirm)
        Me.LayoutControl1.Controls.Add(Me.Chktrandate)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 20)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(369, 174, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(961, 94)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'DtpToDate
        '
        Me.DtpToDate.EditValue = Nothing
        Me.DtpToDate.Location = New System.Drawing.Point(113, 59)
        Me.DtpToDate.Name = "DtpToDate"
        Me.DtpToDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtpToDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtpToDate.Size = New System.Drawing.Size(129, 20)
        Me.DtpToDate.StyleController = Me.LayoutControl1
        Me.DtpToDate.TabIndex = 6
        '
        'DtpFromDate
        '
        Me.DtpFromDate.EditValue = Nothing
        Me.DtpFromDate.Location = New System.Drawing.Point(113, 35)
        Me.DtpFromDate.Name = "DtpFromDate"
        Me.DtpFromDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtpFromDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtpFromDate.Size = New System.Drawing.Size(129, 20)
        Me.DtpFromDate.StyleController = Me.LayoutControl1
        Me.DtpFromDate.TabIndex = 7
        '
        'leFirm
        '
        Me.leFirm.EnterMoveNextControl = True
        Me.leFirm.Location = New System.Drawing.Point(369, 35)
        Me.leFirm.Name = "leFirm"
        Me.leFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirm.Properties.NullText = ""
        Me.leFirm.Size = New System.Drawing.Size(159, 20)
        Me.leFirm.StyleController = Me.LayoutControl1
        Me.leFirm.TabIndex = 5
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpDateSelection1, Me.EmptySpaceItem2, Me.grpReportDest, Me.EmptySpaceItem3})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(961, 94)
        Me.Root.TextVisible = False
        '
        'grpDateSelection1
        '
        Me.grpDateSelection1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grpDateSelection1.AppearanceGroup.Options.UseFont = True
        Me.grpDateSelection1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grpDateSelection1.AppearanceItemCaption.Options.UseFont = True
        Me.grpDateSelection1.CustomizationFormText = "Date Range"
        Me.grpDateSelection1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem7})
        Me.grpDateSelection1.Location = New System.Drawing.Point(0, 0)
        Me.grpDateSelection1.Name = "grpDateSelection1"
        Me.grpDateSelection1.OptionsItemText.TextToControlDistance = 3
        Me.grpDateSelection1.Size = New System.Drawing.Size(256, 94)
        Me.grpDateSelection1.Text = "Date Range"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.DtpToDate
        Me.LayoutControlItem5.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem5.CustomizationFormText = "To"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(232, 25)
        Me.LayoutControlItem5.Text = "To"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(79, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.DtpFromDate
        Me.LayoutControlItem7.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.LayoutControlItem7.CustomizationFormText = "From"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(232, 24)
        Me.LayoutControlItem7.Text = "From"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(79, 16)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(542, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(419, 47)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'grpReportDest
        '
        Me.grpReportDest.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.grpReportDest.AppearanceGroup.Options.UseFont = True
        Me.grpReportDest.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grpReportDest.AppearanceItemCaption.Options.UseFont = True
        Me.grpReportDest.CustomizationFormText = "FirmNumber"
        Me.grpReportDest.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblFirmNumber, Me.LayoutControlItem1})
        Me.grpReportDest.Location = New System.Drawing.Point(256, 0)
        Me.grpReportDest.Name = "grpReportDest"
        Me.grpReportDest.OptionsItemText.TextToControlDistance = 3
        Me.grpReportDest.Size = New System.Drawing.Size(286, 94)
        Me.grpReportDest.Text = "FirmNumber"
        '
        'lblFirmNumber
        '
        Me.lblFirmNumber.Control = Me.leFirm
        Me.lblFirmNumber.ControlAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.lblFirmNumber.CustomizationFormText = "FirmNumber"
        Me.lblFirmNumber.Location = New System.Drawing.Point(0, 0)
        Me.lblFirmNumber.Name = "lblFirmNumber"
        Me.lblFirmNumber.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblFirmNumber.Size = New System.Drawing.Size(262, 24)
        Me.lblFirmNumber.Text = "FirmNumber"
        Me.lblFirmNumber.TextSize = New System.Drawing.Size(79, 16)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(542, 47)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(419, 47)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'BarManagerpmlarpt
        '
        Me.BarManagerpmlarpt.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerpmlarpt.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerpmlarpt.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerpmlarpt.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerpmlarpt.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerpmlarpt.Form = Me
        Me.BarManagerpmlarpt.Images = Me.ImageCollectionNew
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Disabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Disabled.Options.UseFont = True
        Me.Bar1.BarAppearance.Hovered.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Hovered.Options.UseFont = True
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarAppearance.Pressed.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.Bar1.BarAppearance.Pressed.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlTop.Appearance.Options.UseFont = True
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerpmlarpt
        Me.barDockControlTop.Size = New System.Drawing.Size(961, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 479)
        Me.barDockControlBottom.Manager = Me.BarManagerpmlarpt
        Me.barDockControlBottom.Size = New System.Drawing.Size(961, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.BarManagerpmlarpt
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 459)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(961, 20)
        Me.barDockControlRight.Manager = Me.BarManagerpmlarpt
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 459)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("apply_32x32.png", "images/actions/apply_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_32x32.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "apply_32x32.png")
        Me.ImageCollectionNew.InsertGalleryImage("export2xls_16x16.png", "images/export/export2xls_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/export2xls_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "export2xls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Exit_32.png")
        Me.ImageCollectionNew.InsertImage(Global.WindowsApplication1.My.Resources.Resources.viewonweb_16x16, "viewonweb_16x16", GetType(Global.WindowsApplication1.My.Resources.Resources), 3)
        Me.ImageCollectionNew.Images.SetKeyName(3, "viewonweb_16x16")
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
        'grcompmla
        '
        Me.grcompmla.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grcompmla.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 15, 3, 15)
        Me.grcompmla.Location = New System.Drawing.Point(0, 114)
        Me.grcompmla.MainView = Me.grvwpmla
        Me.grcompmla.MenuManager = Me.BarManagerpmlarpt
        Me.grcompmla.Name = "grcompmla"
        Me.grcompmla.Size = New System.Drawing.Size(961, 365)
        Me.grcompmla.TabIndex = 5
        Me.grcompmla.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwpmla})
        '
        'grvwpmla
        '
        Me.grvwpmla.DetailHeight = 275
        Me.grvwpmla.GridControl = Me.grcompmla
        Me.grvwpmla.GroupRowHeight = 32
        Me.grvwpmla.Name = "grvwpmla"
        Me.grvwpmla.OptionsBehavior.Editable = False
        Me.grvwpmla.OptionsView.ColumnAutoWidth = False
        Me.grvwpmla.OptionsView.ShowAutoFilterRow = True
        Me.grvwpmla.OptionsView.ShowFooter = True
        Me.grvwpmla.OptionsView.ShowGroupPanel = False
        '
        'CcmFlowLayoutPanel1
        '
        Me.CcmFlowLayoutPanel1.Location = New System.Drawing.Point(516, 251)
        Me.CcmFlowLayoutPanel1.Name = "CcmFlowLayoutPanel1"
        Me.CcmFlowLayoutPanel1.Size = New System.Drawing.Size(9, 6)
        Me.CcmFlowLayoutPanel1.TabIndex = 10
        '
        'leFirmnumber
        '
        Me.leFirmnumber.Location = New System.Drawing.Point(73, 12)
        Me.leFirmnumber.MenuManager = Me.BarManagerpmlarpt
        Me.leFirmnumber.Name = "leFirmnumber"
        Me.leFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirmnumber.Properties.NullText = ""
        Me.leFirmnumber.Size = New System.Drawing.Size(355, 20)
        Me.leFirmnumber.TabIndex = 6
        '
        'dtdatefrom
        '
        Me.dtdatefrom.EditValue = Nothing
        Me.dtdatefrom.Location = New System.Drawing.Point(73, 36)
        Me.dtdatefrom.MenuManager = Me.BarManagerpmlarpt
        Me.dtdatefrom.Name = "dtdatefrom"
        Me.dtdatefrom.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtdatefrom.Properties.Appearance.Options.UseFont = True
        Me.dtdatefrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtdatefrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtdatefrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtdatefrom.Size = New System.Drawing.Size(355, 18)
        Me.dtdatefrom.TabIndex = 9
        '
        'dtdateto
        '
        Me.dtdateto.EditValue = Nothing
        Me.dtdateto.Location = New System.Drawing.Point(493, 36)
        Me.dtdateto.MenuManager = Me.BarManagerpmlarpt
        Me.dtdateto.Name = "dtdateto"
        Me.dtdateto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtdateto.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtdateto.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtdateto.Size = New System.Drawing.Size(357, 20)
        Me.dtdateto.TabIndex = 10
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(862, 68)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.dtdatefrom
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(420, 24)
        Me.LayoutControlItem2.Text = "Date From:"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.dtdateto
        Me.LayoutControlItem3.Location = New System.Drawing.Point(420, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(422, 24)
        Me.LayoutControlItem3.Text = "Date To :"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.leFirmnumber
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(420, 24)
        Me.LayoutControlItem4.Text = "Firm Number :"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(50, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(420, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(422, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(180, 168)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'Chktrandate
        '
        Me.Chktrandate.Location = New System.Drawing.Point(278, 59)
        Me.Chktrandate.MenuManager = Me.BarManagerpmlarpt
        Me.Chktrandate.Name = "Chktrandate"
        Me.Chktrandate.Properties.Caption = "With Transaction Date"
        Me.Chktrandate.Size = New System.Drawing.Size(250, 20)
        Me.Chktrandate.StyleController = Me.LayoutControl1
        Me.Chktrandate.TabIndex = 8
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.Chktrandate
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(262, 25)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'frmAutoProcessReport
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(961, 479)
        Me.Controls.Add(Me.CcmFlowLayoutPanel1)
        Me.Controls.Add(Me.grcompmla)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmAutoProcessReport"
        Me.Text = "Client Account Listing Auto Process Status Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.DtpToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtpToDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtpFromDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDateSelection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFirmNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerpmlarpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grcompmla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwpmla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtdatefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtdatefrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtdateto.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtdateto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chktrandate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BarManagerpmlarpt As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents grcompmla As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwpmla As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents CcmFlowLayoutPanel1 As WindowsApplication1.CCMFlowLayoutPanel
    Friend WithEvents leFirmnumber As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents dtdatefrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtdateto As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents DtpToDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents DtpFromDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents grpDateSelection1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents leFirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grpReportDest As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblFirmNumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Chktrandate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
End Class
