<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCDSLSMSMessageDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLSMSMessageDetails))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ChkSaveInNSDL = New DevExpress.XtraEditors.CheckEdit()
        Me.grConMessageDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwMessageDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MeMessage = New DevExpress.XtraEditors.MemoExEdit()
        Me.cTxtSMSCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDescription = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ChkSaveInNSDL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConMessageDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwMessageDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MeMessage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtSMSCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LDBarManager
        '
        Me.LDBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = False
        Me.LDBarManager.Images = Me.ImageCollectionNew
        Me.LDBarManager.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.LDBarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(581, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 310)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(581, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 281)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(581, 29)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 281)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "cancel_16x16.png")
        '
        'ImageCollection
        '
        Me.ImageCollection.ImageStream = CType(resources.GetObject("ImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection.Images.SetKeyName(0, "ADD.png")
        Me.ImageCollection.Images.SetKeyName(1, "EDIT.png")
        Me.ImageCollection.Images.SetKeyName(2, "DELETE.png")
        Me.ImageCollection.Images.SetKeyName(3, "SAVE.png")
        Me.ImageCollection.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.ImageCollection.Images.SetKeyName(5, "SEARCH.png")
        Me.ImageCollection.Images.SetKeyName(6, "LD_Browse.png")
        Me.ImageCollection.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ChkSaveInNSDL)
        Me.LayoutControl1.Controls.Add(Me.grConMessageDetails)
        Me.LayoutControl1.Controls.Add(Me.MeMessage)
        Me.LayoutControl1.Controls.Add(Me.cTxtSMSCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtDescription)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(581, 281)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ChkSaveInNSDL
        '
        Me.ChkSaveInNSDL.Location = New System.Drawing.Point(285, 105)
        Me.ChkSaveInNSDL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkSaveInNSDL.MenuManager = Me.LDBarManager
        Me.ChkSaveInNSDL.Name = "ChkSaveInNSDL"
        Me.ChkSaveInNSDL.Properties.Caption = ""
        Me.ChkSaveInNSDL.Size = New System.Drawing.Size(282, 19)
        Me.ChkSaveInNSDL.StyleController = Me.LayoutControl1
        Me.ChkSaveInNSDL.TabIndex = 12
        '
        'grConMessageDetails
        '
        Me.grConMessageDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMessageDetails.Location = New System.Drawing.Point(14, 128)
        Me.grConMessageDetails.MainView = Me.grVwMessageDetails
        Me.grConMessageDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMessageDetails.MenuManager = Me.LDBarManager
        Me.grConMessageDetails.Name = "grConMessageDetails"
        Me.grConMessageDetails.Size = New System.Drawing.Size(553, 139)
        Me.grConMessageDetails.TabIndex = 8
        Me.grConMessageDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwMessageDetails})
        '
        'grVwMessageDetails
        '
        Me.grVwMessageDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwMessageDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwMessageDetails.ColumnPanelRowHeight = 35
        Me.grVwMessageDetails.GridControl = Me.grConMessageDetails
        Me.grVwMessageDetails.Name = "grVwMessageDetails"
        Me.grVwMessageDetails.OptionsBehavior.Editable = False
        Me.grVwMessageDetails.OptionsView.ShowAutoFilterRow = True
        Me.grVwMessageDetails.OptionsView.ShowGroupPanel = False
        '
        'MeMessage
        '
        Me.MeMessage.Location = New System.Drawing.Point(127, 81)
        Me.MeMessage.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MeMessage.MenuManager = Me.LDBarManager
        Me.MeMessage.Name = "MeMessage"
        Me.MeMessage.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.MeMessage.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeMessage.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.MeMessage.Properties.Appearance.Options.UseBackColor = True
        Me.MeMessage.Properties.Appearance.Options.UseFont = True
        Me.MeMessage.Properties.Appearance.Options.UseForeColor = True
        Me.MeMessage.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.MeMessage.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeMessage.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.MeMessage.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.MeMessage.Properties.AppearanceDisabled.Options.UseFont = True
        Me.MeMessage.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.MeMessage.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.MeMessage.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeMessage.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.MeMessage.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.MeMessage.Properties.AppearanceDropDown.Options.UseFont = True
        Me.MeMessage.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.MeMessage.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.MeMessage.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeMessage.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.MeMessage.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.MeMessage.Properties.AppearanceFocused.Options.UseFont = True
        Me.MeMessage.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.MeMessage.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.MeMessage.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeMessage.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.MeMessage.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.MeMessage.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.MeMessage.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.MeMessage.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MeMessage.Properties.HtmlImages = Me.ImageCollection
        Me.MeMessage.Properties.MaxLength = 125
        Me.MeMessage.Properties.ReadOnly = True
        Me.MeMessage.Size = New System.Drawing.Size(440, 20)
        Me.MeMessage.StyleController = Me.LayoutControl1
        Me.MeMessage.TabIndex = 7
        '
        'cTxtSMSCode
        '
        Me.cTxtSMSCode.Location = New System.Drawing.Point(127, 33)
        Me.cTxtSMSCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtSMSCode.MenuManager = Me.LDBarManager
        Me.cTxtSMSCode.Name = "cTxtSMSCode"
        Me.cTxtSMSCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtSMSCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSMSCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtSMSCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtSMSCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtSMSCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtSMSCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtSMSCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSMSCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSMSCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtSMSCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtSMSCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtSMSCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtSMSCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSMSCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtSMSCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtSMSCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtSMSCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtSMSCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtSMSCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSMSCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSMSCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtSMSCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtSMSCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtSMSCode.Size = New System.Drawing.Size(440, 20)
        Me.cTxtSMSCode.StyleController = Me.LayoutControl1
        Me.cTxtSMSCode.TabIndex = 5
        '
        'cTxtDescription
        '
        Me.cTxtDescription.Location = New System.Drawing.Point(127, 57)
        Me.cTxtDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtDescription.MenuManager = Me.LDBarManager
        Me.cTxtDescription.Name = "cTxtDescription"
        Me.cTxtDescription.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDescription.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDescription.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDescription.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDescription.Properties.Appearance.Options.UseFont = True
        Me.cTxtDescription.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDescription.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDescription.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDescription.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDescription.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDescription.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDescription.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDescription.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDescription.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDescription.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDescription.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDescription.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDescription.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDescription.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDescription.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDescription.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDescription.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDescription.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDescription.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDescription.Properties.MaxLength = 30
        Me.cTxtDescription.Size = New System.Drawing.Size(440, 20)
        Me.cTxtDescription.StyleController = Me.LayoutControl1
        Me.cTxtDescription.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(581, 281)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Message Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem8})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(581, 281)
        Me.LayoutControlGroup2.Text = "Message Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtDescription
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(557, 24)
        Me.LayoutControlItem1.Text = "Description"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(100, 16)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtSMSCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(557, 24)
        Me.LayoutControlItem2.Text = "SMS Code"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(100, 16)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.MeMessage
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(557, 24)
        Me.LayoutControlItem4.Text = "Message"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(100, 16)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.grConMessageDetails
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 95)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(557, 143)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ChkSaveInNSDL
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(557, 23)
        Me.LayoutControlItem8.Text = "Do you want to  Save this Record In NSDL "
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(260, 16)
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(431, 0)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(146, 22)
        Me.dnFillDisplay.TabIndex = 13
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        '
        'FrmCDSLSMSMessageDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 310)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmCDSLSMSMessageDetails"
        Me.Text = "CDSL SMS Message Details"
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ChkSaveInNSDL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConMessageDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwMessageDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MeMessage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtSMSCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents grConMessageDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwMessageDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents MeMessage As DevExpress.XtraEditors.MemoExEdit
    Friend WithEvents cTxtSMSCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ChkSaveInNSDL As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class
