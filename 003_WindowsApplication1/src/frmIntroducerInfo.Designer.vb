Partial Class frmIntroducerInfo
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIntroducerInfo))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.imgIntroducerInformation = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.gcIntroducerInformation = New DevExpress.XtraEditors.GroupControl()
        Me.lblIntroducerCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblIntroducername = New DevExpress.XtraEditors.LabelControl()
        Me.lblIntroducerAddress = New DevExpress.XtraEditors.LabelControl()
        Me.lblIntroducerCity = New DevExpress.XtraEditors.LabelControl()
        Me.lblIntroducerState = New DevExpress.XtraEditors.LabelControl()
        Me.lblIntroducerPincode = New DevExpress.XtraEditors.LabelControl()
        Me.lbllblIntroducerEmailid = New DevExpress.XtraEditors.LabelControl()
        Me.lblIntroducerMobile = New DevExpress.XtraEditors.LabelControl()
        Me.lblIntroducerTelephone = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtIntroducerCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerState = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerTelephoneNo = New DevExpress.XtraEditors.TextEdit()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtIntroducerAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerCountry = New DevExpress.XtraEditors.TextEdit()
        Me.lblIntroducerCountry = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtIntroducerMobile = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerEmailId = New DevExpress.XtraEditors.TextEdit()
        Me.lblIntroducerPAN = New DevExpress.XtraEditors.LabelControl()
        Me.lblIntroducerFaxno = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtIntroducerFaxno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntroducerPan = New DevExpress.XtraEditors.TextEdit()
        Me.lblIntroducerCommission = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtIntroducerCommission = New DevExpress.XtraEditors.TextEdit()
        Me.lblRs = New DevExpress.XtraEditors.LabelControl()
        Me.pnDetails = New DevExpress.XtraEditors.PanelControl()
        Me.pnGrid = New DevExpress.XtraEditors.PanelControl()
        Me.grIntroducerMasterDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwIntroducerMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgIntroducerInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcIntroducerInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcIntroducerInformation.SuspendLayout()
        CType(Me.ctxtIntroducerCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerTelephoneNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerFaxno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntroducerPan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtIntroducerCommission.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDetails.SuspendLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grIntroducerMasterDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwIntroducerMaster, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.brMainMenu.MaxItemId = 1
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarName = "Main menu"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.Text = "Main menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(469, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlBottom.Appearance.Options.UseFont = True
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 507)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(469, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 478)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(469, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 478)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "new")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Save")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Edit")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Delete")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Cancel")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Find")
        Me.ImageCollectionNew.Images.SetKeyName(6, "Close")
        '
        'ToolTipController
        '
        Me.ToolTipController.ImageList = Me.imgIntroducerInformation
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'imgIntroducerInformation
        '
        Me.imgIntroducerInformation.ImageStream = CType(resources.GetObject("imgIntroducerInformation.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgIntroducerInformation.Images.SetKeyName(0, "save")
        Me.imgIntroducerInformation.Images.SetKeyName(1, "edit")
        Me.imgIntroducerInformation.Images.SetKeyName(2, "Cancel")
        Me.imgIntroducerInformation.Images.SetKeyName(3, "Delete")
        Me.imgIntroducerInformation.Images.SetKeyName(4, "find")
        Me.imgIntroducerInformation.Images.SetKeyName(5, "close")
        Me.imgIntroducerInformation.Images.SetKeyName(6, "new.ico")
        '
        'Bar2
        '
        Me.Bar2.BarName = "Bottom Bar"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Bottom Bar"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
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
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'gcIntroducerInformation
        '
        Me.gcIntroducerInformation.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcIntroducerInformation.AppearanceCaption.Options.UseFont = True
        Me.gcIntroducerInformation.Controls.Add(Me.lblRs)
        Me.gcIntroducerInformation.Controls.Add(Me.ntxtIntroducerCommission)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerCommission)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerPan)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerFaxno)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerFaxno)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerPAN)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerEmailId)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerMobile)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerCountry)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerCountry)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerAddress3)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerAddress2)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerAddress1)
        Me.gcIntroducerInformation.Controls.Add(Me.dnFillDisplay)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerTelephoneNo)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerPinCode)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerState)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerCity)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerName)
        Me.gcIntroducerInformation.Controls.Add(Me.ctxtIntroducerCode)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerTelephone)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerMobile)
        Me.gcIntroducerInformation.Controls.Add(Me.lbllblIntroducerEmailid)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerPincode)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerState)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerCity)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerAddress)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducername)
        Me.gcIntroducerInformation.Controls.Add(Me.lblIntroducerCode)
        Me.gcIntroducerInformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcIntroducerInformation.Location = New System.Drawing.Point(2, 2)
        Me.gcIntroducerInformation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcIntroducerInformation.Name = "gcIntroducerInformation"
        Me.gcIntroducerInformation.Size = New System.Drawing.Size(465, 294)
        Me.gcIntroducerInformation.TabIndex = 1
        Me.gcIntroducerInformation.Text = "Introducer Information"
        '
        'lblIntroducerCode
        '
        Me.lblIntroducerCode.Location = New System.Drawing.Point(12, 30)
        Me.lblIntroducerCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerCode.Name = "lblIntroducerCode"
        Me.lblIntroducerCode.Size = New System.Drawing.Size(30, 16)
        Me.lblIntroducerCode.StyleController = Me.stccLabelController
        Me.lblIntroducerCode.TabIndex = 1
        Me.lblIntroducerCode.Text = "Code"
        '
        'lblIntroducername
        '
        Me.lblIntroducername.Location = New System.Drawing.Point(12, 54)
        Me.lblIntroducername.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducername.Name = "lblIntroducername"
        Me.lblIntroducername.Size = New System.Drawing.Size(35, 16)
        Me.lblIntroducername.StyleController = Me.stccLabelController
        Me.lblIntroducername.TabIndex = 2
        Me.lblIntroducername.Text = "Name"
        '
        'lblIntroducerAddress
        '
        Me.lblIntroducerAddress.Location = New System.Drawing.Point(12, 78)
        Me.lblIntroducerAddress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerAddress.Name = "lblIntroducerAddress"
        Me.lblIntroducerAddress.Size = New System.Drawing.Size(48, 16)
        Me.lblIntroducerAddress.StyleController = Me.stccLabelController
        Me.lblIntroducerAddress.TabIndex = 3
        Me.lblIntroducerAddress.Text = "Address"
        '
        'lblIntroducerCity
        '
        Me.lblIntroducerCity.Location = New System.Drawing.Point(12, 150)
        Me.lblIntroducerCity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerCity.Name = "lblIntroducerCity"
        Me.lblIntroducerCity.Size = New System.Drawing.Size(24, 16)
        Me.lblIntroducerCity.StyleController = Me.stccLabelController
        Me.lblIntroducerCity.TabIndex = 4
        Me.lblIntroducerCity.Text = "City"
        '
        'lblIntroducerState
        '
        Me.lblIntroducerState.Location = New System.Drawing.Point(12, 174)
        Me.lblIntroducerState.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerState.Name = "lblIntroducerState"
        Me.lblIntroducerState.Size = New System.Drawing.Size(32, 16)
        Me.lblIntroducerState.StyleController = Me.stccLabelController
        Me.lblIntroducerState.TabIndex = 6
        Me.lblIntroducerState.Text = "State"
        '
        'lblIntroducerPincode
        '
        Me.lblIntroducerPincode.Location = New System.Drawing.Point(247, 150)
        Me.lblIntroducerPincode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerPincode.Name = "lblIntroducerPincode"
        Me.lblIntroducerPincode.Size = New System.Drawing.Size(54, 16)
        Me.lblIntroducerPincode.StyleController = Me.stccLabelController
        Me.lblIntroducerPincode.TabIndex = 5
        Me.lblIntroducerPincode.Text = "Pincode"
        '
        'lbllblIntroducerEmailid
        '
        Me.lbllblIntroducerEmailid.Location = New System.Drawing.Point(12, 246)
        Me.lbllblIntroducerEmailid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbllblIntroducerEmailid.Name = "lbllblIntroducerEmailid"
        Me.lbllblIntroducerEmailid.Size = New System.Drawing.Size(53, 16)
        Me.lbllblIntroducerEmailid.StyleController = Me.stccLabelController
        Me.lbllblIntroducerEmailid.TabIndex = 12
        Me.lbllblIntroducerEmailid.Text = "E-mailID"
        '
        'lblIntroducerMobile
        '
        Me.lblIntroducerMobile.Location = New System.Drawing.Point(247, 198)
        Me.lblIntroducerMobile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerMobile.Name = "lblIntroducerMobile"
        Me.lblIntroducerMobile.Size = New System.Drawing.Size(40, 16)
        Me.lblIntroducerMobile.StyleController = Me.stccLabelController
        Me.lblIntroducerMobile.TabIndex = 9
        Me.lblIntroducerMobile.Text = "Mobile"
        '
        'lblIntroducerTelephone
        '
        Me.lblIntroducerTelephone.Location = New System.Drawing.Point(12, 198)
        Me.lblIntroducerTelephone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerTelephone.Name = "lblIntroducerTelephone"
        Me.lblIntroducerTelephone.Size = New System.Drawing.Size(62, 16)
        Me.lblIntroducerTelephone.StyleController = Me.stccLabelController
        Me.lblIntroducerTelephone.TabIndex = 8
        Me.lblIntroducerTelephone.Text = "Telephone"
        '
        'ctxtIntroducerCode
        '
        Me.ctxtIntroducerCode.Enabled = False
        Me.ctxtIntroducerCode.Location = New System.Drawing.Point(92, 27)
        Me.ctxtIntroducerCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerCode.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerCode.Name = "ctxtIntroducerCode"
        Me.ctxtIntroducerCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerCode.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ctxtIntroducerCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtIntroducerCode.Properties.MaxLength = 10
        Me.ctxtIntroducerCode.Size = New System.Drawing.Size(150, 22)
        Me.ctxtIntroducerCode.StyleController = Me.stccTextController
        Me.ctxtIntroducerCode.TabIndex = 15
        '
        'ctxtIntroducerName
        '
        Me.ctxtIntroducerName.Enabled = False
        Me.ctxtIntroducerName.Location = New System.Drawing.Point(92, 51)
        Me.ctxtIntroducerName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerName.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerName.Name = "ctxtIntroducerName"
        Me.ctxtIntroducerName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerName.Properties.MaxLength = 60
        Me.ctxtIntroducerName.Size = New System.Drawing.Size(363, 22)
        Me.ctxtIntroducerName.StyleController = Me.stccTextController
        Me.ctxtIntroducerName.TabIndex = 16
        '
        'ctxtIntroducerCity
        '
        Me.ctxtIntroducerCity.Enabled = False
        Me.ctxtIntroducerCity.Location = New System.Drawing.Point(92, 147)
        Me.ctxtIntroducerCity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerCity.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerCity.Name = "ctxtIntroducerCity"
        Me.ctxtIntroducerCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerCity.Properties.MaxLength = 10
        Me.ctxtIntroducerCity.Size = New System.Drawing.Size(150, 22)
        Me.ctxtIntroducerCity.StyleController = Me.stccTextController
        Me.ctxtIntroducerCity.TabIndex = 20
        '
        'ctxtIntroducerState
        '
        Me.ctxtIntroducerState.Enabled = False
        Me.ctxtIntroducerState.Location = New System.Drawing.Point(92, 171)
        Me.ctxtIntroducerState.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerState.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerState.Name = "ctxtIntroducerState"
        Me.ctxtIntroducerState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerState.Properties.MaxLength = 25
        Me.ctxtIntroducerState.Size = New System.Drawing.Size(150, 22)
        Me.ctxtIntroducerState.StyleController = Me.stccTextController
        Me.ctxtIntroducerState.TabIndex = 22
        '
        'ctxtIntroducerPinCode
        '
        Me.ctxtIntroducerPinCode.Enabled = False
        Me.ctxtIntroducerPinCode.Location = New System.Drawing.Point(305, 147)
        Me.ctxtIntroducerPinCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerPinCode.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerPinCode.Name = "ctxtIntroducerPinCode"
        Me.ctxtIntroducerPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerPinCode.Properties.MaxLength = 7
        Me.ctxtIntroducerPinCode.Size = New System.Drawing.Size(150, 22)
        Me.ctxtIntroducerPinCode.StyleController = Me.stccTextController
        Me.ctxtIntroducerPinCode.TabIndex = 21
        '
        'ctxtIntroducerTelephoneNo
        '
        Me.ctxtIntroducerTelephoneNo.Enabled = False
        Me.ctxtIntroducerTelephoneNo.Location = New System.Drawing.Point(92, 195)
        Me.ctxtIntroducerTelephoneNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerTelephoneNo.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerTelephoneNo.Name = "ctxtIntroducerTelephoneNo"
        Me.ctxtIntroducerTelephoneNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerTelephoneNo.Properties.MaxLength = 20
        Me.ctxtIntroducerTelephoneNo.Size = New System.Drawing.Size(150, 22)
        Me.ctxtIntroducerTelephoneNo.StyleController = Me.stccTextController
        Me.ctxtIntroducerTelephoneNo.TabIndex = 24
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
        Me.dnFillDisplay.Location = New System.Drawing.Point(261, 0)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(193, 21)
        Me.dnFillDisplay.StyleController = Me.stccTextController
        Me.dnFillDisplay.TabIndex = 0
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'ctxtIntroducerAddress1
        '
        Me.ctxtIntroducerAddress1.Enabled = False
        Me.ctxtIntroducerAddress1.Location = New System.Drawing.Point(92, 75)
        Me.ctxtIntroducerAddress1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerAddress1.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerAddress1.Name = "ctxtIntroducerAddress1"
        Me.ctxtIntroducerAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerAddress1.Properties.MaxLength = 30
        Me.ctxtIntroducerAddress1.Size = New System.Drawing.Size(363, 22)
        Me.ctxtIntroducerAddress1.StyleController = Me.stccTextController
        Me.ctxtIntroducerAddress1.TabIndex = 17
        '
        'ctxtIntroducerAddress2
        '
        Me.ctxtIntroducerAddress2.Enabled = False
        Me.ctxtIntroducerAddress2.Location = New System.Drawing.Point(92, 99)
        Me.ctxtIntroducerAddress2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerAddress2.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerAddress2.Name = "ctxtIntroducerAddress2"
        Me.ctxtIntroducerAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerAddress2.Properties.MaxLength = 30
        Me.ctxtIntroducerAddress2.Size = New System.Drawing.Size(363, 22)
        Me.ctxtIntroducerAddress2.StyleController = Me.stccTextController
        Me.ctxtIntroducerAddress2.TabIndex = 18
        '
        'ctxtIntroducerAddress3
        '
        Me.ctxtIntroducerAddress3.Enabled = False
        Me.ctxtIntroducerAddress3.Location = New System.Drawing.Point(92, 123)
        Me.ctxtIntroducerAddress3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerAddress3.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerAddress3.Name = "ctxtIntroducerAddress3"
        Me.ctxtIntroducerAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerAddress3.Properties.MaxLength = 30
        Me.ctxtIntroducerAddress3.Size = New System.Drawing.Size(363, 22)
        Me.ctxtIntroducerAddress3.StyleController = Me.stccTextController
        Me.ctxtIntroducerAddress3.TabIndex = 19
        '
        'ctxtIntroducerCountry
        '
        Me.ctxtIntroducerCountry.Enabled = False
        Me.ctxtIntroducerCountry.Location = New System.Drawing.Point(305, 171)
        Me.ctxtIntroducerCountry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerCountry.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerCountry.Name = "ctxtIntroducerCountry"
        Me.ctxtIntroducerCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerCountry.Properties.MaxLength = 25
        Me.ctxtIntroducerCountry.Size = New System.Drawing.Size(150, 22)
        Me.ctxtIntroducerCountry.StyleController = Me.stccTextController
        Me.ctxtIntroducerCountry.TabIndex = 23
        '
        'lblIntroducerCountry
        '
        Me.lblIntroducerCountry.Location = New System.Drawing.Point(247, 174)
        Me.lblIntroducerCountry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerCountry.Name = "lblIntroducerCountry"
        Me.lblIntroducerCountry.Size = New System.Drawing.Size(48, 16)
        Me.lblIntroducerCountry.StyleController = Me.stccLabelController
        Me.lblIntroducerCountry.TabIndex = 7
        Me.lblIntroducerCountry.Text = "Country"
        '
        'ctxtIntroducerMobile
        '
        Me.ctxtIntroducerMobile.Enabled = False
        Me.ctxtIntroducerMobile.Location = New System.Drawing.Point(305, 195)
        Me.ctxtIntroducerMobile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerMobile.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerMobile.Name = "ctxtIntroducerMobile"
        Me.ctxtIntroducerMobile.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerMobile.Properties.MaxLength = 20
        Me.ctxtIntroducerMobile.Size = New System.Drawing.Size(150, 22)
        Me.ctxtIntroducerMobile.StyleController = Me.stccTextController
        Me.ctxtIntroducerMobile.TabIndex = 25
        '
        'ctxtIntroducerEmailId
        '
        Me.ctxtIntroducerEmailId.Enabled = False
        Me.ctxtIntroducerEmailId.Location = New System.Drawing.Point(92, 243)
        Me.ctxtIntroducerEmailId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerEmailId.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerEmailId.Name = "ctxtIntroducerEmailId"
        Me.ctxtIntroducerEmailId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtIntroducerEmailId.Properties.MaxLength = 80
        Me.ctxtIntroducerEmailId.Size = New System.Drawing.Size(363, 22)
        Me.ctxtIntroducerEmailId.StyleController = Me.stccTextController
        Me.ctxtIntroducerEmailId.TabIndex = 28
        '
        'lblIntroducerPAN
        '
        Me.lblIntroducerPAN.Location = New System.Drawing.Point(248, 222)
        Me.lblIntroducerPAN.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerPAN.Name = "lblIntroducerPAN"
        Me.lblIntroducerPAN.Size = New System.Drawing.Size(26, 16)
        Me.lblIntroducerPAN.StyleController = Me.stccLabelController
        Me.lblIntroducerPAN.TabIndex = 11
        Me.lblIntroducerPAN.Text = "PAN"
        '
        'lblIntroducerFaxno
        '
        Me.lblIntroducerFaxno.Location = New System.Drawing.Point(12, 222)
        Me.lblIntroducerFaxno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerFaxno.Name = "lblIntroducerFaxno"
        Me.lblIntroducerFaxno.Size = New System.Drawing.Size(21, 16)
        Me.lblIntroducerFaxno.StyleController = Me.stccLabelController
        Me.lblIntroducerFaxno.TabIndex = 10
        Me.lblIntroducerFaxno.Text = "Fax"
        '
        'ctxtIntroducerFaxno
        '
        Me.ctxtIntroducerFaxno.Enabled = False
        Me.ctxtIntroducerFaxno.Location = New System.Drawing.Point(92, 219)
        Me.ctxtIntroducerFaxno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerFaxno.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerFaxno.Name = "ctxtIntroducerFaxno"
        Me.ctxtIntroducerFaxno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerFaxno.Properties.MaxLength = 20
        Me.ctxtIntroducerFaxno.Size = New System.Drawing.Size(150, 22)
        Me.ctxtIntroducerFaxno.StyleController = Me.stccTextController
        Me.ctxtIntroducerFaxno.TabIndex = 26
        '
        'ctxtIntroducerPan
        '
        Me.ctxtIntroducerPan.Enabled = False
        Me.ctxtIntroducerPan.Location = New System.Drawing.Point(305, 219)
        Me.ctxtIntroducerPan.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIntroducerPan.MenuManager = Me.brMainMenu
        Me.ctxtIntroducerPan.Name = "ctxtIntroducerPan"
        Me.ctxtIntroducerPan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntroducerPan.Properties.MaxLength = 10
        Me.ctxtIntroducerPan.Size = New System.Drawing.Size(150, 22)
        Me.ctxtIntroducerPan.StyleController = Me.stccTextController
        Me.ctxtIntroducerPan.TabIndex = 27
        '
        'lblIntroducerCommission
        '
        Me.lblIntroducerCommission.Location = New System.Drawing.Point(12, 270)
        Me.lblIntroducerCommission.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblIntroducerCommission.Name = "lblIntroducerCommission"
        Me.lblIntroducerCommission.Size = New System.Drawing.Size(75, 16)
        Me.lblIntroducerCommission.StyleController = Me.stccLabelController
        Me.lblIntroducerCommission.TabIndex = 13
        Me.lblIntroducerCommission.Text = "Commission"
        '
        'ntxtIntroducerCommission
        '
        Me.ntxtIntroducerCommission.Enabled = False
        Me.ntxtIntroducerCommission.Location = New System.Drawing.Point(92, 267)
        Me.ntxtIntroducerCommission.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtIntroducerCommission.MenuManager = Me.brMainMenu
        Me.ntxtIntroducerCommission.Name = "ntxtIntroducerCommission"
        Me.ntxtIntroducerCommission.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtIntroducerCommission.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtIntroducerCommission.Properties.MaxLength = 6
        Me.ntxtIntroducerCommission.Size = New System.Drawing.Size(150, 22)
        Me.ntxtIntroducerCommission.StyleController = Me.stccTextController
        Me.ntxtIntroducerCommission.TabIndex = 29
        '
        'lblRs
        '
        Me.lblRs.Location = New System.Drawing.Point(247, 271)
        Me.lblRs.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRs.Name = "lblRs"
        Me.lblRs.Size = New System.Drawing.Size(20, 16)
        Me.lblRs.StyleController = Me.stccLabelController
        Me.lblRs.TabIndex = 14
        Me.lblRs.Text = "Rs."
        '
        'pnDetails
        '
        Me.pnDetails.Controls.Add(Me.gcIntroducerInformation)
        Me.pnDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnDetails.Location = New System.Drawing.Point(0, 29)
        Me.pnDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnDetails.Name = "pnDetails"
        Me.pnDetails.Size = New System.Drawing.Size(469, 298)
        Me.pnDetails.TabIndex = 6
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.grIntroducerMasterDetails)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 327)
        Me.pnGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(469, 180)
        Me.pnGrid.TabIndex = 13
        '
        'grIntroducerMasterDetails
        '
        Me.grIntroducerMasterDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grIntroducerMasterDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grIntroducerMasterDetails.Location = New System.Drawing.Point(2, 2)
        Me.grIntroducerMasterDetails.MainView = Me.grvwIntroducerMaster
        Me.grIntroducerMasterDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grIntroducerMasterDetails.MenuManager = Me.brMainMenu
        Me.grIntroducerMasterDetails.Name = "grIntroducerMasterDetails"
        Me.grIntroducerMasterDetails.Size = New System.Drawing.Size(465, 176)
        Me.grIntroducerMasterDetails.TabIndex = 5
        Me.grIntroducerMasterDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwIntroducerMaster})
        '
        'grvwIntroducerMaster
        '
        Me.grvwIntroducerMaster.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwIntroducerMaster.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwIntroducerMaster.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grvwIntroducerMaster.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grvwIntroducerMaster.ColumnPanelRowHeight = 40
        Me.grvwIntroducerMaster.GridControl = Me.grIntroducerMasterDetails
        Me.grvwIntroducerMaster.Name = "grvwIntroducerMaster"
        Me.grvwIntroducerMaster.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwIntroducerMaster.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwIntroducerMaster.OptionsBehavior.Editable = False
        Me.grvwIntroducerMaster.OptionsCustomization.AllowColumnMoving = False
        Me.grvwIntroducerMaster.OptionsView.ShowGroupPanel = False
        '
        'frmIntroducerInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(469, 507)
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
        Me.Name = "frmIntroducerInfo"
        Me.Text = "IntroducerInfo"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgIntroducerInformation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcIntroducerInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcIntroducerInformation.ResumeLayout(False)
        Me.gcIntroducerInformation.PerformLayout()
        CType(Me.ctxtIntroducerCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerTelephoneNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerFaxno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntroducerPan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtIntroducerCommission.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDetails.ResumeLayout(False)
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grIntroducerMasterDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwIntroducerMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
