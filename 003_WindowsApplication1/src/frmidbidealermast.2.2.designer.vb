Partial Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmidbidealermast))
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgNORBENODealerMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.GrpDealerInformation = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtFranchiseeName = New DevExpress.XtraEditors.TextEdit()
        Me.leFranchiseeID = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblFranchiseeID = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNORBENORegionName = New DevExpress.XtraEditors.TextEdit()
        Me.leRegionCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblRegionCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPanNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblPANNumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNORBENOAgentname = New DevExpress.XtraEditors.TextEdit()
        Me.leAgentCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblAgentCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNORBENOTeamLeaderName = New DevExpress.XtraEditors.TextEdit()
        Me.leTeamLeaderId = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtNORBENOBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.leBranchCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblTeamLeaderCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblBranchCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDealerName = New DevExpress.XtraEditors.TextEdit()
        Me.lblDealerCode = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtDealerCode = New DevExpress.XtraEditors.TextEdit()
        Me.leCityMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.GrpAddressDetails = New DevExpress.XtraEditors.GroupControl()
        Me.leStateMast = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtFaxnumber = New DevExpress.XtraEditors.TextEdit()
        Me.chkSendSMS = New DevExpress.XtraEditors.CheckEdit()
        Me.lblEmailId = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtEmailID = New DevExpress.XtraEditors.TextEdit()
        Me.lblMobileNumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMobileNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblFaxNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblContactPerson = New DevExpress.XtraEditors.LabelControl()
        Me.lblPhonenumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtContactPerson = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPhonenumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblPincode = New DevExpress.XtraEditors.LabelControl()
        Me.lblCountry = New DevExpress.XtraEditors.LabelControl()
        Me.lblState = New DevExpress.XtraEditors.LabelControl()
        Me.lblCityname = New DevExpress.XtraEditors.LabelControl()
        Me.lblAddressDetails = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.GrpBankDetails = New DevExpress.XtraEditors.GroupControl()
        Me.chkEmployee = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtMICRCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblMICRCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblBranchName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.lblAccountNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblBankName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAccountNumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBankName = New DevExpress.XtraEditors.TextEdit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgNORBENODealerMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpDealerInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpDealerInformation.SuspendLayout()
        CType(Me.ctxtFranchiseeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFranchiseeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENORegionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPanNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENOAgentname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAgentCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENOTeamLeaderName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leTeamLeaderId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNORBENOBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDealerName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDealerCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpAddressDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpAddressDetails.SuspendLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSendSMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBankDetails.SuspendLayout()
        CType(Me.chkEmployee.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMICRCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'stccLabelController
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        'stccTextController
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        'DxErrorProvider
        Me.DxErrorProvider.ContainerControl = Me
        'DxValidationProvider
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        'imgNORBENODealerMaster
        Me.imgNORBENODealerMaster.ImageStream = CType(resources.GetObject("imgNORBENODealerMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgNORBENODealerMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(9, "REFRESH.png")
        Me.imgNORBENODealerMaster.Images.SetKeyName(10, "OK.png")
        'brMainMenu
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgNORBENODealerMaster
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        'Bar1
        Me.Bar1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.Appearance.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "UTI-City Master "
        'barDockControlTop
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(559, 29)
        'barDockControlBottom
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 565)
        Me.barDockControlBottom.Size = New System.Drawing.Size(559, 0)
        'barDockControlLeft
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 536)
        'barDockControlRight
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(559, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 536)
        'ToolTipController
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        'GrpDealerInformation
        Me.GrpDealerInformation.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpDealerInformation.Appearance.Options.UseFont = True
        Me.GrpDealerInformation.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpDealerInformation.AppearanceCaption.Options.UseFont = True
        Me.GrpDealerInformation.Controls.Add(Me.DNFillDisplay)
        Me.GrpDealerInformation.Controls.Add(Me.ctxtFranchiseeName)
        Me.GrpDealerInformation.Controls.Add(Me.leFranchiseeID)
        Me.GrpDealerInformation.Controls.Add(Me.lblFranchiseeID)
        Me.GrpDealerInformation.Controls.Add(Me.ctxtNORBENORegionName)
        Me.GrpDealerInformation.Controls.Add(Me.leRegionCode)
        Me.GrpDealerInformation.Controls.Add(Me.lblRegionCode)
        Me.GrpDealerInformation.Controls.Add(Me.ctxtPanNumber)
        Me.GrpDealerInformation.Controls.Add(Me.lblPANNumber)
        Me.GrpDealerInformation.Controls.Add(Me.ctxtNORBENOAgentname)
        Me.GrpDealerInformation.Controls.Add(Me.leAgentCode)
        Me.GrpDealerInformation.Controls.Add(Me.lblAgentCode)
        Me.GrpDealerInformation.Controls.Add(Me.ctxtNORBENOTeamLeaderName)
        Me.GrpDealerInformation.Controls.Add(Me.leTeamLeaderId)
        Me.GrpDealerInformation.Controls.Add(Me.ctxtNORBENOBranchName)
        Me.GrpDealerInformation.Controls.Add(Me.leBranchCode)
        Me.GrpDealerInformation.Controls.Add(Me.lblTeamLeaderCode)
        Me.GrpDealerInformation.Controls.Add(Me.lblBranchCode)
        Me.GrpDealerInformation.Controls.Add(Me.ctxtDealerName)
        Me.GrpDealerInformation.Controls.Add(Me.lblDealerCode)
        Me.GrpDealerInformation.Controls.Add(Me.ctxtDealerCode)
        Me.GrpDealerInformation.Location = New System.Drawing.Point(4, 29)
        Me.GrpDealerInformation.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpDealerInformation.Name = "GrpDealerInformation"
        Me.GrpDealerInformation.Size = New System.Drawing.Size(549, 206)
        Me.GrpDealerInformation.TabIndex = 0
        Me.GrpDealerInformation.Text = "Dealer Information"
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(338, 0)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(211, 25)
        Me.DNFillDisplay.TabIndex = 180
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        'ctxtFranchiseeName
        Me.ctxtFranchiseeName.EnterMoveNextControl = True
        Me.ctxtFranchiseeName.Location = New System.Drawing.Point(241, 129)
        Me.ctxtFranchiseeName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtFranchiseeName.Name = "ctxtFranchiseeName"
        Me.ctxtFranchiseeName.Properties.AutoHeight = False
        Me.ctxtFranchiseeName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFranchiseeName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtFranchiseeName.Properties.MaxLength = 30
        Me.ctxtFranchiseeName.Size = New System.Drawing.Size(258, 23)
        Me.ctxtFranchiseeName.StyleController = Me.stccTextController
        Me.ctxtFranchiseeName.TabIndex = 16
        'leFranchiseeID
        Me.leFranchiseeID.EnterMoveNextControl = True
        Me.leFranchiseeID.Location = New System.Drawing.Point(118, 129)
        Me.leFranchiseeID.Name = "leFranchiseeID"
        Me.leFranchiseeID.Properties.AutoHeight = False
        Me.leFranchiseeID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFranchiseeID.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFRANCHISEECODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFRANCHISEENAME", "Franchisee Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leFranchiseeID.Properties.DisplayMember = "CFRANCHISEECODE"
        Me.leFranchiseeID.Properties.NullText = " "
        Me.leFranchiseeID.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leFranchiseeID.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leFranchiseeID.Size = New System.Drawing.Size(116, 23)
        Me.leFranchiseeID.StyleController = Me.stccTextController
        Me.leFranchiseeID.TabIndex = 15
        'lblFranchiseeID
        Me.lblFranchiseeID.Location = New System.Drawing.Point(10, 130)
        Me.lblFranchiseeID.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFranchiseeID.Name = "lblFranchiseeID"
        Me.lblFranchiseeID.Size = New System.Drawing.Size(101, 18)
        Me.lblFranchiseeID.StyleController = Me.stccLabelController
        Me.lblFranchiseeID.TabIndex = 4
        Me.lblFranchiseeID.Text = "Fracnchisee ID"
        'ctxtNORBENORegionName
        Me.ctxtNORBENORegionName.EnterMoveNextControl = True
        Me.ctxtNORBENORegionName.Location = New System.Drawing.Point(241, 53)
        Me.ctxtNORBENORegionName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtNORBENORegionName.Name = "ctxtNORBENORegionName"
        Me.ctxtNORBENORegionName.Properties.AutoHeight = False
        Me.ctxtNORBENORegionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENORegionName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENORegionName.Properties.MaxLength = 30
        Me.ctxtNORBENORegionName.Size = New System.Drawing.Size(258, 23)
        Me.ctxtNORBENORegionName.StyleController = Me.stccTextController
        Me.ctxtNORBENORegionName.TabIndex = 10
        'leRegionCode
        Me.leRegionCode.EnterMoveNextControl = True
        Me.leRegionCode.Location = New System.Drawing.Point(118, 54)
        Me.leRegionCode.Name = "leRegionCode"
        Me.leRegionCode.Properties.AutoHeight = False
        Me.leRegionCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRegionCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CREGIONCODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CREGIONNAME", "Region Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leRegionCode.Properties.DisplayMember = "CREGIONCODE"
        Me.leRegionCode.Properties.NullText = " "
        Me.leRegionCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leRegionCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leRegionCode.Size = New System.Drawing.Size(116, 23)
        Me.leRegionCode.StyleController = Me.stccTextController
        Me.leRegionCode.TabIndex = 9
        'lblRegionCode
        Me.lblRegionCode.Location = New System.Drawing.Point(10, 56)
        Me.lblRegionCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRegionCode.Name = "lblRegionCode"
        Me.lblRegionCode.Size = New System.Drawing.Size(81, 18)
        Me.lblRegionCode.StyleController = Me.stccLabelController
        Me.lblRegionCode.TabIndex = 1
        Me.lblRegionCode.Text = "Region Code"
        'ctxtPanNumber
        Me.ctxtPanNumber.EnterMoveNextControl = True
        Me.ctxtPanNumber.Location = New System.Drawing.Point(118, 179)
        Me.ctxtPanNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtPanNumber.Name = "ctxtPanNumber"
        Me.ctxtPanNumber.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPanNumber.Properties.Appearance.Options.UseFont = True
        Me.ctxtPanNumber.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPanNumber.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtPanNumber.Properties.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPanNumber.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtPanNumber.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPanNumber.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtPanNumber.Properties.AutoHeight = False
        Me.ctxtPanNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPanNumber.Properties.MaxLength = 10
        Me.ctxtPanNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtPanNumber.Size = New System.Drawing.Size(116, 23)
        Me.ctxtPanNumber.StyleController = Me.stccTextController
        Me.ctxtPanNumber.TabIndex = 19
        'lblPANNumber
        Me.lblPANNumber.Location = New System.Drawing.Point(10, 179)
        Me.lblPANNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPANNumber.Name = "lblPANNumber"
        Me.lblPANNumber.Size = New System.Drawing.Size(48, 18)
        Me.lblPANNumber.StyleController = Me.stccLabelController
        Me.lblPANNumber.TabIndex = 6
        Me.lblPANNumber.Text = "PAN No"
        'ctxtNORBENOAgentname
        Me.ctxtNORBENOAgentname.EnterMoveNextControl = True
        Me.ctxtNORBENOAgentname.Location = New System.Drawing.Point(241, 154)
        Me.ctxtNORBENOAgentname.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtNORBENOAgentname.Name = "ctxtNORBENOAgentname"
        Me.ctxtNORBENOAgentname.Properties.AutoHeight = False
        Me.ctxtNORBENOAgentname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENOAgentname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENOAgentname.Properties.MaxLength = 30
        Me.ctxtNORBENOAgentname.Size = New System.Drawing.Size(258, 23)
        Me.ctxtNORBENOAgentname.StyleController = Me.stccTextController
        Me.ctxtNORBENOAgentname.TabIndex = 18
        'leAgentCode
        Me.leAgentCode.EnterMoveNextControl = True
        Me.leAgentCode.Location = New System.Drawing.Point(118, 154)
        Me.leAgentCode.Name = "leAgentCode"
        Me.leAgentCode.Properties.AutoHeight = False
        Me.leAgentCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAgentCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CAGENTCATGCODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CAGENTCATGNAME", "Agent Catg. Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leAgentCode.Properties.DisplayMember = "CAGENTCATGCODE"
        Me.leAgentCode.Properties.NullText = " "
        Me.leAgentCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leAgentCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leAgentCode.Size = New System.Drawing.Size(116, 23)
        Me.leAgentCode.StyleController = Me.stccTextController
        Me.leAgentCode.TabIndex = 17
        'lblAgentCode
        Me.lblAgentCode.Location = New System.Drawing.Point(10, 155)
        Me.lblAgentCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAgentCode.Name = "lblAgentCode"
        Me.lblAgentCode.Size = New System.Drawing.Size(74, 18)
        Me.lblAgentCode.StyleController = Me.stccLabelController
        Me.lblAgentCode.TabIndex = 5
        Me.lblAgentCode.Text = "Agent Code"
        'ctxtNORBENOTeamLeaderName
        Me.ctxtNORBENOTeamLeaderName.EnterMoveNextControl = True
        Me.ctxtNORBENOTeamLeaderName.Location = New System.Drawing.Point(241, 104)
        Me.ctxtNORBENOTeamLeaderName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtNORBENOTeamLeaderName.Name = "ctxtNORBENOTeamLeaderName"
        Me.ctxtNORBENOTeamLeaderName.Properties.AutoHeight = False
        Me.ctxtNORBENOTeamLeaderName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENOTeamLeaderName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENOTeamLeaderName.Properties.MaxLength = 30
        Me.ctxtNORBENOTeamLeaderName.Size = New System.Drawing.Size(258, 23)
        Me.ctxtNORBENOTeamLeaderName.StyleController = Me.stccTextController
        Me.ctxtNORBENOTeamLeaderName.TabIndex = 14
        'leTeamLeaderId
        Me.leTeamLeaderId.EnterMoveNextControl = True
        Me.leTeamLeaderId.Location = New System.Drawing.Point(118, 104)
        Me.leTeamLeaderId.Name = "leTeamLeaderId"
        Me.leTeamLeaderId.Properties.AutoHeight = False
        Me.leTeamLeaderId.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leTeamLeaderId.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CTEAMLEADERAGENTCODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CTEAMLEADERAGENTNAME", "TeamLeader Agent Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leTeamLeaderId.Properties.DisplayMember = "CTEAMLEADERAGENTCODE"
        Me.leTeamLeaderId.Properties.NullText = " "
        Me.leTeamLeaderId.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leTeamLeaderId.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leTeamLeaderId.Size = New System.Drawing.Size(116, 23)
        Me.leTeamLeaderId.StyleController = Me.stccTextController
        Me.leTeamLeaderId.TabIndex = 13
        'ctxtNORBENOBranchName
        Me.ctxtNORBENOBranchName.EnterMoveNextControl = True
        Me.ctxtNORBENOBranchName.Location = New System.Drawing.Point(241, 79)
        Me.ctxtNORBENOBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtNORBENOBranchName.Name = "ctxtNORBENOBranchName"
        Me.ctxtNORBENOBranchName.Properties.AutoHeight = False
        Me.ctxtNORBENOBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNORBENOBranchName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtNORBENOBranchName.Properties.MaxLength = 30
        Me.ctxtNORBENOBranchName.Size = New System.Drawing.Size(258, 23)
        Me.ctxtNORBENOBranchName.StyleController = Me.stccTextController
        Me.ctxtNORBENOBranchName.TabIndex = 12
        'leBranchCode
        Me.leBranchCode.EnterMoveNextControl = True
        Me.leBranchCode.Location = New System.Drawing.Point(118, 79)
        Me.leBranchCode.Name = "leBranchCode"
        Me.leBranchCode.Properties.AutoHeight = False
        Me.leBranchCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranchCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSBRCODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSBRNAME", "Branch Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leBranchCode.Properties.DisplayMember = "CSBRCODE"
        Me.leBranchCode.Properties.NullText = " "
        Me.leBranchCode.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leBranchCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leBranchCode.Size = New System.Drawing.Size(116, 23)
        Me.leBranchCode.StyleController = Me.stccTextController
        Me.leBranchCode.TabIndex = 11
        'lblTeamLeaderCode
        Me.lblTeamLeaderCode.Location = New System.Drawing.Point(10, 105)
        Me.lblTeamLeaderCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTeamLeaderCode.Name = "lblTeamLeaderCode"
        Me.lblTeamLeaderCode.Size = New System.Drawing.Size(102, 18)
        Me.lblTeamLeaderCode.StyleController = Me.stccLabelController
        Me.lblTeamLeaderCode.TabIndex = 3
        Me.lblTeamLeaderCode.Text = "TeamLeader ID"
        'lblBranchCode
        Me.lblBranchCode.Location = New System.Drawing.Point(10, 80)
        Me.lblBranchCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBranchCode.Name = "lblBranchCode"
        Me.lblBranchCode.Size = New System.Drawing.Size(84, 18)
        Me.lblBranchCode.StyleController = Me.stccLabelController
        Me.lblBranchCode.TabIndex = 2
        Me.lblBranchCode.Text = "Branch Code"
        'ctxtDealerName
        Me.ctxtDealerName.EnterMoveNextControl = True
        Me.ctxtDealerName.Location = New System.Drawing.Point(241, 28)
        Me.ctxtDealerName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtDealerName.Name = "ctxtDealerName"
        Me.ctxtDealerName.Properties.AutoHeight = False
        Me.ctxtDealerName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDealerName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtDealerName.Properties.MaxLength = 50
        Me.ctxtDealerName.Size = New System.Drawing.Size(302, 23)
        Me.ctxtDealerName.StyleController = Me.stccTextController
        Me.ctxtDealerName.TabIndex = 8
        Me.ctxtDealerName.Tag = "First Name"
        'lblDealerCode
        Me.lblDealerCode.Location = New System.Drawing.Point(10, 29)
        Me.lblDealerCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDealerCode.Name = "lblDealerCode"
        Me.lblDealerCode.Size = New System.Drawing.Size(32, 18)
        Me.lblDealerCode.StyleController = Me.stccLabelController
        Me.lblDealerCode.TabIndex = 0
        Me.lblDealerCode.Text = "Code"
        'ctxtDealerCode
        Me.ctxtDealerCode.EnterMoveNextControl = True
        Me.ctxtDealerCode.Location = New System.Drawing.Point(118, 29)
        Me.ctxtDealerCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtDealerCode.Name = "ctxtDealerCode"
        Me.ctxtDealerCode.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDealerCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtDealerCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDealerCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtDealerCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDealerCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtDealerCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDealerCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtDealerCode.Properties.AutoHeight = False
        Me.ctxtDealerCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDealerCode.Properties.MaxLength = 10
        Me.ctxtDealerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtDealerCode.Size = New System.Drawing.Size(116, 23)
        Me.ctxtDealerCode.StyleController = Me.stccTextController
        Me.ctxtDealerCode.TabIndex = 7
        'leCityMast
        Me.leCityMast.EnterMoveNextControl = True
        Me.leCityMast.Location = New System.Drawing.Point(118, 104)
        Me.leCityMast.Name = "leCityMast"
        Me.leCityMast.Properties.AutoHeight = False
        Me.leCityMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCityMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCITYCODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCITY", "City Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leCityMast.Properties.DisplayMember = "CCITY"
        Me.leCityMast.Properties.NullText = " "
        Me.leCityMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leCityMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leCityMast.Size = New System.Drawing.Size(166, 23)
        Me.leCityMast.StyleController = Me.stccTextController
        Me.leCityMast.TabIndex = 13
        'GrpAddressDetails
        Me.GrpAddressDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAddressDetails.Appearance.Options.UseFont = True
        Me.GrpAddressDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpAddressDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpAddressDetails.Controls.Add(Me.leCityMast)
        Me.GrpAddressDetails.Controls.Add(Me.leStateMast)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtFaxnumber)
        Me.GrpAddressDetails.Controls.Add(Me.chkSendSMS)
        Me.GrpAddressDetails.Controls.Add(Me.lblEmailId)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtEmailID)
        Me.GrpAddressDetails.Controls.Add(Me.lblMobileNumber)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtMobileNumber)
        Me.GrpAddressDetails.Controls.Add(Me.lblFaxNumber)
        Me.GrpAddressDetails.Controls.Add(Me.lblContactPerson)
        Me.GrpAddressDetails.Controls.Add(Me.lblPhonenumber)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtContactPerson)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtPhonenumber)
        Me.GrpAddressDetails.Controls.Add(Me.lblPincode)
        Me.GrpAddressDetails.Controls.Add(Me.lblCountry)
        Me.GrpAddressDetails.Controls.Add(Me.lblState)
        Me.GrpAddressDetails.Controls.Add(Me.lblCityname)
        Me.GrpAddressDetails.Controls.Add(Me.lblAddressDetails)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtPinCode)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtCountry)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtAddress3)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtAddress2)
        Me.GrpAddressDetails.Controls.Add(Me.ctxtAddress1)
        Me.GrpAddressDetails.Location = New System.Drawing.Point(4, 238)
        Me.GrpAddressDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpAddressDetails.Name = "GrpAddressDetails"
        Me.GrpAddressDetails.Size = New System.Drawing.Size(549, 235)
        Me.GrpAddressDetails.TabIndex = 1
        Me.GrpAddressDetails.Text = "Address / Contact Details"
        'leStateMast
        Me.leStateMast.EnterMoveNextControl = True
        Me.leStateMast.Location = New System.Drawing.Point(118, 129)
        Me.leStateMast.Name = "leStateMast"
        Me.leStateMast.Properties.AutoHeight = False
        Me.leStateMast.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStateMast.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATECODE", 150, "Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATE", "State Name", 300, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default])})
        Me.leStateMast.Properties.DisplayMember = "CSTATE"
        Me.leStateMast.Properties.NullText = " "
        Me.leStateMast.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStateMast.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStateMast.Size = New System.Drawing.Size(166, 23)
        Me.leStateMast.StyleController = Me.stccTextController
        Me.leStateMast.TabIndex = 15
        'ctxtFaxnumber
        Me.ctxtFaxnumber.EditValue = ""
        Me.ctxtFaxnumber.EnterMoveNextControl = True
        Me.ctxtFaxnumber.Location = New System.Drawing.Point(379, 154)
        Me.ctxtFaxnumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtFaxnumber.Name = "ctxtFaxnumber"
        Me.ctxtFaxnumber.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtFaxnumber.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtFaxnumber.Properties.AutoHeight = False
        Me.ctxtFaxnumber.Properties.Mask.PlaceHolder = Global.Microsoft.VisualBasic.ChrW(32)
        Me.ctxtFaxnumber.Properties.MaxLength = 20
        Me.ctxtFaxnumber.Size = New System.Drawing.Size(164, 23)
        Me.ctxtFaxnumber.StyleController = Me.stccTextController
        Me.ctxtFaxnumber.TabIndex = 18
        'chkSendSMS
        Me.chkSendSMS.Location = New System.Drawing.Point(435, 180)
        Me.chkSendSMS.Name = "chkSendSMS"
        Me.chkSendSMS.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkSendSMS.Properties.Appearance.Options.UseBackColor = True
        Me.chkSendSMS.Properties.Caption = "SMS (Y/N)"
        Me.chkSendSMS.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSendSMS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSendSMS.Size = New System.Drawing.Size(90, 23)
        Me.chkSendSMS.StyleController = Me.stccTextController
        Me.chkSendSMS.TabIndex = 20
        'lblEmailId
        Me.lblEmailId.Location = New System.Drawing.Point(12, 203)
        Me.lblEmailId.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEmailId.Name = "lblEmailId"
        Me.lblEmailId.Size = New System.Drawing.Size(57, 18)
        Me.lblEmailId.StyleController = Me.stccLabelController
        Me.lblEmailId.TabIndex = 8
        Me.lblEmailId.Text = "Email ID"
        'ctxtEmailID
        Me.ctxtEmailID.EnterMoveNextControl = True
        Me.ctxtEmailID.Location = New System.Drawing.Point(118, 205)
        Me.ctxtEmailID.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtEmailID.Name = "ctxtEmailID"
        Me.ctxtEmailID.Properties.AutoHeight = False
        Me.ctxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailID.Properties.MaxLength = 80
        Me.ctxtEmailID.Size = New System.Drawing.Size(166, 23)
        Me.ctxtEmailID.StyleController = Me.stccTextController
        Me.ctxtEmailID.TabIndex = 21
        'lblMobileNumber
        Me.lblMobileNumber.Location = New System.Drawing.Point(12, 179)
        Me.lblMobileNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMobileNumber.Name = "lblMobileNumber"
        Me.lblMobileNumber.Size = New System.Drawing.Size(43, 18)
        Me.lblMobileNumber.StyleController = Me.stccLabelController
        Me.lblMobileNumber.TabIndex = 7
        Me.lblMobileNumber.Text = "Mobile"
        'ctxtMobileNumber
        Me.ctxtMobileNumber.EnterMoveNextControl = True
        Me.ctxtMobileNumber.Location = New System.Drawing.Point(118, 179)
        Me.ctxtMobileNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtMobileNumber.Name = "ctxtMobileNumber"
        Me.ctxtMobileNumber.Properties.AutoHeight = False
        Me.ctxtMobileNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMobileNumber.Properties.MaxLength = 20
        Me.ctxtMobileNumber.Size = New System.Drawing.Size(166, 23)
        Me.ctxtMobileNumber.StyleController = Me.stccTextController
        Me.ctxtMobileNumber.TabIndex = 19
        'lblFaxNumber
        Me.lblFaxNumber.Location = New System.Drawing.Point(316, 156)
        Me.lblFaxNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(23, 18)
        Me.lblFaxNumber.StyleController = Me.stccLabelController
        Me.lblFaxNumber.TabIndex = 6
        Me.lblFaxNumber.Text = "Fax"
        'lblContactPerson
        Me.lblContactPerson.Location = New System.Drawing.Point(291, 206)
        Me.lblContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Size = New System.Drawing.Size(100, 18)
        Me.lblContactPerson.StyleController = Me.stccLabelController
        Me.lblContactPerson.TabIndex = 9
        Me.lblContactPerson.Text = "Contact Person"
        'lblPhonenumber
        Me.lblPhonenumber.Location = New System.Drawing.Point(12, 153)
        Me.lblPhonenumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPhonenumber.Name = "lblPhonenumber"
        Me.lblPhonenumber.Size = New System.Drawing.Size(45, 18)
        Me.lblPhonenumber.StyleController = Me.stccLabelController
        Me.lblPhonenumber.TabIndex = 5
        Me.lblPhonenumber.Text = "Phone "
        'ctxtContactPerson
        Me.ctxtContactPerson.EnterMoveNextControl = True
        Me.ctxtContactPerson.Location = New System.Drawing.Point(395, 204)
        Me.ctxtContactPerson.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtContactPerson.Name = "ctxtContactPerson"
        Me.ctxtContactPerson.Properties.AutoHeight = False
        Me.ctxtContactPerson.Properties.MaxLength = 30
        Me.ctxtContactPerson.Size = New System.Drawing.Size(150, 23)
        Me.ctxtContactPerson.StyleController = Me.stccTextController
        Me.ctxtContactPerson.TabIndex = 22
        'ctxtPhonenumber
        Me.ctxtPhonenumber.EnterMoveNextControl = True
        Me.ctxtPhonenumber.Location = New System.Drawing.Point(118, 154)
        Me.ctxtPhonenumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtPhonenumber.Name = "ctxtPhonenumber"
        Me.ctxtPhonenumber.Properties.AutoHeight = False
        Me.ctxtPhonenumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPhonenumber.Properties.MaxLength = 20
        Me.ctxtPhonenumber.Size = New System.Drawing.Size(166, 23)
        Me.ctxtPhonenumber.StyleController = Me.stccTextController
        Me.ctxtPhonenumber.TabIndex = 17
        'lblPincode
        Me.lblPincode.Location = New System.Drawing.Point(400, 106)
        Me.lblPincode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPincode.Name = "lblPincode"
        Me.lblPincode.Size = New System.Drawing.Size(58, 18)
        Me.lblPincode.StyleController = Me.stccLabelController
        Me.lblPincode.TabIndex = 2
        Me.lblPincode.Text = "Pin Code"
        'lblCountry
        Me.lblCountry.Location = New System.Drawing.Point(316, 129)
        Me.lblCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(53, 18)
        Me.lblCountry.StyleController = Me.stccLabelController
        Me.lblCountry.TabIndex = 4
        Me.lblCountry.Text = "Country"
        'lblState
        Me.lblState.Location = New System.Drawing.Point(12, 129)
        Me.lblState.Margin = New System.Windows.Forms.Padding(4)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(35, 18)
        Me.lblState.StyleController = Me.stccLabelController
        Me.lblState.TabIndex = 3
        Me.lblState.Text = "State"
        'lblCityname
        Me.lblCityname.Location = New System.Drawing.Point(12, 104)
        Me.lblCityname.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCityname.Name = "lblCityname"
        Me.lblCityname.Size = New System.Drawing.Size(27, 18)
        Me.lblCityname.StyleController = Me.stccLabelController
        Me.lblCityname.TabIndex = 1
        Me.lblCityname.Text = "City"
        'lblAddressDetails
        Me.lblAddressDetails.Location = New System.Drawing.Point(12, 29)
        Me.lblAddressDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAddressDetails.Name = "lblAddressDetails"
        Me.lblAddressDetails.Size = New System.Drawing.Size(51, 18)
        Me.lblAddressDetails.StyleController = Me.stccLabelController
        Me.lblAddressDetails.TabIndex = 0
        Me.lblAddressDetails.Text = "Address"
        'ctxtPinCode
        Me.ctxtPinCode.EnterMoveNextControl = True
        Me.ctxtPinCode.Location = New System.Drawing.Point(463, 104)
        Me.ctxtPinCode.Name = "ctxtPinCode"
        Me.ctxtPinCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AutoHeight = False
        Me.ctxtPinCode.Properties.Mask.EditMask = "######"
        Me.ctxtPinCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.Size = New System.Drawing.Size(80, 23)
        Me.ctxtPinCode.StyleController = Me.stccTextController
        Me.ctxtPinCode.TabIndex = 14
        'ctxtCountry
        Me.ctxtCountry.EnterMoveNextControl = True
        Me.ctxtCountry.Location = New System.Drawing.Point(379, 129)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtCountry.Name = "ctxtCountry"
        Me.ctxtCountry.Properties.AutoHeight = False
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.MaxLength = 25
        Me.ctxtCountry.Size = New System.Drawing.Size(164, 23)
        Me.ctxtCountry.StyleController = Me.stccTextController
        Me.ctxtCountry.TabIndex = 16
        'ctxtAddress3
        Me.ctxtAddress3.EnterMoveNextControl = True
        Me.ctxtAddress3.Location = New System.Drawing.Point(118, 79)
        Me.ctxtAddress3.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAddress3.Name = "ctxtAddress3"
        Me.ctxtAddress3.Properties.AutoHeight = False
        Me.ctxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress3.Properties.MaxLength = 40
        Me.ctxtAddress3.Size = New System.Drawing.Size(425, 23)
        Me.ctxtAddress3.StyleController = Me.stccTextController
        Me.ctxtAddress3.TabIndex = 12
        'ctxtAddress2
        Me.ctxtAddress2.EnterMoveNextControl = True
        Me.ctxtAddress2.Location = New System.Drawing.Point(118, 54)
        Me.ctxtAddress2.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAddress2.Name = "ctxtAddress2"
        Me.ctxtAddress2.Properties.AutoHeight = False
        Me.ctxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress2.Properties.MaxLength = 40
        Me.ctxtAddress2.Size = New System.Drawing.Size(425, 23)
        Me.ctxtAddress2.StyleController = Me.stccTextController
        Me.ctxtAddress2.TabIndex = 11
        'ctxtAddress1
        Me.ctxtAddress1.EnterMoveNextControl = True
        Me.ctxtAddress1.Location = New System.Drawing.Point(118, 29)
        Me.ctxtAddress1.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAddress1.Name = "ctxtAddress1"
        Me.ctxtAddress1.Properties.AutoHeight = False
        Me.ctxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress1.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress1.Properties.MaxLength = 40
        Me.ctxtAddress1.Size = New System.Drawing.Size(425, 23)
        Me.ctxtAddress1.StyleController = Me.stccTextController
        Me.ctxtAddress1.TabIndex = 10
        'GrpBankDetails
        Me.GrpBankDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpBankDetails.Appearance.Options.UseFont = True
        Me.GrpBankDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpBankDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpBankDetails.Controls.Add(Me.chkEmployee)
        Me.GrpBankDetails.Controls.Add(Me.ctxtMICRCode)
        Me.GrpBankDetails.Controls.Add(Me.lblMICRCode)
        Me.GrpBankDetails.Controls.Add(Me.lblBranchName)
        Me.GrpBankDetails.Controls.Add(Me.ctxtBranchName)
        Me.GrpBankDetails.Controls.Add(Me.lblAccountNumber)
        Me.GrpBankDetails.Controls.Add(Me.lblBankName)
        Me.GrpBankDetails.Controls.Add(Me.ctxtAccountNumber)
        Me.GrpBankDetails.Controls.Add(Me.ctxtBankName)
        Me.GrpBankDetails.Location = New System.Drawing.Point(4, 479)
        Me.GrpBankDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.GrpBankDetails.Name = "GrpBankDetails"
        Me.GrpBankDetails.Size = New System.Drawing.Size(550, 84)
        Me.GrpBankDetails.TabIndex = 3
        Me.GrpBankDetails.Text = "Bank Details"
        'chkEmployee
        Me.chkEmployee.Location = New System.Drawing.Point(455, 55)
        Me.chkEmployee.Name = "chkEmployee"
        Me.chkEmployee.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkEmployee.Properties.Appearance.Options.UseBackColor = True
        Me.chkEmployee.Properties.Caption = " Employee"
        Me.chkEmployee.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEmployee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEmployee.Size = New System.Drawing.Size(90, 23)
        Me.chkEmployee.StyleController = Me.stccTextController
        Me.chkEmployee.TabIndex = 8
        'ctxtMICRCode
        Me.ctxtMICRCode.EnterMoveNextControl = True
        Me.ctxtMICRCode.Location = New System.Drawing.Point(343, 56)
        Me.ctxtMICRCode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtMICRCode.Name = "ctxtMICRCode"
        Me.ctxtMICRCode.Properties.AutoHeight = False
        Me.ctxtMICRCode.Properties.MaxLength = 30
        Me.ctxtMICRCode.Size = New System.Drawing.Size(109, 23)
        Me.ctxtMICRCode.StyleController = Me.stccTextController
        Me.ctxtMICRCode.TabIndex = 7
        'lblMICRCode
        Me.lblMICRCode.Location = New System.Drawing.Point(301, 58)
        Me.lblMICRCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblMICRCode.Name = "lblMICRCode"
        Me.lblMICRCode.Size = New System.Drawing.Size(36, 18)
        Me.lblMICRCode.StyleController = Me.stccLabelController
        Me.lblMICRCode.TabIndex = 3
        Me.lblMICRCode.Text = "MICR"
        'lblBranchName
        Me.lblBranchName.Location = New System.Drawing.Point(12, 57)
        Me.lblBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBranchName.Name = "lblBranchName"
        Me.lblBranchName.Size = New System.Drawing.Size(91, 18)
        Me.lblBranchName.StyleController = Me.stccLabelController
        Me.lblBranchName.TabIndex = 2
        Me.lblBranchName.Text = "Branch Name"
        'ctxtBranchName
        Me.ctxtBranchName.EnterMoveNextControl = True
        Me.ctxtBranchName.Location = New System.Drawing.Point(118, 56)
        Me.ctxtBranchName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtBranchName.Name = "ctxtBranchName"
        Me.ctxtBranchName.Properties.AutoHeight = False
        Me.ctxtBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchName.Properties.MaxLength = 20
        Me.ctxtBranchName.Size = New System.Drawing.Size(179, 23)
        Me.ctxtBranchName.StyleController = Me.stccTextController
        Me.ctxtBranchName.TabIndex = 6
        'lblAccountNumber
        Me.lblAccountNumber.Location = New System.Drawing.Point(350, 31)
        Me.lblAccountNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.lblAccountNumber.Name = "lblAccountNumber"
        Me.lblAccountNumber.Size = New System.Drawing.Size(81, 18)
        Me.lblAccountNumber.StyleController = Me.stccLabelController
        Me.lblAccountNumber.TabIndex = 1
        Me.lblAccountNumber.Text = "A/c Number"
        'lblBankName
        Me.lblBankName.Location = New System.Drawing.Point(12, 31)
        Me.lblBankName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(78, 18)
        Me.lblBankName.StyleController = Me.stccLabelController
        Me.lblBankName.TabIndex = 0
        Me.lblBankName.Text = "Bank Name"
        'ctxtAccountNumber
        Me.ctxtAccountNumber.EnterMoveNextControl = True
        Me.ctxtAccountNumber.Location = New System.Drawing.Point(444, 29)
        Me.ctxtAccountNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtAccountNumber.Name = "ctxtAccountNumber"
        Me.ctxtAccountNumber.Properties.AutoHeight = False
        Me.ctxtAccountNumber.Properties.MaxLength = 30
        Me.ctxtAccountNumber.Size = New System.Drawing.Size(99, 23)
        Me.ctxtAccountNumber.StyleController = Me.stccTextController
        Me.ctxtAccountNumber.TabIndex = 5
        'ctxtBankName
        Me.ctxtBankName.EnterMoveNextControl = True
        Me.ctxtBankName.Location = New System.Drawing.Point(118, 31)
        Me.ctxtBankName.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtBankName.Name = "ctxtBankName"
        Me.ctxtBankName.Properties.AutoHeight = False
        Me.ctxtBankName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBankName.Properties.MaxLength = 20
        Me.ctxtBankName.Size = New System.Drawing.Size(227, 23)
        Me.ctxtBankName.StyleController = Me.stccTextController
        Me.ctxtBankName.TabIndex = 4
        'frmidbidealermast
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 565)
        Me.Controls.Add(Me.GrpAddressDetails)
        Me.Controls.Add(Me.GrpBankDetails)
        Me.Controls.Add(Me.GrpDealerInformation)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmidbidealermast"
        Me.Text = "NORBENO Dealer Master"
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgNORBENODealerMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpDealerInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpDealerInformation.ResumeLayout(False)
        Me.GrpDealerInformation.PerformLayout()
        CType(Me.ctxtFranchiseeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFranchiseeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENORegionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPanNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENOAgentname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAgentCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENOTeamLeaderName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leTeamLeaderId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNORBENOBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDealerName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDealerCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCityMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpAddressDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpAddressDetails.ResumeLayout(False)
        Me.GrpAddressDetails.PerformLayout()
        CType(Me.leStateMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSendSMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMobileNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPhonenumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBankDetails.ResumeLayout(False)
        Me.GrpBankDetails.PerformLayout()
        CType(Me.chkEmployee.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMICRCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
