Partial Class frmClosingStageDeptWise
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClosingStageDeptWise))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblClosed = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblKYCClosed = New System.Windows.Forms.Label()
        Me.lblRMAccount = New System.Windows.Forms.Label()
        Me.lblDPDept = New System.Windows.Forms.Label()
        Me.lblSecSent = New System.Windows.Forms.Label()
        Me.lblKYCSuspended = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ctxtBoId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPanCard = New DevExpress.XtraEditors.TextEdit()
        Me.leDoccumentClossed = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.imgInOutDocs = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtClosed = New DevExpress.XtraEditors.TextEdit()
        Me.txtKYCClossed = New DevExpress.XtraEditors.TextEdit()
        Me.txtDpDept = New DevExpress.XtraEditors.TextEdit()
        Me.txtSecSent = New DevExpress.XtraEditors.TextEdit()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chkClosed = New DevExpress.XtraEditors.CheckEdit()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkKycClossed = New DevExpress.XtraEditors.CheckEdit()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkRMAccount = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDpDept = New DevExpress.XtraEditors.CheckEdit()
        Me.chkSecSent = New DevExpress.XtraEditors.CheckEdit()
        Me.chkKycSuspended = New DevExpress.XtraEditors.CheckEdit()
        Me.txtRMAccount = New DevExpress.XtraEditors.TextEdit()
        Me.txtKycRemarks = New DevExpress.XtraEditors.TextEdit()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ctxtDate = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ctxtBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPanCard.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDoccumentClossed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgInOutDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKYCClossed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDpDept.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSecSent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkClosed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKycClossed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRMAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDpDept.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSecSent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKycSuspended.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRMAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKycRemarks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblClosed)
        Me.GroupBox1.Controls.Add(Me.btnSearch)
        Me.GroupBox1.Controls.Add(Me.lblKYCClosed)
        Me.GroupBox1.Controls.Add(Me.lblRMAccount)
        Me.GroupBox1.Controls.Add(Me.lblDPDept)
        Me.GroupBox1.Controls.Add(Me.lblSecSent)
        Me.GroupBox1.Controls.Add(Me.lblKYCSuspended)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.ctxtBoId)
        Me.GroupBox1.Controls.Add(Me.ctxtPanCard)
        Me.GroupBox1.Controls.Add(Me.leDoccumentClossed)
        Me.GroupBox1.Controls.Add(Me.ctxtClientCode)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(662, 198)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblClosed
        '
        Me.lblClosed.AutoSize = True
        Me.lblClosed.Location = New System.Drawing.Point(544, 142)
        Me.lblClosed.Name = "lblClosed"
        Me.lblClosed.Size = New System.Drawing.Size(44, 13)
        Me.lblClosed.TabIndex = 20
        Me.lblClosed.Text = "Closed"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(204, 134)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 19
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'lblKYCClosed
        '
        Me.lblKYCClosed.AutoSize = True
        Me.lblKYCClosed.Location = New System.Drawing.Point(544, 117)
        Me.lblKYCClosed.Name = "lblKYCClosed"
        Me.lblKYCClosed.Size = New System.Drawing.Size(76, 13)
        Me.lblKYCClosed.TabIndex = 17
        Me.lblKYCClosed.Text = "KYC Closed"
        '
        'lblRMAccount
        '
        Me.lblRMAccount.AutoSize = True
        Me.lblRMAccount.Location = New System.Drawing.Point(544, 92)
        Me.lblRMAccount.Name = "lblRMAccount"
        Me.lblRMAccount.Size = New System.Drawing.Size(85, 13)
        Me.lblRMAccount.TabIndex = 16
        Me.lblRMAccount.Text = "RM Account"
        '
        'lblDPDept
        '
        Me.lblDPDept.AutoSize = True
        Me.lblDPDept.Location = New System.Drawing.Point(544, 66)
        Me.lblDPDept.Name = "lblDPDept"
        Me.lblDPDept.Size = New System.Drawing.Size(54, 13)
        Me.lblDPDept.TabIndex = 15
        Me.lblDPDept.Text = "DP Dept"
        '
        'lblSecSent
        '
        Me.lblSecSent.AutoSize = True
        Me.lblSecSent.Location = New System.Drawing.Point(544, 41)
        Me.lblSecSent.Name = "lblSecSent"
        Me.lblSecSent.Size = New System.Drawing.Size(51, 13)
        Me.lblSecSent.TabIndex = 14
        Me.lblSecSent.Text = "Sec Sent"
        '
        'lblKYCSuspended
        '
        Me.lblKYCSuspended.AutoSize = True
        Me.lblKYCSuspended.Location = New System.Drawing.Point(544, 16)
        Me.lblKYCSuspended.Name = "lblKYCSuspended"
        Me.lblKYCSuspended.Size = New System.Drawing.Size(96, 13)
        Me.lblKYCSuspended.TabIndex = 13
        Me.lblKYCSuspended.Text = "KYC Suspended"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(442, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Closed"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(442, 117)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "KYC Closed"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(442, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "RM Account"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(442, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "DP Dept"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(442, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Sec Sent"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(442, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "KYC Suspended"
        '
        'ctxtBoId
        '
        Me.ctxtBoId.Location = New System.Drawing.Point(169, 89)
        Me.ctxtBoId.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBoId.Name = "ctxtBoId"
        Me.ctxtBoId.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBoId.Properties.Appearance.Options.UseFont = True
        Me.ctxtBoId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBoId.Size = New System.Drawing.Size(186, 18)
        Me.ctxtBoId.TabIndex = 6
        '
        'ctxtPanCard
        '
        Me.ctxtPanCard.Location = New System.Drawing.Point(169, 65)
        Me.ctxtPanCard.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPanCard.Name = "ctxtPanCard"
        Me.ctxtPanCard.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPanCard.Properties.Appearance.Options.UseFont = True
        Me.ctxtPanCard.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPanCard.Size = New System.Drawing.Size(186, 18)
        Me.ctxtPanCard.TabIndex = 5
        '
        'leDoccumentClossed
        '
        Me.leDoccumentClossed.Location = New System.Drawing.Point(169, 40)
        Me.leDoccumentClossed.Margin = New System.Windows.Forms.Padding(2)
        Me.leDoccumentClossed.Name = "leDoccumentClossed"
        Me.leDoccumentClossed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leDoccumentClossed.Properties.Appearance.Options.UseFont = True
        Me.leDoccumentClossed.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDoccumentClossed.Properties.NullText = ""
        Me.leDoccumentClossed.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leDoccumentClossed.Size = New System.Drawing.Size(186, 18)
        Me.leDoccumentClossed.TabIndex = 4
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(169, 13)
        Me.ctxtClientCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Size = New System.Drawing.Size(186, 18)
        Me.ctxtClientCode.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Bo Id :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Client Code  :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Pan Card :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Document Closed :"
        '
        'imgInOutDocs
        '
        Me.imgInOutDocs.ImageStream = CType(resources.GetObject("imgInOutDocs.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgInOutDocs.Images.SetKeyName(0, "write.png")
        Me.imgInOutDocs.Images.SetKeyName(1, "avg_time.png")
        Me.imgInOutDocs.Images.SetKeyName(2, "screen.png")
        Me.imgInOutDocs.Images.SetKeyName(3, "avgtime.png")
        Me.imgInOutDocs.Images.SetKeyName(4, "15.png")
        Me.imgInOutDocs.Images.SetKeyName(5, "22.png")
        Me.imgInOutDocs.Images.SetKeyName(6, "screen.png")
        Me.imgInOutDocs.Images.SetKeyName(7, "alarm.ico")
        Me.imgInOutDocs.Images.SetKeyName(8, "OFF.bmp")
        Me.imgInOutDocs.Images.SetKeyName(9, "ON.bmp")
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.DockWindowTabFont = New System.Drawing.Font("Tahoma", 7.8!)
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
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(662, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 611)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(662, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 582)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(662, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 582)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "Save.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Exit.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(2, "ON.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(3, "OFF.bmp")
        Me.ImageCollectionNew.InsertGalleryImage("legend_32x32.png", "images/pivot/legend_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/pivot/legend_32x32.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "legend_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Black.ico")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 6)
        Me.ImageCollectionNew.Images.SetKeyName(6, "refresh_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "redo_16x16_2.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(8, "2672_16_16.bmp")
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.ctxtDate)
        Me.GroupBox3.Controls.Add(Me.cTxtClientName)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(0, 227)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(662, 384)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtClosed)
        Me.GroupBox2.Controls.Add(Me.txtKYCClossed)
        Me.GroupBox2.Controls.Add(Me.txtDpDept)
        Me.GroupBox2.Controls.Add(Me.txtSecSent)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.chkClosed)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.chkKycClossed)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.chkRMAccount)
        Me.GroupBox2.Controls.Add(Me.chkDpDept)
        Me.GroupBox2.Controls.Add(Me.chkSecSent)
        Me.GroupBox2.Controls.Add(Me.chkKycSuspended)
        Me.GroupBox2.Controls.Add(Me.txtRMAccount)
        Me.GroupBox2.Controls.Add(Me.txtKycRemarks)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(662, 179)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        '
        'txtClosed
        '
        Me.txtClosed.Location = New System.Drawing.Point(162, 131)
        Me.txtClosed.Margin = New System.Windows.Forms.Padding(2)
        Me.txtClosed.Name = "txtClosed"
        Me.txtClosed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClosed.Properties.Appearance.Options.UseFont = True
        Me.txtClosed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtClosed.Size = New System.Drawing.Size(186, 18)
        Me.txtClosed.TabIndex = 59
        '
        'txtKYCClossed
        '
        Me.txtKYCClossed.Location = New System.Drawing.Point(162, 109)
        Me.txtKYCClossed.Margin = New System.Windows.Forms.Padding(2)
        Me.txtKYCClossed.Name = "txtKYCClossed"
        Me.txtKYCClossed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKYCClossed.Properties.Appearance.Options.UseFont = True
        Me.txtKYCClossed.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKYCClossed.Size = New System.Drawing.Size(186, 18)
        Me.txtKYCClossed.TabIndex = 58
        '
        'txtDpDept
        '
        Me.txtDpDept.Location = New System.Drawing.Point(162, 60)
        Me.txtDpDept.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDpDept.Name = "txtDpDept"
        Me.txtDpDept.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDpDept.Properties.Appearance.Options.UseFont = True
        Me.txtDpDept.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDpDept.Size = New System.Drawing.Size(186, 18)
        Me.txtDpDept.TabIndex = 57
        '
        'txtSecSent
        '
        Me.txtSecSent.Location = New System.Drawing.Point(162, 36)
        Me.txtSecSent.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSecSent.Name = "txtSecSent"
        Me.txtSecSent.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecSent.Properties.Appearance.Options.UseFont = True
        Me.txtSecSent.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSecSent.Size = New System.Drawing.Size(186, 18)
        Me.txtSecSent.TabIndex = 56
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(52, 133)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 13)
        Me.Label22.TabIndex = 55
        Me.Label22.Text = "Closed"
        '
        'chkClosed
        '
        Me.chkClosed.Location = New System.Drawing.Point(12, 132)
        Me.chkClosed.Margin = New System.Windows.Forms.Padding(2)
        Me.chkClosed.Name = "chkClosed"
        Me.chkClosed.Properties.Caption = ""
        Me.chkClosed.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkClosed.Size = New System.Drawing.Size(24, 19)
        Me.chkClosed.TabIndex = 54
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(52, 110)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 53
        Me.Label21.Text = "KYC Clossed"
        '
        'chkKycClossed
        '
        Me.chkKycClossed.Location = New System.Drawing.Point(12, 107)
        Me.chkKycClossed.Margin = New System.Windows.Forms.Padding(2)
        Me.chkKycClossed.Name = "chkKycClossed"
        Me.chkKycClossed.Properties.Caption = ""
        Me.chkKycClossed.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkKycClossed.Size = New System.Drawing.Size(24, 19)
        Me.chkKycClossed.TabIndex = 52
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(52, 86)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 13)
        Me.Label20.TabIndex = 51
        Me.Label20.Text = "RM Account"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(52, 63)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 13)
        Me.Label19.TabIndex = 50
        Me.Label19.Text = "DP Dept"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(52, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 13)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "Sec Sent "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(52, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 13)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "KYC Suspended"
        '
        'chkRMAccount
        '
        Me.chkRMAccount.Location = New System.Drawing.Point(12, 83)
        Me.chkRMAccount.Margin = New System.Windows.Forms.Padding(2)
        Me.chkRMAccount.Name = "chkRMAccount"
        Me.chkRMAccount.Properties.Caption = ""
        Me.chkRMAccount.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkRMAccount.Size = New System.Drawing.Size(24, 19)
        Me.chkRMAccount.TabIndex = 47
        '
        'chkDpDept
        '
        Me.chkDpDept.Location = New System.Drawing.Point(12, 60)
        Me.chkDpDept.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDpDept.Name = "chkDpDept"
        Me.chkDpDept.Properties.Caption = ""
        Me.chkDpDept.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkDpDept.Size = New System.Drawing.Size(24, 19)
        Me.chkDpDept.TabIndex = 47
        '
        'chkSecSent
        '
        Me.chkSecSent.Location = New System.Drawing.Point(12, 37)
        Me.chkSecSent.Margin = New System.Windows.Forms.Padding(2)
        Me.chkSecSent.Name = "chkSecSent"
        Me.chkSecSent.Properties.Caption = ""
        Me.chkSecSent.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSecSent.Size = New System.Drawing.Size(24, 19)
        Me.chkSecSent.TabIndex = 47
        '
        'chkKycSuspended
        '
        Me.chkKycSuspended.Location = New System.Drawing.Point(12, 14)
        Me.chkKycSuspended.Margin = New System.Windows.Forms.Padding(2)
        Me.chkKycSuspended.Name = "chkKycSuspended"
        Me.chkKycSuspended.Properties.Caption = ""
        Me.chkKycSuspended.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkKycSuspended.Size = New System.Drawing.Size(24, 19)
        Me.chkKycSuspended.TabIndex = 46
        '
        'txtRMAccount
        '
        Me.txtRMAccount.Location = New System.Drawing.Point(162, 85)
        Me.txtRMAccount.Margin = New System.Windows.Forms.Padding(2)
        Me.txtRMAccount.Name = "txtRMAccount"
        Me.txtRMAccount.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRMAccount.Properties.Appearance.Options.UseFont = True
        Me.txtRMAccount.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRMAccount.Size = New System.Drawing.Size(186, 18)
        Me.txtRMAccount.TabIndex = 6
        '
        'txtKycRemarks
        '
        Me.txtKycRemarks.Location = New System.Drawing.Point(162, 11)
        Me.txtKycRemarks.Margin = New System.Windows.Forms.Padding(2)
        Me.txtKycRemarks.Name = "txtKycRemarks"
        Me.txtKycRemarks.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKycRemarks.Properties.Appearance.Options.UseFont = True
        Me.txtKycRemarks.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKycRemarks.Size = New System.Drawing.Size(186, 18)
        Me.txtKycRemarks.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(52, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(0, 13)
        Me.Label30.TabIndex = 2
        '
        'ctxtDate
        '
        Me.ctxtDate.Location = New System.Drawing.Point(167, 36)
        Me.ctxtDate.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtDate.Name = "ctxtDate"
        Me.ctxtDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDate.Properties.Appearance.Options.UseFont = True
        Me.ctxtDate.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDate.Size = New System.Drawing.Size(186, 18)
        Me.ctxtDate.TabIndex = 7
        '
        'cTxtClientName
        '
        Me.cTxtClientName.Location = New System.Drawing.Point(167, 13)
        Me.cTxtClientName.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtClientName.Name = "cTxtClientName"
        Me.cTxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtClientName.Size = New System.Drawing.Size(398, 18)
        Me.cTxtClientName.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(18, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(76, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Client Code : "
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(18, 39)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(127, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Last Checklist's finished :"
        '
        'frmClosingStageDeptWise
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 611)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClosingStageDeptWise"
        Me.Text = "Document Closing Dept. Wise"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ctxtBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPanCard.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDoccumentClossed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgInOutDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.txtClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKYCClossed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDpDept.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSecSent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkClosed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKycClossed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRMAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDpDept.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSecSent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKycSuspended.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRMAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKycRemarks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
