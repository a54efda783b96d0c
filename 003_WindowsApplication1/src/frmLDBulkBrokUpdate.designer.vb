<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLDBulkBrokUpdate
    Inherits DevExpress.XtraEditors.XtraForm
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDBulkBrokUpdate))
    Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
    Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
    Me.BarMainMenu = New DevExpress.XtraBars.Bar()
    Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
    Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
    Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
    Me.hylnkSampleFile = New DevExpress.XtraEditors.HyperLinkEdit()
    Me.cmdTransmittold = New DevExpress.XtraEditors.SimpleButton()
    Me.leFirmnumber = New DevExpress.XtraEditors.LookUpEdit()
    Me.leBrokType = New DevExpress.XtraEditors.LookUpEdit()
    Me.grConImpDet = New DevExpress.XtraGrid.GridControl()
    Me.grvwImpDet = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.picedit = New DevExpress.XtraEditors.PictureEdit()
    Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
    Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
    Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
    Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
    Me.PictureEdit1 = New DevExpress.XtraEditors.PictureEdit()
    Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
    CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.LayoutControl1.SuspendLayout()
    CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.leFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.leBrokType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grConImpDet, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grvwImpDet, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picedit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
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
    Me.brMainMenu.Images = Me.ImageList
    '
    'BarMainMenu
    '
    Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
    Me.BarMainMenu.BarName = "Custom 3"
    Me.BarMainMenu.DockCol = 0
    Me.BarMainMenu.DockRow = 0
    Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
    Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
    Me.BarMainMenu.OptionsBar.DrawDragBorder = False
    Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
    Me.BarMainMenu.OptionsBar.UseWholeRow = True
    Me.BarMainMenu.Text = "Custom 3"
    '
    'barDockControlTop
    '
    Me.barDockControlTop.CausesValidation = False
    Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
    Me.barDockControlTop.Manager = Me.brMainMenu
    Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
    Me.barDockControlTop.Size = New System.Drawing.Size(586, 29)
    '
    'barDockControlBottom
    '
    Me.barDockControlBottom.CausesValidation = False
    Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.barDockControlBottom.Location = New System.Drawing.Point(0, 372)
    Me.barDockControlBottom.Manager = Me.brMainMenu
    Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
    Me.barDockControlBottom.Size = New System.Drawing.Size(586, 0)
    '
    'barDockControlLeft
    '
    Me.barDockControlLeft.CausesValidation = False
    Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
    Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
    Me.barDockControlLeft.Manager = Me.brMainMenu
    Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
    Me.barDockControlLeft.Size = New System.Drawing.Size(0, 343)
    '
    'barDockControlRight
    '
    Me.barDockControlRight.CausesValidation = False
    Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
    Me.barDockControlRight.Location = New System.Drawing.Point(586, 29)
    Me.barDockControlRight.Manager = Me.brMainMenu
    Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
    Me.barDockControlRight.Size = New System.Drawing.Size(0, 343)
    '
    'ImageList
    '
    Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
    Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
    Me.ImageList.Images.SetKeyName(0, "A")
    Me.ImageList.Images.SetKeyName(1, "DEL.ICO")
    Me.ImageList.Images.SetKeyName(2, "DISK02.ICO")
    Me.ImageList.Images.SetKeyName(3, "PRINT04.ICO")
    Me.ImageList.Images.SetKeyName(4, "question.ico")
    '
    'LayoutControl1
    '
    Me.LayoutControl1.Appearance.ControlDisabled.ForeColor = System.Drawing.Color.Black
    Me.LayoutControl1.Appearance.ControlDisabled.Options.UseForeColor = True
    Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
    Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
    Me.LayoutControl1.Controls.Add(Me.hylnkSampleFile)
    Me.LayoutControl1.Controls.Add(Me.cmdTransmittold)
    Me.LayoutControl1.Controls.Add(Me.leFirmnumber)
    Me.LayoutControl1.Controls.Add(Me.leBrokType)
    Me.LayoutControl1.Controls.Add(Me.grConImpDet)
    Me.LayoutControl1.Controls.Add(Me.picedit)
    Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
    Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
    Me.LayoutControl1.Name = "LayoutControl1"
    Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(448, 125, 650, 400))
    Me.LayoutControl1.Root = Me.LayoutControlGroup1
    Me.LayoutControl1.Size = New System.Drawing.Size(586, 343)
    Me.LayoutControl1.StyleController = Me.StyleController
    Me.LayoutControl1.TabIndex = 10
    Me.LayoutControl1.Text = "LayoutControl1"
    '
    'hylnkSampleFile
    '
    Me.hylnkSampleFile.EditValue = "Sample File"
    Me.hylnkSampleFile.Location = New System.Drawing.Point(427, 65)
    Me.hylnkSampleFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.hylnkSampleFile.Name = "hylnkSampleFile"
    Me.hylnkSampleFile.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.hylnkSampleFile.Properties.Appearance.Options.UseFont = True
    Me.hylnkSampleFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.hylnkSampleFile.Size = New System.Drawing.Size(132, 20)
    Me.hylnkSampleFile.StyleController = Me.LayoutControl1
    Me.hylnkSampleFile.TabIndex = 81
    '
    'cmdTransmittold
    '
    Me.cmdTransmittold.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdTransmittold.Appearance.Options.UseFont = True
    Me.cmdTransmittold.Location = New System.Drawing.Point(427, 38)
    Me.cmdTransmittold.Margin = New System.Windows.Forms.Padding(2)
    Me.cmdTransmittold.Name = "cmdTransmittold"
    Me.cmdTransmittold.Size = New System.Drawing.Size(142, 23)
    Me.cmdTransmittold.StyleController = Me.LayoutControl1
    Me.cmdTransmittold.TabIndex = 20
    Me.cmdTransmittold.Text = "Link Finance View"
    '
    'leFirmnumber
    '
    Me.leFirmnumber.EditValue = ""
    Me.leFirmnumber.Location = New System.Drawing.Point(125, 65)
    Me.leFirmnumber.Margin = New System.Windows.Forms.Padding(2)
    Me.leFirmnumber.MenuManager = Me.brMainMenu
    Me.leFirmnumber.Name = "leFirmnumber"
    Me.leFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.leFirmnumber.Properties.Appearance.Options.UseFont = True
    Me.leFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.leFirmnumber.Properties.NullText = ""
    Me.leFirmnumber.Size = New System.Drawing.Size(298, 20)
    Me.leFirmnumber.StyleController = Me.LayoutControl1
    Me.leFirmnumber.TabIndex = 19
    '
    'leBrokType
    '
    Me.leBrokType.Location = New System.Drawing.Point(125, 38)
    Me.leBrokType.Margin = New System.Windows.Forms.Padding(2)
    Me.leBrokType.MenuManager = Me.brMainMenu
    Me.leBrokType.Name = "leBrokType"
    Me.leBrokType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.leBrokType.Properties.Appearance.Options.UseFont = True
    Me.leBrokType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.leBrokType.Properties.NullText = ""
    Me.leBrokType.Size = New System.Drawing.Size(163, 20)
    Me.leBrokType.StyleController = Me.LayoutControl1
    Me.leBrokType.TabIndex = 18
    '
    'grConImpDet
    '
    Me.grConImpDet.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
    Me.grConImpDet.Location = New System.Drawing.Point(12, 113)
    Me.grConImpDet.MainView = Me.grvwImpDet
    Me.grConImpDet.Margin = New System.Windows.Forms.Padding(2)
    Me.grConImpDet.MenuManager = Me.brMainMenu
    Me.grConImpDet.Name = "grConImpDet"
    Me.grConImpDet.Size = New System.Drawing.Size(562, 218)
    Me.grConImpDet.TabIndex = 9
    Me.grConImpDet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwImpDet})
    '
    'grvwImpDet
    '
    Me.grvwImpDet.GridControl = Me.grConImpDet
    Me.grvwImpDet.Name = "grvwImpDet"
    Me.grvwImpDet.OptionsView.ShowFooter = True
    Me.grvwImpDet.OptionsView.ShowGroupPanel = False
    Me.grvwImpDet.OptionsView.ShowIndicator = False
    '
    'picedit
    '
    Me.picedit.Cursor = System.Windows.Forms.Cursors.Default
    Me.picedit.EditValue = resources.GetObject("picedit.EditValue")
    Me.picedit.Location = New System.Drawing.Point(101, 79)
    Me.picedit.Margin = New System.Windows.Forms.Padding(2)
    Me.picedit.Name = "picedit"
    Me.picedit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.picedit.Properties.Appearance.Options.UseBackColor = True
    Me.picedit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.picedit.Size = New System.Drawing.Size(132, 223)
    Me.picedit.StyleController = Me.LayoutControl1
    Me.picedit.TabIndex = 15
    '
    'LayoutControlGroup1
    '
    Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
    Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
    Me.LayoutControlGroup1.GroupBordersVisible = False
    Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlGroup3})
    Me.LayoutControlGroup1.Name = "Root"
    Me.LayoutControlGroup1.Size = New System.Drawing.Size(586, 343)
    Me.LayoutControlGroup1.TextVisible = False
    '
    'LayoutControlGroup3
    '
    Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
    Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
    Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem1, Me.EmptySpaceItem4, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem3})
    Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
    Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.LayoutControlGroup3.Size = New System.Drawing.Size(566, 82)
    Me.LayoutControlGroup3.Text = "Bulk Upload Brokerage details Information"
    '
    'LayoutControlItem4
    '
    Me.LayoutControlItem4.Control = Me.leBrokType
    Me.LayoutControlItem4.CustomizationFormText = "Brokerage Type"
    Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlItem4.Name = "LayoutControlItem4"
    Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
    Me.LayoutControlItem4.Size = New System.Drawing.Size(275, 27)
    Me.LayoutControlItem4.Text = "Brokerage Type"
    Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
    Me.LayoutControlItem4.TextSize = New System.Drawing.Size(100, 14)
    Me.LayoutControlItem4.TextToControlDistance = 0
    '
    'LayoutControlItem1
    '
    Me.LayoutControlItem1.Control = Me.leFirmnumber
    Me.LayoutControlItem1.CustomizationFormText = "Firmnumber"
    Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 27)
    Me.LayoutControlItem1.Name = "LayoutControlItem1"
    Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
    Me.LayoutControlItem1.Size = New System.Drawing.Size(410, 24)
    Me.LayoutControlItem1.Text = "Firm number"
    Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
    Me.LayoutControlItem1.TextSize = New System.Drawing.Size(100, 14)
    Me.LayoutControlItem1.TextToControlDistance = 0
    '
    'EmptySpaceItem4
    '
    Me.EmptySpaceItem4.AllowHotTrack = False
    Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
    Me.EmptySpaceItem4.Location = New System.Drawing.Point(275, 0)
    Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
    Me.EmptySpaceItem4.Size = New System.Drawing.Size(135, 27)
    Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
    '
    'LayoutControlItem2
    '
    Me.LayoutControlItem2.Control = Me.cmdTransmittold
    Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
    Me.LayoutControlItem2.Location = New System.Drawing.Point(410, 0)
    Me.LayoutControlItem2.Name = "LayoutControlItem2"
    Me.LayoutControlItem2.Size = New System.Drawing.Size(146, 27)
    Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem2.TextVisible = False
    '
    'EmptySpaceItem1
    '
    Me.EmptySpaceItem1.AllowHotTrack = False
    Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
    Me.EmptySpaceItem1.Location = New System.Drawing.Point(546, 27)
    Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
    Me.EmptySpaceItem1.Size = New System.Drawing.Size(10, 24)
    Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
    '
    'LayoutControlItem3
    '
    Me.LayoutControlItem3.Control = Me.hylnkSampleFile
    Me.LayoutControlItem3.Location = New System.Drawing.Point(410, 27)
    Me.LayoutControlItem3.Name = "LayoutControlItem3"
    Me.LayoutControlItem3.Size = New System.Drawing.Size(136, 24)
    Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
    Me.LayoutControlItem3.TextVisible = False
    '
    'LayoutControlItem6
    '
    Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
    Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
    Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
    Me.LayoutControlItem6.Control = Me.grConImpDet
    Me.LayoutControlItem6.CustomizationFormText = "Lot Detail Information"
    Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 82)
    Me.LayoutControlItem6.Name = "LayoutControlItem10"
    Me.LayoutControlItem6.Size = New System.Drawing.Size(566, 241)
    Me.LayoutControlItem6.Text = "Bulk Upload Brokerage details"
    Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
    Me.LayoutControlItem6.TextSize = New System.Drawing.Size(162, 16)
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
    'PictureEdit1
    '
    Me.PictureEdit1.EditValue = resources.GetObject("PictureEdit1.EditValue")
    Me.PictureEdit1.Location = New System.Drawing.Point(219, 153)
    Me.PictureEdit1.Margin = New System.Windows.Forms.Padding(2)
    Me.PictureEdit1.Name = "PictureEdit1"
    Me.PictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
    Me.PictureEdit1.Properties.Appearance.Options.UseBackColor = True
    Me.PictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.PictureEdit1.Size = New System.Drawing.Size(32, 28)
    Me.PictureEdit1.TabIndex = 15
    '
    'ImageCollectionNew
    '
    Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
    Me.ImageCollectionNew.InsertGalleryImage("apply_16x16.png", "images/actions/apply_16x16.png", DevExpress.Images.ImageResourceCache.[Default].GetImage("images/actions/apply_16x16.png"), 0)
    Me.ImageCollectionNew.Images.SetKeyName(0, "apply_16x16.png")
    Me.ImageCollectionNew.InsertGalleryImage("cancel_16x16.png", "images/actions/cancel_16x16.png", DevExpress.Images.ImageResourceCache.[Default].GetImage("images/actions/cancel_16x16.png"), 1)
    Me.ImageCollectionNew.Images.SetKeyName(1, "cancel_16x16.png")
    Me.ImageCollectionNew.Images.SetKeyName(2, "DEL.ICO")
    Me.ImageCollectionNew.Images.SetKeyName(3, "apply.ico")
    '
    'frmLDBulkBrokUpdate
    '
    Me.Appearance.Options.UseFont = True
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(586, 372)
    Me.Controls.Add(Me.PictureEdit1)
    Me.Controls.Add(Me.LayoutControl1)
    Me.Controls.Add(Me.barDockControlLeft)
    Me.Controls.Add(Me.barDockControlRight)
    Me.Controls.Add(Me.barDockControlBottom)
    Me.Controls.Add(Me.barDockControlTop)
    Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("frmLDBulkBrokUpdate.Icon"), System.Drawing.Icon)
    Me.Margin = New System.Windows.Forms.Padding(2)
    Me.Name = "frmLDBulkBrokUpdate"
    Me.Text = "Bulk Upload Brokerage"
    CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.LayoutControl1.ResumeLayout(False)
    CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.leFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.leBrokType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grConImpDet, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grvwImpDet, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picedit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents leFirmnumber As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leBrokType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grConImpDet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwImpDet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
  Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
  Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
  Friend WithEvents ImageList As System.Windows.Forms.ImageList
  Friend WithEvents picedit As DevExpress.XtraEditors.PictureEdit
  Friend WithEvents PictureEdit1 As DevExpress.XtraEditors.PictureEdit
  Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
  Friend WithEvents cmdTransmittold As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents hylnkSampleFile As DevExpress.XtraEditors.HyperLinkEdit
  Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
#End Region
End Class
