Partial Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDBranchmaster))
        Me.LayoutControlItem4.Location = New System.Drawing.Point(395, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(119, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        Me.LayoutControlItem30.Control = Me.grconldfirmname
        Me.LayoutControlItem30.CustomizationFormText = "Firm Details grid"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(514, 0)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(271, 72)
        Me.LayoutControlItem30.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem30.TextVisible = False
        Me.lblctcldealercode.Control = Me.ctxtctcldealercode
        Me.lblctcldealercode.CustomizationFormText = "CTCL Dealer Code"
        Me.lblctcldealercode.Location = New System.Drawing.Point(374, 144)
        Me.lblctcldealercode.Name = "lblctcldealercode"
        Me.lblctcldealercode.Size = New System.Drawing.Size(258, 24)
        Me.lblctcldealercode.Text = "  CTCL Dealer Code"
        Me.lblctcldealercode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblctcldealercode.TextSize = New System.Drawing.Size(97, 14)
        Me.lblctcldealercode.TextToControlDistance = 2
        Me.lblmobileno.Control = Me.ctxtmobileno
        Me.lblmobileno.CustomizationFormText = "Mobile No."
        Me.lblmobileno.Location = New System.Drawing.Point(632, 120)
        Me.lblmobileno.Name = "lblmobileno"
        Me.lblmobileno.Size = New System.Drawing.Size(153, 24)
        Me.lblmobileno.Text = "  Mobile "
        Me.lblmobileno.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblmobileno.TextSize = New System.Drawing.Size(42, 14)
        Me.lblmobileno.TextToControlDistance = 8
        Me.lblbranchcontactperson.Control = Me.ctxtbranchcontactperson
        Me.lblbranchcontactperson.CustomizationFormText = "Contact Person"
        Me.lblbranchcontactperson.Location = New System.Drawing.Point(374, 168)
        Me.lblbranchcontactperson.Name = "lblbranchcontactperson"
        Me.lblbranchcontactperson.Size = New System.Drawing.Size(411, 24)
        Me.lblbranchcontactperson.Text = "  Contact Person     "
        Me.lblbranchcontactperson.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblbranchcontactperson.TextSize = New System.Drawing.Size(97, 14)
        Me.lblbranchcontactperson.TextToControlDistance = 3
        Me.LayoutControlItem27.Control = Me.lblbranchstatusactive
        Me.LayoutControlItem27.CustomizationFormText = "Branch Status Active Label"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(632, 144)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(37, 24)
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextVisible = False
        Me.LayoutControlItem26.Control = Me.chkbranchstatusactive
        Me.LayoutControlItem26.CustomizationFormText = "Branch Status Active Flag"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(669, 144)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(116, 24)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextVisible = False
        Me.LayoutControlItem7.Control = Me.LabelControl1
        Me.LayoutControlItem7.CustomizationFormText = "Save To CDSL"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(82, 24)
        Me.LayoutControlItem7.Text = "Save To CDSL"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        Me.LayoutControlItem5.Control = Me.chkSaveToNSDL
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(402, 264)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(28, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        Me.LayoutControlItem10.Control = Me.leBranchSubType
        Me.LayoutControlItem10.CustomizationFormText = "  Sub  Branch  Type"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(374, 216)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(411, 24)
        Me.LayoutControlItem10.Text = "  Branch Sub-Type"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(93, 14)
        Me.LayoutControlItem10.TextToControlDistance = 11
        Me.LayoutControlItem11.Control = Me.ctxtServiceBranch
        Me.LayoutControlItem11.CustomizationFormText = "  Service Branch"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(589, 96)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(196, 24)
        Me.LayoutControlItem11.Text = "  Service Branch"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(104, 14)
        Me.LayoutControlItem12.Control = Me.cTxtCTCLFOCode
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(374, 24)
        Me.LayoutControlItem12.Text = "  CTCL F and O Code"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(104, 14)
        Me.LayoutControlItem13.Control = Me.cTxtCTCLCurr
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(530, 240)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(255, 24)
        Me.LayoutControlItem13.Text = "  CTCL Currency"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        Me.LayoutControlItem16.Control = Me.LabelControl4
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(374, 240)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(156, 24)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        Me.LayoutControlItem17.Control = Me.chkCommonbranch
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(519, 264)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(33, 24)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        Me.LayoutControlItem6.Control = Me.ccboDPID
        Me.LayoutControlItem6.CustomizationFormText = "DP ID"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(121, 264)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(199, 24)
        Me.LayoutControlItem6.Text = "  DP ID"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(34, 14)
        Me.LayoutControlItem6.TextToControlDistance = 5
        Me.LayoutControlItem2.Control = Me.chkSaveToCDSL
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(82, 264)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(39, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        Me.LayoutControlItem18.Control = Me.LabelControl5
        Me.LayoutControlItem18.CustomizationFormText = "Common Branch Code"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(430, 264)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(89, 24)
        Me.LayoutControlItem18.Text = "Common Branch Code"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        Me.LayoutControlItem8.Control = Me.LabelControl2
        Me.LayoutControlItem8.CustomizationFormText = "Save To NSDL"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(320, 264)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(82, 24)
        Me.LayoutControlItem8.Text = "Save To NSDL"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        Me.LayoutControlItem19.Control = Me.leCountry
        Me.LayoutControlItem19.CustomizationFormText = "  Country"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(377, 24)
        Me.LayoutControlItem19.Text = "  Country"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(104, 14)
        Me.LayoutControlItem20.Control = Me.leState
        Me.LayoutControlItem20.CustomizationFormText = "  State"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(377, 288)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(408, 24)
        Me.LayoutControlItem20.Text = "  State"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(104, 14)
        Me.LayoutControlItem21.Control = Me.leCity
        Me.LayoutControlItem21.CustomizationFormText = "  City"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(377, 26)
        Me.LayoutControlItem21.Text = "  City"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(104, 14)
        Me.LayoutControlItem23.Control = Me.ctxtPincode
        Me.LayoutControlItem23.CustomizationFormText = "  Pincode"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(377, 312)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(408, 26)
        Me.LayoutControlItem23.Text = "  Pincode"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(104, 14)
        Me.LayoutControlItem22.Control = Me.SpNoOfCopies
        Me.LayoutControlItem22.CustomizationFormText = "  No. Of Copies"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(552, 264)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(233, 24)
        Me.LayoutControlItem22.Text = "  No. Of Copies"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(104, 14)
        Me.LayoutControlItem24.Control = Me.ctxtPanNo
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 338)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(377, 24)
        Me.LayoutControlItem24.Text = "  AP Pan No."
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(104, 14)
        Me.LayoutControlItem25.Control = Me.ctxtAPregno
        Me.LayoutControlItem25.Location = New System.Drawing.Point(377, 338)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(408, 24)
        Me.LayoutControlItem25.Text = "  AP Registration No."
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(104, 14)
        Me.grpldbarnchcmslocation.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpldbarnchcmslocation.AppearanceGroup.Options.UseFont = True
        Me.grpldbarnchcmslocation.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpldbarnchcmslocation.AppearanceItemCaption.Options.UseFont = True
        Me.grpldbarnchcmslocation.CustomizationFormText = "CMS Location Details"
        Me.grpldbarnchcmslocation.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblbranchcmshdfc, Me.lblbranchcmsciti, Me.lblbranchcmsscb, Me.lblbranchcmsidbi, Me.lblbranchcmsuti, Me.lblbranchcmsicici, Me.LayoutControlItem9, Me.LayoutControlItem15, Me.LayoutControlItem14})
        Me.grpldbarnchcmslocation.Location = New System.Drawing.Point(0, 391)
        Me.grpldbarnchcmslocation.Name = "grpldbarnchcmslocation"
        Me.grpldbarnchcmslocation.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.grpldbarnchcmslocation.Size = New System.Drawing.Size(795, 77)
        Me.grpldbarnchcmslocation.Text = "CMS Location Details"
        Me.lblbranchcmshdfc.Control = Me.lebranchcmshdfc
        Me.lblbranchcmshdfc.CustomizationFormText = "HDFC CMS Location"
        Me.lblbranchcmshdfc.Location = New System.Drawing.Point(400, 0)
        Me.lblbranchcmshdfc.Name = "lblbranchcmshdfc"
        Me.lblbranchcmshdfc.Size = New System.Drawing.Size(191, 24)
        Me.lblbranchcmshdfc.Text = "  HDFC"
        Me.lblbranchcmshdfc.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblbranchcmshdfc.TextSize = New System.Drawing.Size(35, 14)
        Me.lblbranchcmshdfc.TextToControlDistance = 5
        Me.lblbranchcmsciti.Control = Me.lebranchcmsciti
        Me.lblbranchcmsciti.CustomizationFormText = "CITI CMS Location"
        Me.lblbranchcmsciti.Location = New System.Drawing.Point(201, 0)
        Me.lblbranchcmsciti.Name = "lblbranchcmsciti"
        Me.lblbranchcmsciti.Size = New System.Drawing.Size(199, 24)
        Me.lblbranchcmsciti.Text = "  CITI"
        Me.lblbranchcmsciti.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblbranchcmsciti.TextSize = New System.Drawing.Size(26, 14)
        Me.lblbranchcmsciti.TextToControlDistance = 14
        Me.lblbranchcmsscb.Control = Me.lebranchcmsscb
        Me.lblbranchcmsscb.CustomizationFormText = "SCB CMS Location"
        Me.lblbranchcmsscb.Location = New System.Drawing.Point(0, 0)
        Me.lblbranchcmsscb.Name = "lblbranchcmsscb"
        Me.lblbranchcmsscb.Size = New System.Drawing.Size(201, 24)
        Me.lblbranchcmsscb.Text = "  SCB"
        Me.lblbranchcmsscb.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblbranchcmsscb.TextSize = New System.Drawing.Size(27, 14)
        Me.lblbranchcmsscb.TextToControlDistance = 5
        Me.lblbranchcmsidbi.Control = Me.lebranchcmsidbi
        Me.lblbranchcmsidbi.CustomizationFormText = "NORBENO CMS Location"
        Me.lblbranchcmsidbi.Location = New System.Drawing.Point(591, 0)
        Me.lblbranchcmsidbi.Name = "lblbranchcmsidbi"
        Me.lblbranchcmsidbi.Size = New System.Drawing.Size(194, 24)
        Me.lblbranchcmsidbi.Text = "  NORBENO"
        Me.lblbranchcmsidbi.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblbranchcmsidbi.TextSize = New System.Drawing.Size(27, 14)
        Me.lblbranchcmsidbi.TextToControlDistance = 5
        Me.lblbranchcmsuti.Control = Me.lebranchcmsuti
        Me.lblbranchcmsuti.CustomizationFormText = "UTI CMS Location"
        Me.lblbranchcmsuti.Location = New System.Drawing.Point(0, 24)
        Me.lblbranchcmsuti.Name = "lblbranchcmsuti"
        Me.lblbranchcmsuti.Size = New System.Drawing.Size(201, 24)
        Me.lblbranchcmsuti.Text = "  UTI"
        Me.lblbranchcmsuti.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblbranchcmsuti.TextSize = New System.Drawing.Size(23, 14)
        Me.lblbranchcmsuti.TextToControlDistance = 9
        Me.lblbranchcmsicici.Control = Me.lebranchcmsicici
        Me.lblbranchcmsicici.CustomizationFormText = "ICICI CMS Location"
        Me.lblbranchcmsicici.Location = New System.Drawing.Point(201, 24)
        Me.lblbranchcmsicici.Name = "lblbranchcmsicici"
        Me.lblbranchcmsicici.Size = New System.Drawing.Size(199, 24)
        Me.lblbranchcmsicici.Text = "  ICICI "
        Me.lblbranchcmsicici.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblbranchcmsicici.TextSize = New System.Drawing.Size(32, 14)
        Me.lblbranchcmsicici.TextToControlDistance = 4
        Me.LayoutControlItem9.Control = Me.lebranchcmsyes
        Me.LayoutControlItem9.CustomizationFormText = "  YES"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(400, 24)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(191, 24)
        Me.LayoutControlItem9.Text = "  YES"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(26, 14)
        Me.LayoutControlItem9.TextToControlDistance = 18
        Me.LayoutControlItem15.Control = Me.LabelControl3
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(591, 24)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(84, 24)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        Me.LayoutControlItem14.Control = Me.cTxtPrintBranch
        Me.LayoutControlItem14.CustomizationFormText = "Print Branch"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(675, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(110, 24)
        Me.LayoutControlItem14.Spacing = New DevExpress.XtraLayout.Utils.Padding(6, 0, 0, 0)
        Me.LayoutControlItem14.Text = "Print Branch"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        Me.grpldbranchauthorisedsign.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpldbranchauthorisedsign.AppearanceGroup.Options.UseFont = True
        Me.grpldbranchauthorisedsign.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpldbranchauthorisedsign.AppearanceItemCaption.Options.UseFont = True
        Me.grpldbranchauthorisedsign.CustomizationFormText = "Authorised Signatories"
        Me.grpldbranchauthorisedsign.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblauthorisedsign1, Me.lblauthorisedsign2})
        Me.grpldbranchauthorisedsign.Location = New System.Drawing.Point(0, 468)
        Me.grpldbranchauthorisedsign.Name = "grpldbranchauthorisedsign"
        Me.grpldbranchauthorisedsign.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.grpldbranchauthorisedsign.Size = New System.Drawing.Size(795, 53)
        Me.grpldbranchauthorisedsign.Text = "Authorised Signatories"
        Me.lblauthorisedsign1.Control = Me.ctxtauthorisedsign1
        Me.lblauthorisedsign1.CustomizationFormText = "1)"
        Me.lblauthorisedsign1.Location = New System.Drawing.Point(0, 0)
        Me.lblauthorisedsign1.Name = "lblauthorisedsign1"
        Me.lblauthorisedsign1.Size = New System.Drawing.Size(389, 24)
        Me.lblauthorisedsign1.Text = "1)"
        Me.lblauthorisedsign1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblauthorisedsign1.TextSize = New System.Drawing.Size(9, 14)
        Me.lblauthorisedsign1.TextToControlDistance = 5
        Me.lblauthorisedsign2.Control = Me.ctxtauthorisedsign2
        Me.lblauthorisedsign2.CustomizationFormText = "2)"
        Me.lblauthorisedsign2.Location = New System.Drawing.Point(389, 0)
        Me.lblauthorisedsign2.Name = "lblauthorisedsign2"
        Me.lblauthorisedsign2.Size = New System.Drawing.Size(396, 24)
        Me.lblauthorisedsign2.Text = "2)"
        Me.lblauthorisedsign2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblauthorisedsign2.TextSize = New System.Drawing.Size(9, 14)
        Me.lblauthorisedsign2.TextToControlDistance = 5
        Me.LayoutControlItem1.Control = Me.PanelControl1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 521)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(795, 93)
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(590, 5)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(177, 25)
        Me.DNFillDisplay.TabIndex = 237
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(805, 653)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmLDBranchmaster"
        Me.Text = "LD Branch Master"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtAPregno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPanNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpNoOfCopies.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPincode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCommonbranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPrintBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCTCLCurr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCTCLFOCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtServiceBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranchSubType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcmsyes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboDPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSaveToNSDL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconldfirmname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldfirmname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repochk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtauthorisedsign2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtauthorisedsign1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpbranchclosedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpbranchclosedate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSaveToCDSL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grconldbranchdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldbranchdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpbranchopendate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpbranchopendate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcmsicici.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcmsscb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcmsuti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcmsciti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcmshdfc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchtype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcmsidbi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leregionalcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbranchaddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbranchaddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbranchaddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmobileno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxttelephoneno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtipaddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtctclbranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtctcldealercode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtftpdiretory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbranchcontactperson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbranchemailaddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkbranchstatusactive.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbranchname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbranchcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkdefaultbranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpldbranchdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchemailaddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbltelephoneno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchaddress1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchaddress3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchaddress2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblctclbranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchopendate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchclosedate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblipaddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblftpdiretory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchtype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblregionalcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblctcldealercode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblmobileno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchcontactperson, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpldbarnchcmslocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchcmshdfc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchcmsciti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchcmsscb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchcmsidbi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchcmsuti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranchcmsicici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpldbranchauthorisedsign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblauthorisedsign1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblauthorisedsign2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
