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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNSDLPOAmaster))
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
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
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SuspendLayout()
        'barDockControlTop
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlTop.Manager = Nothing
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(605, 0)
        'Bar2
        Me.Bar2.BarName = "Main menu"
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
        Me.Bar2.Text = "Main menu"
        'stccTextController
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        'stccLabelController
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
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
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        'brMainMenu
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
        Me.brMainMenu.MaxItemId = 0
        'Bar1
        Me.Bar1.BarName = "Main menu"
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
        Me.Bar1.Text = "Main menu"
        'BarDockControl1
        Me.BarDockControl1.CausesValidation = False
        Me.BarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl1.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl1.Manager = Me.brMainMenu
        Me.BarDockControl1.Size = New System.Drawing.Size(605, 29)
        'barDockControlBottom
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 183)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(605, 0)
        'barDockControlLeft
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 154)
        'barDockControlRight
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(605, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 154)
        'ImgNSDLPOA
        Me.ImgNSDLPOA.ImageStream = CType(resources.GetObject("ImgNSDLPOA.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgNSDLPOA.InsertGalleryImage("add_16x16.png", "images/actions/add_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/add_16x16.png"), 0)
        Me.ImgNSDLPOA.Images.SetKeyName(0, "add_16x16.png")
        Me.ImgNSDLPOA.InsertGalleryImage("edit_16x16.png", "images/edit/edit_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/edit_16x16.png"), 1)
        Me.ImgNSDLPOA.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImgNSDLPOA.Images.SetKeyName(2, "LD_SAVE.png")
        Me.ImgNSDLPOA.Images.SetKeyName(3, "LD_Browse.png")
        Me.ImgNSDLPOA.InsertGalleryImage("delete_16x16.png", "images/edit/delete_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/delete_16x16.png"), 4)
        Me.ImgNSDLPOA.Images.SetKeyName(4, "delete_16x16.png")
        Me.ImgNSDLPOA.InsertGalleryImage("exporttoxls_16x16.png", "images/export/exporttoxls_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/exporttoxls_16x16.png"), 5)
        Me.ImgNSDLPOA.Images.SetKeyName(5, "exporttoxls_16x16.png")
        Me.ImgNSDLPOA.Images.SetKeyName(6, "LD_EXIT.png")
        'leDPID
        Me.leDPID.Location = New System.Drawing.Point(115, 41)
        Me.leDPID.MenuManager = Me.brMainMenu
        Me.leDPID.Name = "leDPID"
        Me.leDPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDPID.Properties.NullText = ""
        Me.leDPID.Size = New System.Drawing.Size(172, 20)
        Me.leDPID.StyleController = Me.stccTextController
        Me.leDPID.TabIndex = 0
        'ctxtPOAID
        Me.ctxtPOAID.Location = New System.Drawing.Point(115, 64)
        Me.ctxtPOAID.MenuManager = Me.brMainMenu
        Me.ctxtPOAID.Name = "ctxtPOAID"
        Me.ctxtPOAID.Properties.MaxLength = 8
        Me.ctxtPOAID.Size = New System.Drawing.Size(172, 20)
        Me.ctxtPOAID.StyleController = Me.stccTextController
        Me.ctxtPOAID.TabIndex = 2
        'ctxtDescription
        Me.ctxtDescription.Location = New System.Drawing.Point(424, 66)
        Me.ctxtDescription.MenuManager = Me.brMainMenu
        Me.ctxtDescription.Name = "ctxtDescription"
        Me.ctxtDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDescription.Properties.MaxLength = 150
        Me.ctxtDescription.Size = New System.Drawing.Size(172, 20)
        Me.ctxtDescription.StyleController = Me.stccTextController
        Me.ctxtDescription.TabIndex = 4
        'dDeactivationdate
        Me.dDeactivationdate.EditValue = Nothing
        Me.dDeactivationdate.Location = New System.Drawing.Point(424, 109)
        Me.dDeactivationdate.MenuManager = Me.brMainMenu
        Me.dDeactivationdate.Name = "dDeactivationdate"
        Me.dDeactivationdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dDeactivationdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dDeactivationdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dDeactivationdate.Size = New System.Drawing.Size(172, 20)
        Me.dDeactivationdate.StyleController = Me.stccTextController
        Me.dDeactivationdate.TabIndex = 8
        'nctxtTotalSign
        Me.nctxtTotalSign.Location = New System.Drawing.Point(115, 133)
        Me.nctxtTotalSign.MenuManager = Me.brMainMenu
        Me.nctxtTotalSign.Name = "nctxtTotalSign"
        Me.nctxtTotalSign.Size = New System.Drawing.Size(172, 20)
        Me.nctxtTotalSign.StyleController = Me.stccTextController
        Me.nctxtTotalSign.TabIndex = 9
        'nctxtMinSign
        Me.nctxtMinSign.Location = New System.Drawing.Point(424, 132)
        Me.nctxtMinSign.MenuManager = Me.brMainMenu
        Me.nctxtMinSign.Name = "nctxtMinSign"
        Me.nctxtMinSign.Size = New System.Drawing.Size(172, 20)
        Me.nctxtMinSign.StyleController = Me.stccTextController
        Me.nctxtMinSign.TabIndex = 10
        'ctxtNatureofPOA
        Me.ctxtNatureofPOA.Location = New System.Drawing.Point(115, 156)
        Me.ctxtNatureofPOA.MenuManager = Me.brMainMenu
        Me.ctxtNatureofPOA.Name = "ctxtNatureofPOA"
        Me.ctxtNatureofPOA.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNatureofPOA.Properties.MaxLength = 50
        Me.ctxtNatureofPOA.Size = New System.Drawing.Size(172, 20)
        Me.ctxtNatureofPOA.StyleController = Me.stccTextController
        Me.ctxtNatureofPOA.TabIndex = 11
        'lblDPID
        Me.lblDPID.Location = New System.Drawing.Point(12, 44)
        Me.lblDPID.Name = "lblDPID"
        Me.lblDPID.Size = New System.Drawing.Size(37, 16)
        Me.lblDPID.StyleController = Me.stccLabelController
        Me.lblDPID.TabIndex = 23
        Me.lblDPID.Text = "DP ID"
        'lblPOAID
        Me.lblPOAID.Location = New System.Drawing.Point(12, 67)
        Me.lblPOAID.Name = "lblPOAID"
        Me.lblPOAID.Size = New System.Drawing.Size(45, 16)
        Me.lblPOAID.StyleController = Me.stccLabelController
        Me.lblPOAID.TabIndex = 24
        Me.lblPOAID.Text = "POA ID"
        'lblShortname
        Me.lblShortname.Location = New System.Drawing.Point(10, 89)
        Me.lblShortname.Name = "lblShortname"
        Me.lblShortname.Size = New System.Drawing.Size(72, 16)
        Me.lblShortname.StyleController = Me.stccLabelController
        Me.lblShortname.TabIndex = 25
        Me.lblShortname.Text = "Short Name"
        'dActivationDate
        Me.dActivationDate.Location = New System.Drawing.Point(11, 113)
        Me.dActivationDate.Name = "dActivationDate"
        Me.dActivationDate.Size = New System.Drawing.Size(93, 16)
        Me.dActivationDate.StyleController = Me.stccLabelController
        Me.dActivationDate.TabIndex = 26
        Me.dActivationDate.Text = "Activation Date"
        'lblTotalSign
        Me.lblTotalSign.Location = New System.Drawing.Point(12, 134)
        Me.lblTotalSign.Name = "lblTotalSign"
        Me.lblTotalSign.Size = New System.Drawing.Size(64, 16)
        Me.lblTotalSign.StyleController = Me.stccLabelController
        Me.lblTotalSign.TabIndex = 27
        Me.lblTotalSign.Text = "Total Sign."
        'lblStatus
        Me.lblStatus.Location = New System.Drawing.Point(303, 44)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(40, 16)
        Me.lblStatus.StyleController = Me.stccLabelController
        Me.lblStatus.TabIndex = 28
        Me.lblStatus.Text = "Status"
        'lblDescription
        Me.lblDescription.Location = New System.Drawing.Point(303, 67)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(70, 16)
        Me.lblDescription.StyleController = Me.stccLabelController
        Me.lblDescription.TabIndex = 29
        Me.lblDescription.Text = "Description"
        'lblDeActivationdate
        Me.lblDeActivationdate.Location = New System.Drawing.Point(303, 113)
        Me.lblDeActivationdate.Name = "lblDeActivationdate"
        Me.lblDeActivationdate.Size = New System.Drawing.Size(115, 16)
        Me.lblDeActivationdate.StyleController = Me.stccLabelController
        Me.lblDeActivationdate.TabIndex = 30
        Me.lblDeActivationdate.Text = "De-Activation Date"
        'lblminsign
        Me.lblminsign.Location = New System.Drawing.Point(303, 136)
        Me.lblminsign.Name = "lblminsign"
        Me.lblminsign.Size = New System.Drawing.Size(57, 16)
        Me.lblminsign.StyleController = Me.stccLabelController
        Me.lblminsign.TabIndex = 31
        Me.lblminsign.Text = "Min Sign."
        'ctxtShortname
        Me.ctxtShortname.Location = New System.Drawing.Point(115, 87)
        Me.ctxtShortname.MenuManager = Me.brMainMenu
        Me.ctxtShortname.Name = "ctxtShortname"
        Me.ctxtShortname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtShortname.Properties.MaxLength = 16
        Me.ctxtShortname.Size = New System.Drawing.Size(172, 20)
        Me.ctxtShortname.StyleController = Me.stccTextController
        Me.ctxtShortname.TabIndex = 5
        'lblNatureofPOA
        Me.lblNatureofPOA.Location = New System.Drawing.Point(12, 158)
        Me.lblNatureofPOA.Name = "lblNatureofPOA"
        Me.lblNatureofPOA.Size = New System.Drawing.Size(90, 16)
        Me.lblNatureofPOA.StyleController = Me.stccLabelController
        Me.lblNatureofPOA.TabIndex = 33
        Me.lblNatureofPOA.Text = "Nature Of POA"
        'cmbStatus
        Me.cmbStatus.Location = New System.Drawing.Point(424, 43)
        Me.cmbStatus.MenuManager = Me.brMainMenu
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbStatus.Properties.Items.AddRange(New Object() {"ACTIVE", "DE-ACTIVE"})
        Me.cmbStatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbStatus.Size = New System.Drawing.Size(172, 20)
        Me.cmbStatus.StyleController = Me.stccTextController
        Me.cmbStatus.TabIndex = 3
        'dactivedate
        Me.dactivedate.EditValue = Nothing
        Me.dactivedate.Location = New System.Drawing.Point(115, 110)
        Me.dactivedate.MenuManager = Me.brMainMenu
        Me.dactivedate.Name = "dactivedate"
        Me.dactivedate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dactivedate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dactivedate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dactivedate.Size = New System.Drawing.Size(172, 20)
        Me.dactivedate.StyleController = Me.stccTextController
        Me.dactivedate.TabIndex = 7
        'lblPOAIDType
        Me.lblPOAIDType.Location = New System.Drawing.Point(303, 91)
        Me.lblPOAIDType.Name = "lblPOAIDType"
        Me.lblPOAIDType.Size = New System.Drawing.Size(76, 16)
        Me.lblPOAIDType.StyleController = Me.stccLabelController
        Me.lblPOAIDType.TabIndex = 45
        Me.lblPOAIDType.Text = "POA ID Type"
        'cmbPOAIDtype
        Me.cmbPOAIDtype.Location = New System.Drawing.Point(424, 88)
        Me.cmbPOAIDtype.MenuManager = Me.brMainMenu
        Me.cmbPOAIDtype.Name = "cmbPOAIDtype"
        Me.cmbPOAIDtype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPOAIDtype.Properties.Items.AddRange(New Object() {"INDIVIDUAL", "CORPORATE"})
        Me.cmbPOAIDtype.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbPOAIDtype.Size = New System.Drawing.Size(172, 20)
        Me.cmbPOAIDtype.StyleController = Me.stccTextController
        Me.cmbPOAIDtype.TabIndex = 6
        'DNFillDisplay
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(405, 4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(190, 22)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 264
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        'frmNSDLPOAmaster
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 183)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.cmbPOAIDtype)
        Me.Controls.Add(Me.lblPOAIDType)
        Me.Controls.Add(Me.dactivedate)
        Me.Controls.Add(Me.lblNatureofPOA)
        Me.Controls.Add(Me.ctxtShortname)
        Me.Controls.Add(Me.lblminsign)
        Me.Controls.Add(Me.lblDeActivationdate)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblTotalSign)
        Me.Controls.Add(Me.dActivationDate)
        Me.Controls.Add(Me.lblShortname)
        Me.Controls.Add(Me.lblPOAID)
        Me.Controls.Add(Me.lblDPID)
        Me.Controls.Add(Me.ctxtNatureofPOA)
        Me.Controls.Add(Me.nctxtMinSign)
        Me.Controls.Add(Me.nctxtTotalSign)
        Me.Controls.Add(Me.dDeactivationdate)
        Me.Controls.Add(Me.ctxtDescription)
        Me.Controls.Add(Me.ctxtPOAID)
        Me.Controls.Add(Me.leDPID)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Controls.Add(Me.cmbStatus)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmNSDLPOAmaster"
        Me.Text = "NSDL POA Master"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
End Class
