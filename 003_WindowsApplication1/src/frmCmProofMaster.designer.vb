<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCmProofMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCmProofMaster))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.gcDocumentProofDetails = New DevExpress.XtraEditors.GroupControl()
        Me.cmbKRAEntity = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.leDocumentDate = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtGroupDescription = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtGroupcode = New DevExpress.XtraEditors.TextEdit()
        Me.lblGroupDescription = New DevExpress.XtraEditors.LabelControl()
        Me.lblGroupcode = New DevExpress.XtraEditors.LabelControl()
        Me.grDocumentProofMasterDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwDocumentProofMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.pnDetails = New DevExpress.XtraEditors.PanelControl()
        Me.pnGrid = New DevExpress.XtraEditors.PanelControl()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcDocumentProofDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDocumentProofDetails.SuspendLayout()
        CType(Me.cmbKRAEntity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDocumentDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGroupDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGroupcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grDocumentProofMasterDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwDocumentProofMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDetails.SuspendLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "MainMenu"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "MainMenu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(479, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 344)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(479, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 315)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(479, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 315)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "AboutHS.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Add.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Cancel.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Delete.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Edit Details.PNG")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Exit.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(6, "Finish.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(7, "Print.bmp")
        Me.ImageCollectionNew.InsertGalleryImage("add_16x16.png", "images/actions/add_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/add_16x16.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "add_16x16.png")
        '
        'ToolTipController
        '
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'gcDocumentProofDetails
        '
        Me.gcDocumentProofDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gcDocumentProofDetails.Appearance.Options.UseFont = True
        Me.gcDocumentProofDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcDocumentProofDetails.AppearanceCaption.Options.UseFont = True
        Me.gcDocumentProofDetails.Controls.Add(Me.cmbKRAEntity)
        Me.gcDocumentProofDetails.Controls.Add(Me.LabelControl2)
        Me.gcDocumentProofDetails.Controls.Add(Me.leDocumentDate)
        Me.gcDocumentProofDetails.Controls.Add(Me.LabelControl1)
        Me.gcDocumentProofDetails.Controls.Add(Me.dnFillDisplay)
        Me.gcDocumentProofDetails.Controls.Add(Me.ctxtGroupDescription)
        Me.gcDocumentProofDetails.Controls.Add(Me.ctxtGroupcode)
        Me.gcDocumentProofDetails.Controls.Add(Me.lblGroupDescription)
        Me.gcDocumentProofDetails.Controls.Add(Me.lblGroupcode)
        Me.gcDocumentProofDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDocumentProofDetails.Location = New System.Drawing.Point(2, 2)
        Me.gcDocumentProofDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcDocumentProofDetails.Name = "gcDocumentProofDetails"
        Me.gcDocumentProofDetails.Size = New System.Drawing.Size(475, 108)
        Me.gcDocumentProofDetails.TabIndex = 5
        Me.gcDocumentProofDetails.Text = "Document Proof Details"
        '
        'cmbKRAEntity
        '
        Me.cmbKRAEntity.Enabled = False
        Me.cmbKRAEntity.Location = New System.Drawing.Point(289, 78)
        Me.cmbKRAEntity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbKRAEntity.MenuManager = Me.brMainMenu
        Me.cmbKRAEntity.Name = "cmbKRAEntity"
        Me.cmbKRAEntity.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbKRAEntity.Properties.Items.AddRange(New Object() {"Individual", "Non-Individual", "Both"})
        Me.cmbKRAEntity.Size = New System.Drawing.Size(144, 22)
        Me.cmbKRAEntity.StyleController = Me.stccTextController
        Me.cmbKRAEntity.TabIndex = 22
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(217, 81)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(66, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 21
        Me.LabelControl2.Text = "KRA Entity:"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'leDocumentDate
        '
        Me.leDocumentDate.Enabled = False
        Me.leDocumentDate.Location = New System.Drawing.Point(90, 78)
        Me.leDocumentDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leDocumentDate.MenuManager = Me.brMainMenu
        Me.leDocumentDate.Name = "leDocumentDate"
        Me.leDocumentDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDocumentDate.Properties.NullText = ""
        Me.leDocumentDate.Size = New System.Drawing.Size(121, 22)
        Me.leDocumentDate.StyleController = Me.stccTextController
        Me.leDocumentDate.TabIndex = 20
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 81)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(60, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 19
        Me.LabelControl1.Text = "Dated on :"
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(255, 0)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(220, 20)
        Me.dnFillDisplay.StyleController = Me.stccTextController
        Me.dnFillDisplay.TabIndex = 18
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'ctxtGroupDescription
        '
        Me.ctxtGroupDescription.Enabled = False
        Me.ctxtGroupDescription.Location = New System.Drawing.Point(90, 53)
        Me.ctxtGroupDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtGroupDescription.MenuManager = Me.brMainMenu
        Me.ctxtGroupDescription.Name = "ctxtGroupDescription"
        Me.ctxtGroupDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGroupDescription.Properties.MaxLength = 40
        Me.ctxtGroupDescription.Size = New System.Drawing.Size(343, 22)
        Me.ctxtGroupDescription.StyleController = Me.stccTextController
        Me.ctxtGroupDescription.TabIndex = 10
        '
        'ctxtGroupcode
        '
        Me.ctxtGroupcode.Enabled = False
        Me.ctxtGroupcode.Location = New System.Drawing.Point(90, 28)
        Me.ctxtGroupcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtGroupcode.MenuManager = Me.brMainMenu
        Me.ctxtGroupcode.Name = "ctxtGroupcode"
        Me.ctxtGroupcode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtGroupcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtGroupcode.Properties.EditFormat.FormatString = "F5"
        Me.ctxtGroupcode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtGroupcode.Properties.MaxLength = 5
        Me.ctxtGroupcode.Size = New System.Drawing.Size(121, 22)
        Me.ctxtGroupcode.StyleController = Me.stccTextController
        Me.ctxtGroupcode.TabIndex = 9
        '
        'lblGroupDescription
        '
        Me.lblGroupDescription.Location = New System.Drawing.Point(12, 54)
        Me.lblGroupDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblGroupDescription.Name = "lblGroupDescription"
        Me.lblGroupDescription.Size = New System.Drawing.Size(70, 16)
        Me.lblGroupDescription.StyleController = Me.stccLabelController
        Me.lblGroupDescription.TabIndex = 1
        Me.lblGroupDescription.Text = "Description"
        '
        'lblGroupcode
        '
        Me.lblGroupcode.Location = New System.Drawing.Point(12, 31)
        Me.lblGroupcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblGroupcode.Name = "lblGroupcode"
        Me.lblGroupcode.Size = New System.Drawing.Size(30, 16)
        Me.lblGroupcode.StyleController = Me.stccLabelController
        Me.lblGroupcode.TabIndex = 0
        Me.lblGroupcode.Text = "Code"
        '
        'grDocumentProofMasterDetails
        '
        Me.grDocumentProofMasterDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grDocumentProofMasterDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grDocumentProofMasterDetails.Location = New System.Drawing.Point(2, 2)
        Me.grDocumentProofMasterDetails.MainView = Me.grvwDocumentProofMaster
        Me.grDocumentProofMasterDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grDocumentProofMasterDetails.MenuManager = Me.brMainMenu
        Me.grDocumentProofMasterDetails.Name = "grDocumentProofMasterDetails"
        Me.grDocumentProofMasterDetails.Size = New System.Drawing.Size(475, 199)
        Me.grDocumentProofMasterDetails.TabIndex = 6
        Me.grDocumentProofMasterDetails.ToolTipController = Me.ToolTipController
        Me.grDocumentProofMasterDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwDocumentProofMaster})
        '
        'grvwDocumentProofMaster
        '
        Me.grvwDocumentProofMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwDocumentProofMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwDocumentProofMaster.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grvwDocumentProofMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvwDocumentProofMaster.ColumnPanelRowHeight = 40
        Me.grvwDocumentProofMaster.GridControl = Me.grDocumentProofMasterDetails
        Me.grvwDocumentProofMaster.Name = "grvwDocumentProofMaster"
        Me.grvwDocumentProofMaster.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwDocumentProofMaster.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwDocumentProofMaster.OptionsBehavior.Editable = False
        Me.grvwDocumentProofMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grvwDocumentProofMaster.OptionsView.ShowGroupPanel = False
        '
        'pnDetails
        '
        Me.pnDetails.Controls.Add(Me.gcDocumentProofDetails)
        Me.pnDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnDetails.Location = New System.Drawing.Point(0, 29)
        Me.pnDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnDetails.Name = "pnDetails"
        Me.pnDetails.Size = New System.Drawing.Size(479, 112)
        Me.pnDetails.TabIndex = 7
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.grDocumentProofMasterDetails)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 141)
        Me.pnGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(479, 203)
        Me.pnGrid.TabIndex = 8
        '
        'frmCmProofMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 344)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnDetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmCmProofMaster"
        Me.Text = "Document Proof Master"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcDocumentProofDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDocumentProofDetails.ResumeLayout(False)
        Me.gcDocumentProofDetails.PerformLayout()
        CType(Me.cmbKRAEntity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDocumentDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGroupDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGroupcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grDocumentProofMasterDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwDocumentProofMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDetails.ResumeLayout(False)
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents gcDocumentProofDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ctxtGroupDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGroupcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblGroupDescription As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblGroupcode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents grDocumentProofMasterDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwDocumentProofMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents pnGrid As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnDetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents leDocumentDate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents cmbKRAEntity As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
End Class
