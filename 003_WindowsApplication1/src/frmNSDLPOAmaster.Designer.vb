<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNSDLPOAmaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNSDLPOAmaster))
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImgNSDLPOA = New DevExpress.Utils.ImageCollection(Me.components)
        Me.leDPID = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtPOAID = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDescription = New DevExpress.XtraEditors.TextEdit()
        Me.dDeactivationdate = New DevExpress.XtraEditors.DateEdit()
        Me.nctxtTotalSign = New DevExpress.XtraEditors.TextEdit()
        Me.nctxtMinSign = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNatureofPOA = New DevExpress.XtraEditors.TextEdit()
        Me.lblDPID = New DevExpress.XtraEditors.LabelControl()
        Me.lblPOAID = New DevExpress.XtraEditors.LabelControl()
        Me.lblShortname = New DevExpress.XtraEditors.LabelControl()
        Me.dActivationDate = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalSign = New DevExpress.XtraEditors.LabelControl()
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl()
        Me.lblDescription = New DevExpress.XtraEditors.LabelControl()
        Me.lblDeActivationdate = New DevExpress.XtraEditors.LabelControl()
        Me.lblminsign = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtShortname = New DevExpress.XtraEditors.TextEdit()
        Me.lblNatureofPOA = New DevExpress.XtraEditors.LabelControl()
        Me.cmbStatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.dactivedate = New DevExpress.XtraEditors.DateEdit()
        Me.lblPOAIDType = New DevExpress.XtraEditors.LabelControl()
        Me.cmbPOAIDtype = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgNSDLPOA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPOAID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dDeactivationdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dDeactivationdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nctxtTotalSign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nctxtMinSign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNatureofPOA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtShortname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dactivedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dactivedate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPOAIDtype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlTop.Manager = Nothing
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(627, 0)
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.FloatLocation = New System.Drawing.Point(456, 145)
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawBorder = False
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Custom 3"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.BarDockControl1)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImgNSDLPOA
        Me.brMainMenu.LargeImages = Me.ImgNSDLPOA
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(239, 217)
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 3"
        '
        'BarDockControl1
        '
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Me.brMainMenu
        Me.BarDockControl1.Size = New System.Drawing.Size(627, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 205)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(627, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 176)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(627, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 176)
        '
        'ImgNSDLPOA
        '
        Me.ImgNSDLPOA.ImageStream = CType(resources.GetObject("ImgNSDLPOA.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgNSDLPOA.InsertGalleryImage("open2_16x16.png", "images/actions/open2_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/open2_16x16.png"), 0)
        Me.ImgNSDLPOA.Images.SetKeyName(0, "open2_16x16.png")
        Me.ImgNSDLPOA.InsertGalleryImage("new_16x16.png", "images/actions/new_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/new_16x16.png"), 1)
        Me.ImgNSDLPOA.Images.SetKeyName(1, "new_16x16.png")
        Me.ImgNSDLPOA.Images.SetKeyName(2, "Delete_16X16.PNG")
        Me.ImgNSDLPOA.Images.SetKeyName(3, "btnSearch.Image.png")
        Me.ImgNSDLPOA.InsertGalleryImage("save_16x16.png", "images/save/save_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/save/save_16x16.png"), 4)
        Me.ImgNSDLPOA.Images.SetKeyName(4, "save_16x16.png")
        Me.ImgNSDLPOA.InsertGalleryImage("close_16x16.png", "images/actions/close_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/close_16x16.png"), 5)
        Me.ImgNSDLPOA.Images.SetKeyName(5, "close_16x16.png")
        Me.ImgNSDLPOA.Images.SetKeyName(6, "Exit-icon.png")
        '
        'leDPID
        '
        Me.leDPID.Location = New System.Drawing.Point(108, 9)
        Me.leDPID.MenuManager = Me.brMainMenu
        Me.leDPID.Name = "leDPID"
        Me.leDPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDPID.Properties.NullText = ""
        Me.leDPID.Size = New System.Drawing.Size(172, 22)
        Me.leDPID.StyleController = Me.stccLabelController
        Me.leDPID.TabIndex = 0
        '
        'ctxtPOAID
        '
        Me.ctxtPOAID.Location = New System.Drawing.Point(108, 34)
        Me.ctxtPOAID.MenuManager = Me.brMainMenu
        Me.ctxtPOAID.Name = "ctxtPOAID"
        Me.ctxtPOAID.Properties.MaxLength = 8
        Me.ctxtPOAID.Size = New System.Drawing.Size(172, 22)
        Me.ctxtPOAID.StyleController = Me.stccLabelController
        Me.ctxtPOAID.TabIndex = 2
        '
        'ctxtDescription
        '
        Me.ctxtDescription.Location = New System.Drawing.Point(126, 34)
        Me.ctxtDescription.MenuManager = Me.brMainMenu
        Me.ctxtDescription.Name = "ctxtDescription"
        Me.ctxtDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDescription.Properties.MaxLength = 150
        Me.ctxtDescription.Size = New System.Drawing.Size(172, 22)
        Me.ctxtDescription.StyleController = Me.stccLabelController
        Me.ctxtDescription.TabIndex = 4
        '
        'dDeactivationdate
        '
        Me.dDeactivationdate.EditValue = Nothing
        Me.dDeactivationdate.Location = New System.Drawing.Point(126, 84)
        Me.dDeactivationdate.MenuManager = Me.brMainMenu
        Me.dDeactivationdate.Name = "dDeactivationdate"
        Me.dDeactivationdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dDeactivationdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dDeactivationdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dDeactivationdate.Size = New System.Drawing.Size(172, 22)
        Me.dDeactivationdate.StyleController = Me.stccLabelController
        Me.dDeactivationdate.TabIndex = 8
        '
        'nctxtTotalSign
        '
        Me.nctxtTotalSign.Location = New System.Drawing.Point(108, 109)
        Me.nctxtTotalSign.MenuManager = Me.brMainMenu
        Me.nctxtTotalSign.Name = "nctxtTotalSign"
        Me.nctxtTotalSign.Size = New System.Drawing.Size(172, 22)
        Me.nctxtTotalSign.StyleController = Me.stccLabelController
        Me.nctxtTotalSign.TabIndex = 9
        '
        'nctxtMinSign
        '
        Me.nctxtMinSign.Location = New System.Drawing.Point(126, 109)
        Me.nctxtMinSign.MenuManager = Me.brMainMenu
        Me.nctxtMinSign.Name = "nctxtMinSign"
        Me.nctxtMinSign.Size = New System.Drawing.Size(172, 22)
        Me.nctxtMinSign.StyleController = Me.stccLabelController
        Me.nctxtMinSign.TabIndex = 10
        '
        'ctxtNatureofPOA
        '
        Me.ctxtNatureofPOA.Location = New System.Drawing.Point(108, 134)
        Me.ctxtNatureofPOA.MenuManager = Me.brMainMenu
        Me.ctxtNatureofPOA.Name = "ctxtNatureofPOA"
        Me.ctxtNatureofPOA.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNatureofPOA.Properties.MaxLength = 50
        Me.ctxtNatureofPOA.Size = New System.Drawing.Size(172, 22)
        Me.ctxtNatureofPOA.StyleController = Me.stccLabelController
        Me.ctxtNatureofPOA.TabIndex = 11
        '
        'lblDPID
        '
        Me.lblDPID.Location = New System.Drawing.Point(5, 12)
        Me.lblDPID.Name = "lblDPID"
        Me.lblDPID.Size = New System.Drawing.Size(37, 16)
        Me.lblDPID.StyleController = Me.stccLabelController
        Me.lblDPID.TabIndex = 23
        Me.lblDPID.Text = "DPID"
        '
        'lblPOAID
        '
        Me.lblPOAID.Location = New System.Drawing.Point(5, 37)
        Me.lblPOAID.Name = "lblPOAID"
        Me.lblPOAID.Size = New System.Drawing.Size(45, 16)
        Me.lblPOAID.StyleController = Me.stccLabelController
        Me.lblPOAID.TabIndex = 24
        Me.lblPOAID.Text = "POAID"
        '
        'lblShortname
        '
        Me.lblShortname.Location = New System.Drawing.Point(3, 62)
        Me.lblShortname.Name = "lblShortname"
        Me.lblShortname.Size = New System.Drawing.Size(72, 16)
        Me.lblShortname.StyleController = Me.stccLabelController
        Me.lblShortname.TabIndex = 25
        Me.lblShortname.Text = "ShortName"
        '
        'dActivationDate
        '
        Me.dActivationDate.Location = New System.Drawing.Point(4, 87)
        Me.dActivationDate.Name = "dActivationDate"
        Me.dActivationDate.Size = New System.Drawing.Size(93, 16)
        Me.dActivationDate.StyleController = Me.stccLabelController
        Me.dActivationDate.TabIndex = 26
        Me.dActivationDate.Text = "ActivationDate"
        '
        'lblTotalSign
        '
        Me.lblTotalSign.Location = New System.Drawing.Point(5, 112)
        Me.lblTotalSign.Name = "lblTotalSign"
        Me.lblTotalSign.Size = New System.Drawing.Size(64, 16)
        Me.lblTotalSign.StyleController = Me.stccLabelController
        Me.lblTotalSign.TabIndex = 27
        Me.lblTotalSign.Text = "Total Sign"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(5, 12)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(40, 16)
        Me.lblStatus.StyleController = Me.stccLabelController
        Me.lblStatus.TabIndex = 28
        Me.lblStatus.Text = "Status"
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(5, 37)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(70, 16)
        Me.lblDescription.StyleController = Me.stccLabelController
        Me.lblDescription.TabIndex = 29
        Me.lblDescription.Text = "Description"
        '
        'lblDeActivationdate
        '
        Me.lblDeActivationdate.Location = New System.Drawing.Point(5, 87)
        Me.lblDeActivationdate.Name = "lblDeActivationdate"
        Me.lblDeActivationdate.Size = New System.Drawing.Size(115, 16)
        Me.lblDeActivationdate.StyleController = Me.stccLabelController
        Me.lblDeActivationdate.TabIndex = 30
        Me.lblDeActivationdate.Text = "DeActivationdate"
        '
        'lblminsign
        '
        Me.lblminsign.Location = New System.Drawing.Point(5, 112)
        Me.lblminsign.Name = "lblminsign"
        Me.lblminsign.Size = New System.Drawing.Size(57, 16)
        Me.lblminsign.StyleController = Me.stccLabelController
        Me.lblminsign.TabIndex = 31
        Me.lblminsign.Text = "Min. Sign"
        '
        'ctxtShortname
        '
        Me.ctxtShortname.Location = New System.Drawing.Point(108, 59)
        Me.ctxtShortname.MenuManager = Me.brMainMenu
        Me.ctxtShortname.Name = "ctxtShortname"
        Me.ctxtShortname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtShortname.Properties.MaxLength = 16
        Me.ctxtShortname.Size = New System.Drawing.Size(172, 22)
        Me.ctxtShortname.StyleController = Me.stccLabelController
        Me.ctxtShortname.TabIndex = 5
        '
        'lblNatureofPOA
        '
        Me.lblNatureofPOA.Location = New System.Drawing.Point(5, 134)
        Me.lblNatureofPOA.Name = "lblNatureofPOA"
        Me.lblNatureofPOA.Size = New System.Drawing.Size(90, 16)
        Me.lblNatureofPOA.StyleController = Me.stccLabelController
        Me.lblNatureofPOA.TabIndex = 33
        Me.lblNatureofPOA.Text = "Nature of POA"
        '
        'cmbStatus
        '
        Me.cmbStatus.Location = New System.Drawing.Point(126, 9)
        Me.cmbStatus.MenuManager = Me.brMainMenu
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStatus.Properties.Items.AddRange(New Object() {"ACTIVE", "INACTIVE"})
        Me.cmbStatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbStatus.Size = New System.Drawing.Size(172, 22)
        Me.cmbStatus.StyleController = Me.stccLabelController
        Me.cmbStatus.TabIndex = 3
        '
        'dactivedate
        '
        Me.dactivedate.EditValue = Nothing
        Me.dactivedate.Location = New System.Drawing.Point(108, 84)
        Me.dactivedate.MenuManager = Me.brMainMenu
        Me.dactivedate.Name = "dactivedate"
        Me.dactivedate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dactivedate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dactivedate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dactivedate.Size = New System.Drawing.Size(172, 22)
        Me.dactivedate.StyleController = Me.stccLabelController
        Me.dactivedate.TabIndex = 7
        '
        'lblPOAIDType
        '
        Me.lblPOAIDType.Location = New System.Drawing.Point(5, 62)
        Me.lblPOAIDType.Name = "lblPOAIDType"
        Me.lblPOAIDType.Size = New System.Drawing.Size(76, 16)
        Me.lblPOAIDType.StyleController = Me.stccLabelController
        Me.lblPOAIDType.TabIndex = 45
        Me.lblPOAIDType.Text = "POAID Type"
        '
        'cmbPOAIDtype
        '
        Me.cmbPOAIDtype.Location = New System.Drawing.Point(126, 59)
        Me.cmbPOAIDtype.MenuManager = Me.brMainMenu
        Me.cmbPOAIDtype.Name = "cmbPOAIDtype"
        Me.cmbPOAIDtype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPOAIDtype.Properties.Items.AddRange(New Object() {"DEMAT ACCOUNT NO", "CDSL ID"})
        Me.cmbPOAIDtype.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbPOAIDtype.Size = New System.Drawing.Size(172, 22)
        Me.cmbPOAIDtype.StyleController = Me.stccLabelController
        Me.cmbPOAIDtype.TabIndex = 6
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Appearance.Options.UseForeColor = True
        Me.DNFillDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(426, 4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(190, 22)
        Me.DNFillDisplay.TabIndex = 264
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        Me.DNFillDisplay.TextStringFormat = "{0} of {1}"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblDPID)
        Me.PanelControl1.Controls.Add(Me.leDPID)
        Me.PanelControl1.Controls.Add(Me.ctxtPOAID)
        Me.PanelControl1.Controls.Add(Me.nctxtTotalSign)
        Me.PanelControl1.Controls.Add(Me.ctxtNatureofPOA)
        Me.PanelControl1.Controls.Add(Me.dactivedate)
        Me.PanelControl1.Controls.Add(Me.lblPOAID)
        Me.PanelControl1.Controls.Add(Me.lblNatureofPOA)
        Me.PanelControl1.Controls.Add(Me.lblShortname)
        Me.PanelControl1.Controls.Add(Me.ctxtShortname)
        Me.PanelControl1.Controls.Add(Me.dActivationDate)
        Me.PanelControl1.Controls.Add(Me.lblTotalSign)
        Me.PanelControl1.Location = New System.Drawing.Point(12, 34)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(294, 164)
        Me.PanelControl1.TabIndex = 270
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.lblStatus)
        Me.PanelControl2.Controls.Add(Me.cmbStatus)
        Me.PanelControl2.Controls.Add(Me.ctxtDescription)
        Me.PanelControl2.Controls.Add(Me.cmbPOAIDtype)
        Me.PanelControl2.Controls.Add(Me.dDeactivationdate)
        Me.PanelControl2.Controls.Add(Me.lblPOAIDType)
        Me.PanelControl2.Controls.Add(Me.nctxtMinSign)
        Me.PanelControl2.Controls.Add(Me.lblminsign)
        Me.PanelControl2.Controls.Add(Me.lblDescription)
        Me.PanelControl2.Controls.Add(Me.lblDeActivationdate)
        Me.PanelControl2.Location = New System.Drawing.Point(312, 35)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(305, 163)
        Me.PanelControl2.TabIndex = 271
        '
        'frmNSDLPOAmaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 205)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmNSDLPOAmaster"
        Me.Text = "NSDL POA master"
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgNSDLPOA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPOAID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dDeactivationdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dDeactivationdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nctxtTotalSign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nctxtMinSign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNatureofPOA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtShortname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dactivedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dactivedate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPOAIDtype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImgNSDLPOA As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtNatureofPOA As DevExpress.XtraEditors.TextEdit
    Friend WithEvents nctxtMinSign As DevExpress.XtraEditors.TextEdit
    Friend WithEvents nctxtTotalSign As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dDeactivationdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPOAID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leDPID As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblminsign As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDeActivationdate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDescription As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotalSign As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dActivationDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblShortname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPOAID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDPID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNatureofPOA As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtShortname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbStatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents dactivedate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmbPOAIDtype As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblPOAIDType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl

End Class
