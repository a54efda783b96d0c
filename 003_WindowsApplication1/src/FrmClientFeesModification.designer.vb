Partial Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClientFeesModification))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.CmdShowSign = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtCdslStatus = New DevExpress.XtraEditors.TextEdit()
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cTxtNsdlStatus = New DevExpress.XtraEditors.TextEdit()
        Me.btnTransmitInLD = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtAccountType = New DevExpress.XtraEditors.TextEdit()
        Me.GrConNSDLFeesDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwNSDLFeesDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repochknsdlfeedel = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GrConCDSLFeesDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwCDSLFeesDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repochkcdslfeedel = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtNSDLFeesDetails = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtCDSLFeesCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cTxtCdslStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtNsdlStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConNSDLFeesDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNSDLFeesDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repochknsdlfeedel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConCDSLFeesDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCDSLFeesDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repochkcdslfeedel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtNSDLFeesDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCDSLFeesCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.CmdShowSign)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.LabelControl3)
        Me.LayoutControl1.Controls.Add(Me.cTxtCdslStatus)
        Me.LayoutControl1.Controls.Add(Me.cTxtNsdlStatus)
        Me.LayoutControl1.Controls.Add(Me.btnTransmitInLD)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.cTxtAccountType)
        Me.LayoutControl1.Controls.Add(Me.GrConNSDLFeesDetails)
        Me.LayoutControl1.Controls.Add(Me.GrConCDSLFeesDetails)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.cTxtNSDLFeesDetails)
        Me.LayoutControl1.Controls.Add(Me.cTxtCDSLFeesCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtClientName)
        Me.LayoutControl1.Controls.Add(Me.cTxtClientCode)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 33)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(619, 339, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(632, 482)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'CmdShowSign
        '
        Me.CmdShowSign.Location = New System.Drawing.Point(516, 122)
        Me.CmdShowSign.Name = "CmdShowSign"
        Me.CmdShowSign.Size = New System.Drawing.Size(124, 32)
        Me.CmdShowSign.StyleController = Me.LayoutControl1
        Me.CmdShowSign.TabIndex = 40
        Me.CmdShowSign.Text = "Sign"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(229, 92)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(147, 18)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 39
        Me.LabelControl5.Text = "CDSL A/C Status :"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(5, 92)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(141, 19)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 38
        Me.LabelControl3.Text = "NSDL A/C Status :"
        '
        'cTxtCdslStatus
        '
        Me.cTxtCdslStatus.Location = New System.Drawing.Point(150, 92)
        Me.cTxtCdslStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtCdslStatus.MenuManager = Me.LDBarManager
        Me.cTxtCdslStatus.Name = "cTxtCdslStatus"
        Me.cTxtCdslStatus.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtCdslStatus.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCdslStatus.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCdslStatus.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtCdslStatus.Properties.Appearance.Options.UseFont = True
        Me.cTxtCdslStatus.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtCdslStatus.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.cTxtCdslStatus.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCdslStatus.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtCdslStatus.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtCdslStatus.Properties.ReadOnly = True
        Me.cTxtCdslStatus.Size = New System.Drawing.Size(75, 26)
        Me.cTxtCdslStatus.StyleController = Me.LayoutControl1
        Me.cTxtCdslStatus.TabIndex = 37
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
        Me.barDockControlTop.Size = New System.Drawing.Size(632, 33)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 515)
        Me.barDockControlBottom.Manager = Me.LDBarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(632, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 33)
        Me.barDockControlLeft.Manager = Me.LDBarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 482)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(632, 33)
        Me.barDockControlRight.Manager = Me.LDBarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 482)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "star.gif")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit.gif")
        Me.ImageCollectionNew.Images.SetKeyName(2, "write5.gif")
        Me.ImageCollectionNew.Images.SetKeyName(3, "trash.gif")
        Me.ImageCollectionNew.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_SEARCH, "icon_find2.gif", GetType(Global.WindowsApplication1.My.Resources.Resources), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "icon_find2.gif")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Man.gif")
        '
        'cTxtNsdlStatus
        '
        Me.cTxtNsdlStatus.Location = New System.Drawing.Point(380, 92)
        Me.cTxtNsdlStatus.MenuManager = Me.LDBarManager
        Me.cTxtNsdlStatus.Name = "cTxtNsdlStatus"
        Me.cTxtNsdlStatus.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtNsdlStatus.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNsdlStatus.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtNsdlStatus.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtNsdlStatus.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.cTxtNsdlStatus.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNsdlStatus.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtNsdlStatus.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtNsdlStatus.Properties.ReadOnly = True
        Me.cTxtNsdlStatus.Size = New System.Drawing.Size(270, 26)
        Me.cTxtNsdlStatus.StyleController = Me.LayoutControl1
        Me.cTxtNsdlStatus.TabIndex = 36
        '
        'btnTransmitInLD
        '
        Me.btnTransmitInLD.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransmitInLD.Appearance.Options.UseFont = True
        Me.btnTransmitInLD.Location = New System.Drawing.Point(380, 122)
        Me.btnTransmitInLD.Name = "btnTransmitInLD"
        Me.btnTransmitInLD.Size = New System.Drawing.Size(132, 32)
        Me.btnTransmitInLD.StyleController = Me.LayoutControl1
        Me.btnTransmitInLD.TabIndex = 35
        Me.btnTransmitInLD.Text = "Transmit In LD"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(5, 122)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(141, 20)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 34
        Me.LabelControl1.Text = "Account Type :"
        '
        'cTxtAccountType
        '
        Me.cTxtAccountType.Location = New System.Drawing.Point(150, 122)
        Me.cTxtAccountType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtAccountType.MenuManager = Me.LDBarManager
        Me.cTxtAccountType.Name = "cTxtAccountType"
        Me.cTxtAccountType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAccountType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccountType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAccountType.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAccountType.Properties.Appearance.Options.UseFont = True
        Me.cTxtAccountType.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAccountType.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAccountType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccountType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAccountType.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAccountType.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAccountType.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAccountType.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAccountType.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccountType.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAccountType.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAccountType.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAccountType.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAccountType.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAccountType.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccountType.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAccountType.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAccountType.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAccountType.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAccountType.Size = New System.Drawing.Size(226, 26)
        Me.cTxtAccountType.StyleController = Me.LayoutControl1
        Me.cTxtAccountType.TabIndex = 33
        '
        'GrConNSDLFeesDetails
        '
        Me.GrConNSDLFeesDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrConNSDLFeesDetails.Location = New System.Drawing.Point(8, 252)
        Me.GrConNSDLFeesDetails.MainView = Me.grVwNSDLFeesDetails
        Me.GrConNSDLFeesDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConNSDLFeesDetails.MenuManager = Me.LDBarManager
        Me.GrConNSDLFeesDetails.Name = "GrConNSDLFeesDetails"
        Me.GrConNSDLFeesDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repochknsdlfeedel})
        Me.GrConNSDLFeesDetails.Size = New System.Drawing.Size(639, 196)
        Me.GrConNSDLFeesDetails.TabIndex = 32
        Me.GrConNSDLFeesDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNSDLFeesDetails})
        '
        'grVwNSDLFeesDetails
        '
        Me.grVwNSDLFeesDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwNSDLFeesDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwNSDLFeesDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16})
        Me.grVwNSDLFeesDetails.GridControl = Me.GrConNSDLFeesDetails
        Me.grVwNSDLFeesDetails.Name = "grVwNSDLFeesDetails"
        Me.grVwNSDLFeesDetails.OptionsBehavior.Editable = False
        Me.grVwNSDLFeesDetails.OptionsCustomization.AllowSort = False
        Me.grVwNSDLFeesDetails.OptionsSelection.MultiSelect = True
        Me.grVwNSDLFeesDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn13.AppearanceCell.Options.UseFont = True
        Me.GridColumn13.Caption = "Quantity"
        Me.GridColumn13.FieldName = "Q_NAME"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 0
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceCell.Options.UseFont = True
        Me.GridColumn14.Caption = "Code"
        Me.GridColumn14.FieldName = "Q_CODE"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 1
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceCell.Options.UseFont = True
        Me.GridColumn15.Caption = "Value"
        Me.GridColumn15.FieldName = "Q_VALUE"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 2
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn16.AppearanceCell.Options.UseFont = True
        Me.GridColumn16.Caption = "Yes/No"
        Me.GridColumn16.ColumnEdit = Me.repochknsdlfeedel
        Me.GridColumn16.FieldName = "Yes/No"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 3
        '
        'repochknsdlfeedel
        '
        Me.repochknsdlfeedel.AutoHeight = False
        Me.repochknsdlfeedel.Caption = "Check"
        Me.repochknsdlfeedel.Name = "repochknsdlfeedel"
        '
        'GrConCDSLFeesDetails
        '
        Me.GrConCDSLFeesDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrConCDSLFeesDetails.Location = New System.Drawing.Point(8, 188)
        Me.GrConCDSLFeesDetails.MainView = Me.grVwCDSLFeesDetails
        Me.GrConCDSLFeesDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConCDSLFeesDetails.MenuManager = Me.LDBarManager
        Me.GrConCDSLFeesDetails.Name = "GrConCDSLFeesDetails"
        Me.GrConCDSLFeesDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repochkcdslfeedel, Me.RepositoryItemCheckEdit5})
        Me.GrConCDSLFeesDetails.Size = New System.Drawing.Size(639, 20)
        Me.GrConCDSLFeesDetails.TabIndex = 31
        Me.GrConCDSLFeesDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCDSLFeesDetails})
        '
        'grVwCDSLFeesDetails
        '
        Me.grVwCDSLFeesDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwCDSLFeesDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwCDSLFeesDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn1})
        Me.grVwCDSLFeesDetails.GridControl = Me.GrConCDSLFeesDetails
        Me.grVwCDSLFeesDetails.Name = "grVwCDSLFeesDetails"
        Me.grVwCDSLFeesDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grVwCDSLFeesDetails.OptionsBehavior.Editable = False
        Me.grVwCDSLFeesDetails.OptionsCustomization.AllowSort = False
        Me.grVwCDSLFeesDetails.OptionsSelection.MultiSelect = True
        Me.grVwCDSLFeesDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.Caption = "Quantity"
        Me.GridColumn9.FieldName = "Quantity"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 0
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.Caption = "Code"
        Me.GridColumn10.FieldName = "Code"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 1
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.Caption = "Value"
        Me.GridColumn11.FieldName = "Value"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn12.AppearanceCell.Options.UseFont = True
        Me.GridColumn12.Caption = "Yes/No"
        Me.GridColumn12.ColumnEdit = Me.repochkcdslfeedel
        Me.GridColumn12.FieldName = "Yes/No"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 3
        '
        'repochkcdslfeedel
        '
        Me.repochkcdslfeedel.AutoHeight = False
        Me.repochkcdslfeedel.Caption = "Check"
        Me.repochkcdslfeedel.Name = "repochkcdslfeedel"
        '
        'RepositoryItemCheckEdit5
        '
        Me.RepositoryItemCheckEdit5.AutoHeight = False
        Me.RepositoryItemCheckEdit5.Caption = "Check"
        Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl6.Location = New System.Drawing.Point(5, 32)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(7, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(141, 20)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 29
        Me.LabelControl6.Text = "Client Code :"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl4.Location = New System.Drawing.Point(229, 62)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(147, 18)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 27
        Me.LabelControl4.Text = "NSDL Fees Details "
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl2.Location = New System.Drawing.Point(5, 62)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(7, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(141, 20)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 25
        Me.LabelControl2.Text = "CDSL Fees Details :"
        '
        'cTxtNSDLFeesDetails
        '
        Me.cTxtNSDLFeesDetails.Location = New System.Drawing.Point(380, 62)
        Me.cTxtNSDLFeesDetails.MenuManager = Me.LDBarManager
        Me.cTxtNSDLFeesDetails.Name = "cTxtNSDLFeesDetails"
        Me.cTxtNSDLFeesDetails.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtNSDLFeesDetails.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNSDLFeesDetails.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtNSDLFeesDetails.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtNSDLFeesDetails.Properties.Appearance.Options.UseFont = True
        Me.cTxtNSDLFeesDetails.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtNSDLFeesDetails.Size = New System.Drawing.Size(270, 26)
        Me.cTxtNSDLFeesDetails.StyleController = Me.LayoutControl1
        Me.cTxtNSDLFeesDetails.TabIndex = 23
        '
        'cTxtCDSLFeesCode
        '
        Me.cTxtCDSLFeesCode.Location = New System.Drawing.Point(150, 62)
        Me.cTxtCDSLFeesCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtCDSLFeesCode.MenuManager = Me.LDBarManager
        Me.cTxtCDSLFeesCode.Name = "cTxtCDSLFeesCode"
        Me.cTxtCDSLFeesCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtCDSLFeesCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCDSLFeesCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtCDSLFeesCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtCDSLFeesCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtCDSLFeesCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtCDSLFeesCode.Size = New System.Drawing.Size(75, 26)
        Me.cTxtCDSLFeesCode.StyleController = Me.LayoutControl1
        Me.cTxtCDSLFeesCode.TabIndex = 22
        '
        'cTxtClientName
        '
        Me.cTxtClientName.Location = New System.Drawing.Point(258, 32)
        Me.cTxtClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtClientName.MenuManager = Me.LDBarManager
        Me.cTxtClientName.Name = "cTxtClientName"
        Me.cTxtClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtClientName.Size = New System.Drawing.Size(392, 26)
        Me.cTxtClientName.StyleController = Me.LayoutControl1
        Me.cTxtClientName.TabIndex = 21
        '
        'cTxtClientCode
        '
        Me.cTxtClientCode.Location = New System.Drawing.Point(150, 32)
        Me.cTxtClientCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtClientCode.MenuManager = Me.LDBarManager
        Me.cTxtClientCode.Name = "cTxtClientCode"
        Me.cTxtClientCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtClientCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtClientCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtClientCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtClientCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtClientCode.Size = New System.Drawing.Size(104, 26)
        Me.cTxtClientCode.StyleController = Me.LayoutControl1
        Me.cTxtClientCode.TabIndex = 20
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(655, 456)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "Direct Buy Demat Transfer Information"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem8, Me.SplitterItem1, Me.LayoutControlGroup7, Me.LayoutControlGroup8, Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.EmptySpaceItem1, Me.LayoutControlItem12, Me.LayoutControlItem15, Me.LayoutControlItem17, Me.LayoutControlItem16, Me.LayoutControlItem14})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(655, 456)
        Me.LayoutControlGroup4.Text = "Direct Buy Demat Transfer Information"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtClientCode
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(145, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(108, 30)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cTxtClientName
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(253, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(396, 30)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cTxtCDSLFeesCode
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(145, 30)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(79, 30)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cTxtNSDLFeesDetails
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(375, 30)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(274, 30)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.LabelControl2
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 30)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(145, 30)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.LabelControl4
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(224, 30)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(151, 30)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LabelControl6
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(145, 30)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        Me.SplitterItem1.CustomizationFormText = "SplitterItem1"
        Me.SplitterItem1.Location = New System.Drawing.Point(0, 183)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(649, 7)
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup7.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup7.AppearanceGroup.Options.UseTextOptions = True
        Me.LayoutControlGroup7.AppearanceGroup.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlGroup7.CustomizationFormText = "CDSL Fees Details"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 126)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(649, 57)
        Me.LayoutControlGroup7.Text = "CDSL Fees Details"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.GrConCDSLFeesDetails
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(643, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup8.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup8.AppearanceGroup.Options.UseTextOptions = True
        Me.LayoutControlGroup8.AppearanceGroup.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlGroup8.CustomizationFormText = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 190)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(649, 233)
        Me.LayoutControlGroup8.Text = "Quantity"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.GrConNSDLFeesDetails
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(643, 200)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtAccountType
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(145, 90)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(230, 36)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.LabelControl1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 90)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(145, 36)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnTransmitInLD
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(375, 90)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(136, 36)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(639, 90)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(10, 36)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cTxtNsdlStatus
        Me.LayoutControlItem12.Location = New System.Drawing.Point(375, 60)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(274, 30)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.LabelControl3
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 60)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(145, 30)
        Me.LayoutControlItem15.Text = "NSDL A/C Status :"
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.CmdShowSign
        Me.LayoutControlItem17.Location = New System.Drawing.Point(511, 90)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(128, 36)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem16.Control = Me.LabelControl5
        Me.LayoutControlItem16.Location = New System.Drawing.Point(224, 60)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(151, 30)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cTxtCdslStatus
        Me.LayoutControlItem14.Location = New System.Drawing.Point(145, 60)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(79, 30)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(424, 1)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(205, 26)
        Me.dnFillDisplay.TabIndex = 11
        Me.dnFillDisplay.Text = "Fill Display"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "VouthrDt.gif")
        Me.imgReferenceMaster.Images.SetKeyName(1, "Vouthr.gif")
        Me.imgReferenceMaster.Images.SetKeyName(2, "PersonDt.gif")
        Me.imgReferenceMaster.Images.SetKeyName(3, "traffic2.gif")
        Me.imgReferenceMaster.Images.SetKeyName(4, "write5.gif")
        Me.imgReferenceMaster.Images.SetKeyName(5, "GLACT.gif")
        Me.imgReferenceMaster.Images.SetKeyName(6, "PersonMD.gif")
        Me.imgReferenceMaster.Images.SetKeyName(7, "write5.gif")
        '
        'GridColumn1
        '
        Me.GridColumn1.MinWidth = 30
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 4
        Me.GridColumn1.Width = 112
        '
        'FrmClientFeesModification
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 515)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmClientFeesModification"
        Me.Text = "Demat Request Form"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cTxtCdslStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtNsdlStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConNSDLFeesDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNSDLFeesDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repochknsdlfeedel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConCDSLFeesDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCDSLFeesDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repochkcdslfeedel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtNSDLFeesDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCDSLFeesCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
