<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisplaySetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDisplaySetting))
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.leUserName = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblUsername = New DevExpress.XtraEditors.LabelControl()
        Me.gcUserdetails = New DevExpress.XtraEditors.GroupControl()
        Me.imgdocumentmaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tpLdNsdl = New DevExpress.XtraTab.XtraTabControl()
        Me.tpLdBackOffice = New DevExpress.XtraTab.XtraTabPage()
        Me.tlLdBackOffice = New DevExpress.XtraTreeList.TreeList()
        Me.tpLdCdsl = New DevExpress.XtraTab.XtraTabPage()
        Me.tlLDCDSL = New DevExpress.XtraTreeList.TreeList()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.tlLdNSDL = New DevExpress.XtraTreeList.TreeList()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcUserdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcUserdetails.SuspendLayout()
        CType(Me.imgdocumentmaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tpLdNsdl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLdNsdl.SuspendLayout()
        Me.tpLdBackOffice.SuspendLayout()
        CType(Me.tlLdBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpLdCdsl.SuspendLayout()
        CType(Me.tlLDCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.tlLdNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolTipController
        '
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.Fixed
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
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
        'leUserName
        '
        Me.leUserName.Location = New System.Drawing.Point(83, 25)
        Me.leUserName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leUserName.Name = "leUserName"
        Me.leUserName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leUserName.Properties.Appearance.Options.UseFont = True
        Me.leUserName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leUserName.Properties.DisplayMember = "name"
        Me.leUserName.Properties.NullText = ""
        Me.leUserName.Size = New System.Drawing.Size(111, 22)
        Me.leUserName.StyleController = Me.stccTextController
        Me.leUserName.TabIndex = 10
        '
        'lblUsername
        '
        Me.lblUsername.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsername.Appearance.Options.UseFont = True
        Me.lblUsername.Location = New System.Drawing.Point(10, 28)
        Me.lblUsername.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(67, 16)
        Me.lblUsername.StyleController = Me.stccLabelController
        Me.lblUsername.TabIndex = 9
        Me.lblUsername.Text = "User Name"
        '
        'gcUserdetails
        '
        Me.gcUserdetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcUserdetails.AppearanceCaption.Options.UseFont = True
        Me.gcUserdetails.Controls.Add(Me.leUserName)
        Me.gcUserdetails.Controls.Add(Me.lblUsername)
        Me.gcUserdetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.gcUserdetails.Location = New System.Drawing.Point(0, 29)
        Me.gcUserdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcUserdetails.Name = "gcUserdetails"
        Me.gcUserdetails.Size = New System.Drawing.Size(523, 55)
        Me.gcUserdetails.TabIndex = 11
        Me.gcUserdetails.Text = "Select User"
        '
        'imgdocumentmaster
        '
        Me.imgdocumentmaster.ImageStream = CType(resources.GetObject("imgdocumentmaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgdocumentmaster.Images.SetKeyName(0, "accepted.png")
        Me.imgdocumentmaster.Images.SetKeyName(1, "cancel2.ico")
        Me.imgdocumentmaster.Images.SetKeyName(2, "add.ico")
        Me.imgdocumentmaster.Images.SetKeyName(3, "Question.ico")
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'tpLdNsdl
        '
        Me.tpLdNsdl.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpLdNsdl.Appearance.Options.UseFont = True
        Me.tpLdNsdl.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpLdNsdl.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tpLdNsdl.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.tpLdNsdl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tpLdNsdl.Location = New System.Drawing.Point(0, 84)
        Me.tpLdNsdl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpLdNsdl.Name = "tpLdNsdl"
        Me.tpLdNsdl.SelectedTabPage = Me.tpLdBackOffice
        Me.tpLdNsdl.Size = New System.Drawing.Size(523, 388)
        Me.tpLdNsdl.TabIndex = 21
        Me.tpLdNsdl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tpLdBackOffice, Me.tpLdCdsl, Me.XtraTabPage3})
        '
        'tpLdBackOffice
        '
        Me.tpLdBackOffice.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpLdBackOffice.Appearance.Header.Options.UseFont = True
        Me.tpLdBackOffice.Controls.Add(Me.tlLdBackOffice)
        Me.tpLdBackOffice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpLdBackOffice.Name = "tpLdBackOffice"
        Me.tpLdBackOffice.Size = New System.Drawing.Size(515, 357)
        Me.tpLdBackOffice.Text = "LD Back Office"
        '
        'tlLdBackOffice
        '
        Me.tlLdBackOffice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlLdBackOffice.KeyFieldName = "menuID"
        Me.tlLdBackOffice.Location = New System.Drawing.Point(0, 0)
        Me.tlLdBackOffice.MinWidth = 17
        Me.tlLdBackOffice.Name = "tlLdBackOffice"
        Me.tlLdBackOffice.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
        Me.tlLdBackOffice.RootValue = "0"
        Me.tlLdBackOffice.Size = New System.Drawing.Size(515, 357)
        Me.tlLdBackOffice.TabIndex = 4
        Me.tlLdBackOffice.TreeLevelWidth = 15
        '
        'tpLdCdsl
        '
        Me.tpLdCdsl.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpLdCdsl.Appearance.Header.Options.UseFont = True
        Me.tpLdCdsl.Controls.Add(Me.tlLDCDSL)
        Me.tpLdCdsl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tpLdCdsl.Name = "tpLdCdsl"
        Me.tpLdCdsl.Size = New System.Drawing.Size(515, 357)
        Me.tpLdCdsl.Text = "LD CDSL"
        '
        'tlLDCDSL
        '
        Me.tlLDCDSL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlLDCDSL.KeyFieldName = "menuID"
        Me.tlLDCDSL.Location = New System.Drawing.Point(0, 0)
        Me.tlLDCDSL.MinWidth = 17
        Me.tlLDCDSL.Name = "tlLDCDSL"
        Me.tlLDCDSL.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
        Me.tlLDCDSL.RootValue = "0"
        Me.tlLDCDSL.Size = New System.Drawing.Size(515, 357)
        Me.tlLDCDSL.TabIndex = 5
        Me.tlLDCDSL.TreeLevelWidth = 15
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabPage3.Appearance.Header.Options.UseFont = True
        Me.XtraTabPage3.Controls.Add(Me.tlLdNSDL)
        Me.XtraTabPage3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(515, 357)
        Me.XtraTabPage3.Text = "LD NSDL"
        '
        'tlLdNSDL
        '
        Me.tlLdNSDL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlLdNSDL.KeyFieldName = "menuID"
        Me.tlLdNSDL.Location = New System.Drawing.Point(0, 0)
        Me.tlLdNSDL.MinWidth = 17
        Me.tlLdNSDL.Name = "tlLdNSDL"
        Me.tlLdNSDL.OptionsView.CheckBoxStyle = DevExpress.XtraTreeList.DefaultNodeCheckBoxStyle.Check
        Me.tlLdNSDL.RootValue = "0"
        Me.tlLdNSDL.Size = New System.Drawing.Size(515, 357)
        Me.tlLdNSDL.TabIndex = 5
        Me.tlLdNSDL.TreeLevelWidth = 15
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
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
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(523, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 472)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(523, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 443)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(523, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 443)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("preview_16x16.png", "images/print/preview_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/preview_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "preview_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "exit.ico")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Question.ico")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Read18.ico")
        '
        'frmDisplaySetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(523, 472)
        Me.Controls.Add(Me.tpLdNsdl)
        Me.Controls.Add(Me.gcUserdetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmDisplaySetting"
        Me.Text = "Display Setting"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcUserdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcUserdetails.ResumeLayout(False)
        Me.gcUserdetails.PerformLayout()
        CType(Me.imgdocumentmaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tpLdNsdl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLdNsdl.ResumeLayout(False)
        Me.tpLdBackOffice.ResumeLayout(False)
        CType(Me.tlLdBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpLdCdsl.ResumeLayout(False)
        CType(Me.tlLDCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.tlLdNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents gcUserdetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents leUserName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblUsername As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tpLdNsdl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tpLdBackOffice As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tpLdCdsl As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tlLdBackOffice As DevExpress.XtraTreeList.TreeList
    Friend WithEvents tlLDCDSL As DevExpress.XtraTreeList.TreeList
    Friend WithEvents tlLdNSDL As DevExpress.XtraTreeList.TreeList
    Friend WithEvents imgdocumentmaster As DevExpress.Utils.ImageCollection
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class
