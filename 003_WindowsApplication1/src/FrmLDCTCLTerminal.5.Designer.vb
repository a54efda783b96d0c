Partial Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem21.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem21.Control = Me.cTxtAPSFatherName
        Me.LayoutControlItem21.CustomizationFormText = "Father Name"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(144, 28)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(531, 28)
        Me.LayoutControlItem21.Text = "Father Name"
        Me.LayoutControlItem21.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem23.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem23.Control = Me.cTxtAPSResidential
        Me.LayoutControlItem23.CustomizationFormText = "Residential"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(144, 84)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(531, 28)
        Me.LayoutControlItem23.Text = "Residential"
        Me.LayoutControlItem23.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem25.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem25.Control = Me.cTxtAPSAddress2
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem25"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(144, 140)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(531, 28)
        Me.LayoutControlItem25.Text = "LayoutControlItem25"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextToControlDistance = 0
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem26.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem26.Control = Me.cTxtAPSAdderess1
        Me.LayoutControlItem26.CustomizationFormText = "Address"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(144, 112)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(531, 28)
        Me.LayoutControlItem26.Text = "Address"
        Me.LayoutControlItem26.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextToControlDistance = 0
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem27.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem27.Control = Me.cTxtAPDPermanentAdd1
        Me.LayoutControlItem27.CustomizationFormText = "Permanent"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(144, 196)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(531, 28)
        Me.LayoutControlItem27.Text = "Permanent"
        Me.LayoutControlItem27.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextToControlDistance = 0
        Me.LayoutControlItem27.TextVisible = False
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem28.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem28.Control = Me.cTxtAPSCity
        Me.LayoutControlItem28.CustomizationFormText = "City"
        Me.LayoutControlItem28.Location = New System.Drawing.Point(144, 168)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(248, 28)
        Me.LayoutControlItem28.Text = "City"
        Me.LayoutControlItem28.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextToControlDistance = 0
        Me.LayoutControlItem28.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.cTxtAPDPincode
        Me.LayoutControlItem9.CustomizationFormText = "Pincode"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(504, 168)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(171, 28)
        Me.LayoutControlItem9.Text = "Pincode"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem45
        '
        Me.LayoutControlItem45.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem45.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem45.Control = Me.cTxtAPDPermanentAdd3
        Me.LayoutControlItem45.CustomizationFormText = "LayoutControlItem45"
        Me.LayoutControlItem45.Location = New System.Drawing.Point(144, 252)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(531, 28)
        Me.LayoutControlItem45.Text = "LayoutControlItem45"
        Me.LayoutControlItem45.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem45.TextToControlDistance = 0
        Me.LayoutControlItem45.TextVisible = False
        '
        'LayoutControlItem46
        '
        Me.LayoutControlItem46.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem46.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem46.Control = Me.cTxtPermanentAdd2
        Me.LayoutControlItem46.CustomizationFormText = "Address"
        Me.LayoutControlItem46.Location = New System.Drawing.Point(144, 224)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Size = New System.Drawing.Size(531, 28)
        Me.LayoutControlItem46.Text = "Address"
        Me.LayoutControlItem46.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem46.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem46.TextToControlDistance = 0
        Me.LayoutControlItem46.TextVisible = False
        '
        'LayoutControlItem47
        '
        Me.LayoutControlItem47.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem47.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem47.Control = Me.cTxtAPDPermntPincode
        Me.LayoutControlItem47.CustomizationFormText = "PinCode"
        Me.LayoutControlItem47.Location = New System.Drawing.Point(509, 280)
        Me.LayoutControlItem47.Name = "LayoutControlItem47"
        Me.LayoutControlItem47.Size = New System.Drawing.Size(166, 56)
        Me.LayoutControlItem47.Text = "PinCode"
        Me.LayoutControlItem47.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem47.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem47.TextToControlDistance = 0
        Me.LayoutControlItem47.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(389, 56)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(286, 28)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem49
        '
        Me.LayoutControlItem49.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem49.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem49.Control = Me.DtAPSDOF
        Me.LayoutControlItem49.CustomizationFormText = "Date Of Birth"
        Me.LayoutControlItem49.Location = New System.Drawing.Point(144, 56)
        Me.LayoutControlItem49.Name = "LayoutControlItem49"
        Me.LayoutControlItem49.Size = New System.Drawing.Size(245, 28)
        Me.LayoutControlItem49.Text = "Date Of Birth"
        Me.LayoutControlItem49.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem49.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem49.TextToControlDistance = 0
        Me.LayoutControlItem49.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 140)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(144, 28)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 252)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(144, 28)
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem61
        '
        Me.LayoutControlItem61.Control = Me.LabelControl15
        Me.LayoutControlItem61.CustomizationFormText = "LayoutControlItem61"
        Me.LayoutControlItem61.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem61.Name = "LayoutControlItem61"
        Me.LayoutControlItem61.Size = New System.Drawing.Size(144, 28)
        Me.LayoutControlItem61.Text = "LayoutControlItem61"
        Me.LayoutControlItem61.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem61.TextToControlDistance = 0
        Me.LayoutControlItem61.TextVisible = False
        '
        'LayoutControlItem62
        '
        Me.LayoutControlItem62.Control = Me.LabelControl16
        Me.LayoutControlItem62.CustomizationFormText = "LayoutControlItem62"
        Me.LayoutControlItem62.Location = New System.Drawing.Point(0, 28)
        Me.LayoutControlItem62.Name = "LayoutControlItem62"
        Me.LayoutControlItem62.Size = New System.Drawing.Size(144, 28)
        Me.LayoutControlItem62.Text = "LayoutControlItem62"
        Me.LayoutControlItem62.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem62.TextToControlDistance = 0
        Me.LayoutControlItem62.TextVisible = False
        '
        'LayoutControlItem63
        '
        Me.LayoutControlItem63.Control = Me.LabelControl17
        Me.LayoutControlItem63.CustomizationFormText = "LayoutControlItem63"
        Me.LayoutControlItem63.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem63.Name = "LayoutControlItem63"
        Me.LayoutControlItem63.Size = New System.Drawing.Size(144, 28)
        Me.LayoutControlItem63.Text = "LayoutControlItem63"
        Me.LayoutControlItem63.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem63.TextToControlDistance = 0
        Me.LayoutControlItem63.TextVisible = False
        '
        'LayoutControlItem64
        '
        Me.LayoutControlItem64.Control = Me.LabelControl18
        Me.LayoutControlItem64.CustomizationFormText = "LayoutControlItem64"
        Me.LayoutControlItem64.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem64.Name = "LayoutControlItem64"
        Me.LayoutControlItem64.Size = New System.Drawing.Size(144, 28)
        Me.LayoutControlItem64.Text = "LayoutControlItem64"
        Me.LayoutControlItem64.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem64.TextToControlDistance = 0
        Me.LayoutControlItem64.TextVisible = False
        '
        'LayoutControlItem65
        '
        Me.LayoutControlItem65.Control = Me.LabelControl19
        Me.LayoutControlItem65.CustomizationFormText = "LayoutControlItem65"
        Me.LayoutControlItem65.Location = New System.Drawing.Point(0, 112)
        Me.LayoutControlItem65.Name = "LayoutControlItem65"
        Me.LayoutControlItem65.Size = New System.Drawing.Size(144, 28)
        Me.LayoutControlItem65.Text = "LayoutControlItem65"
        Me.LayoutControlItem65.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem65.TextToControlDistance = 0
        Me.LayoutControlItem65.TextVisible = False
        '
        'LayoutControlItem66
        '
        Me.LayoutControlItem66.Control = Me.LabelControl20
        Me.LayoutControlItem66.CustomizationFormText = "LayoutControlItem66"
        Me.LayoutControlItem66.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem66.Name = "LayoutControlItem66"
        Me.LayoutControlItem66.Size = New System.Drawing.Size(144, 28)
        Me.LayoutControlItem66.Text = "LayoutControlItem66"
        Me.LayoutControlItem66.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem66.TextToControlDistance = 0
        Me.LayoutControlItem66.TextVisible = False
        '
        'LayoutControlItem67
        '
        Me.LayoutControlItem67.Control = Me.LabelControl21
        Me.LayoutControlItem67.CustomizationFormText = "LayoutControlItem67"
        Me.LayoutControlItem67.Location = New System.Drawing.Point(0, 196)
        Me.LayoutControlItem67.Name = "LayoutControlItem67"
        Me.LayoutControlItem67.Size = New System.Drawing.Size(144, 28)
        Me.LayoutControlItem67.Text = "LayoutControlItem67"
        Me.LayoutControlItem67.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem67.TextToControlDistance = 0
        Me.LayoutControlItem67.TextVisible = False
        '
        'LayoutControlItem68
        '
        Me.LayoutControlItem68.Control = Me.LabelControl22
        Me.LayoutControlItem68.CustomizationFormText = "LayoutControlItem68"
        Me.LayoutControlItem68.Location = New System.Drawing.Point(0, 224)
        Me.LayoutControlItem68.Name = "LayoutControlItem68"
        Me.LayoutControlItem68.Size = New System.Drawing.Size(144, 28)
        Me.LayoutControlItem68.Text = "LayoutControlItem68"
        Me.LayoutControlItem68.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem68.TextToControlDistance = 0
        Me.LayoutControlItem68.TextVisible = False
        '
        'LayoutControlItem69
        '
        Me.LayoutControlItem69.Control = Me.LabelControl23
        Me.LayoutControlItem69.CustomizationFormText = "LayoutControlItem69"
        Me.LayoutControlItem69.Location = New System.Drawing.Point(0, 280)
        Me.LayoutControlItem69.Name = "LayoutControlItem69"
        Me.LayoutControlItem69.Size = New System.Drawing.Size(144, 56)
        Me.LayoutControlItem69.Text = "LayoutControlItem69"
        Me.LayoutControlItem69.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem69.TextToControlDistance = 0
        Me.LayoutControlItem69.TextVisible = False
        '
        'LayoutControlItem70
        '
        Me.LayoutControlItem70.Control = Me.LabelControl24
        Me.LayoutControlItem70.CustomizationFormText = "LayoutControlItem70"
        Me.LayoutControlItem70.Location = New System.Drawing.Point(392, 280)
        Me.LayoutControlItem70.Name = "LayoutControlItem70"
        Me.LayoutControlItem70.Size = New System.Drawing.Size(117, 56)
        Me.LayoutControlItem70.Text = "LayoutControlItem70"
        Me.LayoutControlItem70.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem70.TextToControlDistance = 0
        Me.LayoutControlItem70.TextVisible = False
        '
        'LayoutControlItem71
        '
        Me.LayoutControlItem71.Control = Me.LabelControl25
        Me.LayoutControlItem71.CustomizationFormText = "LayoutControlItem71"
        Me.LayoutControlItem71.Location = New System.Drawing.Point(392, 168)
        Me.LayoutControlItem71.Name = "LayoutControlItem71"
        Me.LayoutControlItem71.Size = New System.Drawing.Size(112, 28)
        Me.LayoutControlItem71.Text = "LayoutControlItem71"
        Me.LayoutControlItem71.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem71.TextToControlDistance = 0
        Me.LayoutControlItem71.TextVisible = False
        '
        'LayoutControl5
        '
        Me.LayoutControl5.Controls.Add(Me.LabelControl38)
        Me.LayoutControl5.Controls.Add(Me.LabelControl37)
        Me.LayoutControl5.Controls.Add(Me.LabelControl36)
        Me.LayoutControl5.Controls.Add(Me.LabelControl35)
        Me.LayoutControl5.Controls.Add(Me.LabelControl34)
        Me.LayoutControl5.Controls.Add(Me.LabelControl33)
        Me.LayoutControl5.Controls.Add(Me.LabelControl32)
        Me.LayoutControl5.Controls.Add(Me.LabelControl31)
        Me.LayoutControl5.Controls.Add(Me.LabelControl30)
        Me.LayoutControl5.Controls.Add(Me.LabelControl29)
        Me.LayoutControl5.Controls.Add(Me.LabelControl28)
        Me.LayoutControl5.Controls.Add(Me.LabelControl27)
        Me.LayoutControl5.Controls.Add(Me.LabelControl26)
        Me.LayoutControl5.Controls.Add(Me.DtValidUpto)
        Me.LayoutControl5.Controls.Add(Me.LabelControl1)
        Me.LayoutControl5.Controls.Add(Me.ChkSuccess)
        Me.LayoutControl5.Controls.Add(Me.cTxtODMApInDet)
        Me.LayoutControl5.Controls.Add(Me.cTxtODAuthPerson)
        Me.LayoutControl5.Controls.Add(Me.cTxtODRegNo)
        Me.LayoutControl5.Controls.Add(Me.cTxtODSubBroker)
        Me.LayoutControl5.Controls.Add(Me.CboODPurpose)
        Me.LayoutControl5.Controls.Add(Me.cTxtODPayment)
        Me.LayoutControl5.Controls.Add(Me.cTxtODNcfm)
        Me.LayoutControl5.Controls.Add(Me.DtODDisable)
        Me.LayoutControl5.Controls.Add(Me.CmbODStatus)
        Me.LayoutControl5.Controls.Add(Me.DtODAlloted)
        Me.LayoutControl5.Controls.Add(Me.cTxtODCtclNo)
        Me.LayoutControl5.Controls.Add(Me.CboODRelationship)
        Me.LayoutControl5.Location = New System.Drawing.Point(11, 14)
        Me.LayoutControl5.Name = "LayoutControl5"
        Me.LayoutControl5.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(426, 246, 250, 350)
        Me.LayoutControl5.Root = Me.LayoutControlGroup7
        Me.LayoutControl5.Size = New System.Drawing.Size(682, 307)
        Me.LayoutControl5.TabIndex = 0
        Me.LayoutControl5.Text = "LayoutControl5"
        '
        'LabelControl38
        '
        Me.LabelControl38.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl38.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl38.Location = New System.Drawing.Point(409, 142)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl38.Size = New System.Drawing.Size(122, 20)
        Me.LabelControl38.StyleController = Me.LayoutControl5
        Me.LabelControl38.TabIndex = 33
        Me.LabelControl38.Text = "  Purpose"
        '
        'LabelControl37
        '
        Me.LabelControl37.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl37.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl37.Location = New System.Drawing.Point(407, 58)
        Me.LabelControl37.Name = "LabelControl37"
        Me.LabelControl37.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl37.Size = New System.Drawing.Size(122, 20)
        Me.LabelControl37.StyleController = Me.LayoutControl5
        Me.LabelControl37.TabIndex = 32
        Me.LabelControl37.Text = "  Disable Date"
        '
        'LabelControl36
        '
        Me.LabelControl36.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl36.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl36.Location = New System.Drawing.Point(407, 30)
        Me.LabelControl36.Name = "LabelControl36"
        Me.LabelControl36.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl36.Size = New System.Drawing.Size(122, 20)
        Me.LabelControl36.StyleController = Me.LayoutControl5
        Me.LabelControl36.TabIndex = 31
        Me.LabelControl36.Text = "  Alloted Date"
        '
        'LabelControl35
        '
        Me.LabelControl35.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl35.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl35.Location = New System.Drawing.Point(2, 254)
        Me.LabelControl35.Name = "LabelControl35"
        Me.LabelControl35.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl35.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl35.StyleController = Me.LayoutControl5
        Me.LabelControl35.TabIndex = 30
        Me.LabelControl35.Text = "  Map in Details"
        '
        'LabelControl34
        '
        Me.LabelControl34.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl34.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl34.Location = New System.Drawing.Point(2, 226)
        Me.LabelControl34.Name = "LabelControl34"
        Me.LabelControl34.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl34.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl34.StyleController = Me.LayoutControl5
        Me.LabelControl34.TabIndex = 29
        Me.LabelControl34.Text = "  Authorised Person"
        '
        'LabelControl33
        '
        Me.LabelControl33.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl33.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl33.Location = New System.Drawing.Point(2, 198)
        Me.LabelControl33.Name = "LabelControl33"
        Me.LabelControl33.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl33.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl33.StyleController = Me.LayoutControl5
        Me.LabelControl33.TabIndex = 28
        Me.LabelControl33.Text = "  Reg No"
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl32.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl32.Location = New System.Drawing.Point(2, 170)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl32.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl32.StyleController = Me.LayoutControl5
        Me.LabelControl32.TabIndex = 27
        Me.LabelControl32.Text = "  Sub Broker"
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl31.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl31.Location = New System.Drawing.Point(2, 142)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl31.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl31.StyleController = Me.LayoutControl5
        Me.LabelControl31.TabIndex = 26
        Me.LabelControl31.Text = "  Valid Upto"
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl30.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl30.Location = New System.Drawing.Point(2, 114)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl30.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl30.StyleController = Me.LayoutControl5
        Me.LabelControl30.TabIndex = 25
        Me.LabelControl30.Text = "  NCFM"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl29.Location = New System.Drawing.Point(2, 86)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl29.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl29.StyleController = Me.LayoutControl5
        Me.LabelControl29.TabIndex = 24
        Me.LabelControl29.Text = "  Payment"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl28.Location = New System.Drawing.Point(2, 58)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl28.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl28.StyleController = Me.LayoutControl5
        Me.LabelControl28.TabIndex = 23
        Me.LabelControl28.Text = "  Status"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl27.Location = New System.Drawing.Point(2, 30)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl27.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl27.StyleController = Me.LayoutControl5
        Me.LabelControl27.TabIndex = 22
        Me.LabelControl27.Text = "  CTCL No"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl26.Location = New System.Drawing.Point(2, 2)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl26.Size = New System.Drawing.Size(158, 20)
        Me.LabelControl26.StyleController = Me.LayoutControl5
        Me.LabelControl26.TabIndex = 21
        Me.LabelControl26.Text = "  Relationship"
        '
        'DtValidUpto
        '
        Me.DtValidUpto.EditValue = Nothing
        Me.DtValidUpto.Location = New System.Drawing.Point(164, 142)
        Me.DtValidUpto.MenuManager = Me.LDBarManager
        Me.DtValidUpto.Name = "DtValidUpto"
        Me.DtValidUpto.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtValidUpto.Properties.Appearance.Options.UseFont = True
        Me.DtValidUpto.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.DtValidUpto.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtValidUpto.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.DtValidUpto.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.DtValidUpto.Properties.AppearanceDisabled.Options.UseFont = True
        Me.DtValidUpto.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.DtValidUpto.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.DtValidUpto.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtValidUpto.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.DtValidUpto.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.DtValidUpto.Properties.AppearanceDropDown.Options.UseFont = True
        Me.DtValidUpto.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.DtValidUpto.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.DtValidUpto.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtValidUpto.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.DtValidUpto.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.DtValidUpto.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.DtValidUpto.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.DtValidUpto.Properties.AppearanceDropDownHeaderHighlight.BackColor = System.Drawing.Color.White
        Me.DtValidUpto.Properties.AppearanceDropDownHeaderHighlight.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtValidUpto.Properties.AppearanceDropDownHeaderHighlight.ForeColor = System.Drawing.Color.Blue
        Me.DtValidUpto.Properties.AppearanceDropDownHeaderHighlight.Options.UseBackColor = True
        Me.DtValidUpto.Properties.AppearanceDropDownHeaderHighlight.Options.UseFont = True
        Me.DtValidUpto.Properties.AppearanceDropDownHeaderHighlight.Options.UseForeColor = True
        Me.DtValidUpto.Properties.AppearanceDropDownHighlight.BackColor = System.Drawing.Color.White
        Me.DtValidUpto.Properties.AppearanceDropDownHighlight.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtValidUpto.Properties.AppearanceDropDownHighlight.ForeColor = System.Drawing.Color.Blue
        Me.DtValidUpto.Properties.AppearanceDropDownHighlight.Options.UseBackColor = True
        Me.DtValidUpto.Properties.AppearanceDropDownHighlight.Options.UseFont = True
        Me.DtValidUpto.Properties.AppearanceDropDownHighlight.Options.UseForeColor = True
        Me.DtValidUpto.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.DtValidUpto.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtValidUpto.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.DtValidUpto.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DtValidUpto.Properties.AppearanceFocused.Options.UseFont = True
    End Sub
End Class
