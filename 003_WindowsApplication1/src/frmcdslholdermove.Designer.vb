Partial Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcdslholdermove))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ddpdateoffstholder = New DevExpress.XtraEditors.DateEdit()
        Me.ddpdateof2ndholder = New DevExpress.XtraEditors.DateEdit()
        Me.tbcontrol = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagegeneralinfo = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpagekra = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpagecdslinfo = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpagefatca = New DevExpress.XtraTab.XtraTabPage()
        Me.ctxtactype = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtthname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtshname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfhname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtclientcode = New DevExpress.XtraEditors.TextEdit()
        Me.chkdeletefhholder = New DevExpress.XtraEditors.CheckEdit()
        Me.chkdeleteshholder = New DevExpress.XtraEditors.CheckEdit()
        Me.chkdeletethholder = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtreasonfstholder = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtreason2ndhoolder = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtreasonthholder = New DevExpress.XtraEditors.TextEdit()
        Me.ddpdateofthirdholder = New DevExpress.XtraEditors.DateEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.BarManagerdata = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.DxValidationProvider1 = New CCMDXValidationProvider(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ddpdateoffstholder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpdateoffstholder.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpdateof2ndholder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpdateof2ndholder.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbcontrol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcontrol.SuspendLayout()
        CType(Me.ctxtactype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtthname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtshname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfhname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkdeletefhholder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkdeleteshholder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkdeletethholder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtreasonfstholder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtreason2ndhoolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtreasonthholder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpdateofthirdholder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpdateofthirdholder.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerdata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.Control.Options.UseFont = True
        Me.LayoutControl1.Controls.Add(Me.ddpdateoffstholder)
        Me.LayoutControl1.Controls.Add(Me.ddpdateof2ndholder)
        Me.LayoutControl1.Controls.Add(Me.tbcontrol)
        Me.LayoutControl1.Controls.Add(Me.ctxtactype)
        Me.LayoutControl1.Controls.Add(Me.ctxtthname)
        Me.LayoutControl1.Controls.Add(Me.ctxtshname)
        Me.LayoutControl1.Controls.Add(Me.ctxtfhname)
        Me.LayoutControl1.Controls.Add(Me.ctxtclientcode)
        Me.LayoutControl1.Controls.Add(Me.chkdeletefhholder)
        Me.LayoutControl1.Controls.Add(Me.chkdeleteshholder)
        Me.LayoutControl1.Controls.Add(Me.chkdeletethholder)
        Me.LayoutControl1.Controls.Add(Me.ctxtreasonfstholder)
        Me.LayoutControl1.Controls.Add(Me.ctxtreason2ndhoolder)
        Me.LayoutControl1.Controls.Add(Me.ctxtreasonthholder)
        Me.LayoutControl1.Controls.Add(Me.ddpdateofthirdholder)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 20)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(794, 248)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ddpdateoffstholder
        '
        Me.ddpdateoffstholder.EditValue = Nothing
        Me.ddpdateoffstholder.Location = New System.Drawing.Point(675, 36)
        Me.ddpdateoffstholder.Name = "ddpdateoffstholder"
        Me.ddpdateoffstholder.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpdateoffstholder.Size = New System.Drawing.Size(107, 20)
        Me.ddpdateoffstholder.StyleController = Me.LayoutControl1
        Me.ddpdateoffstholder.TabIndex = 0
        '
        'ddpdateof2ndholder
        '
        Me.ddpdateof2ndholder.EditValue = Nothing
        Me.ddpdateof2ndholder.Location = New System.Drawing.Point(675, 60)
        Me.ddpdateof2ndholder.Name = "ddpdateof2ndholder"
        Me.ddpdateof2ndholder.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpdateof2ndholder.Size = New System.Drawing.Size(107, 20)
        Me.ddpdateof2ndholder.StyleController = Me.LayoutControl1
        Me.ddpdateof2ndholder.TabIndex = 0
        '
        'tbcontrol
        '
        Me.tbcontrol.Location = New System.Drawing.Point(12, 108)
        Me.tbcontrol.Name = "tbcontrol"
        Me.tbcontrol.SelectedTabPage = Me.tbpagegeneralinfo
        Me.tbcontrol.Size = New System.Drawing.Size(770, 128)
        Me.tbcontrol.TabIndex = 4
        Me.tbcontrol.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagegeneralinfo, Me.tbpagekra, Me.tbpagecdslinfo, Me.tbpagefatca})
        '
        'tbpagegeneralinfo
        '
        Me.tbpagegeneralinfo.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.tbpagegeneralinfo.Appearance.Header.Options.UseFont = True
        Me.tbpagegeneralinfo.AutoScroll = True
        Me.tbpagegeneralinfo.Name = "tbpagegeneralinfo"
        Me.tbpagegeneralinfo.Size = New System.Drawing.Size(768, 100)
        Me.tbpagegeneralinfo.Text = "General Info"
        '
        'tbpagekra
        '
        Me.tbpagekra.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.tbpagekra.Appearance.Header.Options.UseFont = True
        Me.tbpagekra.AutoScroll = True
        Me.tbpagekra.Name = "tbpagekra"
        Me.tbpagekra.Size = New System.Drawing.Size(768, 91)
        Me.tbpagekra.Text = "K.R.A."
        '
        'tbpagecdslinfo
        '
        Me.tbpagecdslinfo.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.tbpagecdslinfo.Appearance.Header.Options.UseFont = True
        Me.tbpagecdslinfo.AutoScroll = True
        Me.tbpagecdslinfo.Name = "tbpagecdslinfo"
        Me.tbpagecdslinfo.Size = New System.Drawing.Size(768, 91)
        Me.tbpagecdslinfo.Text = "CDSL Info"
        '
        'tbpagefatca
        '
        Me.tbpagefatca.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagefatca.Appearance.Header.Options.UseFont = True
        Me.tbpagefatca.AutoScroll = True
        Me.tbpagefatca.Name = "tbpagefatca"
        Me.tbpagefatca.Size = New System.Drawing.Size(768, 91)
        Me.tbpagefatca.Text = "FATCA"
        '
        'ctxtactype
        '
        Me.ctxtactype.Location = New System.Drawing.Point(313, 12)
        Me.ctxtactype.Name = "ctxtactype"
        Me.ctxtactype.Size = New System.Drawing.Size(114, 20)
        Me.ctxtactype.StyleController = Me.LayoutControl1
        Me.ctxtactype.TabIndex = 9
        '
        'ctxtthname
        '
        Me.ctxtthname.Location = New System.Drawing.Point(141, 84)
        Me.ctxtthname.Name = "ctxtthname"
        Me.ctxtthname.Size = New System.Drawing.Size(130, 20)
        Me.ctxtthname.StyleController = Me.LayoutControl1
        Me.ctxtthname.TabIndex = 8
        '
        'ctxtshname
        '
        Me.ctxtshname.Location = New System.Drawing.Point(141, 60)
        Me.ctxtshname.Name = "ctxtshname"
        Me.ctxtshname.Size = New System.Drawing.Size(130, 20)
        Me.ctxtshname.StyleController = Me.LayoutControl1
        Me.ctxtshname.TabIndex = 7
        '
        'ctxtfhname
        '
        Me.ctxtfhname.Location = New System.Drawing.Point(141, 36)
        Me.ctxtfhname.Name = "ctxtfhname"
        Me.ctxtfhname.Size = New System.Drawing.Size(130, 20)
        Me.ctxtfhname.StyleController = Me.LayoutControl1
        Me.ctxtfhname.TabIndex = 6
        '
        'ctxtclientcode
        '
        Me.ctxtclientcode.Location = New System.Drawing.Point(140, 12)
        Me.ctxtclientcode.Name = "ctxtclientcode"
        Me.ctxtclientcode.Size = New System.Drawing.Size(76, 20)
        Me.ctxtclientcode.StyleController = Me.LayoutControl1
        Me.ctxtclientcode.TabIndex = 5
        '
        'chkdeletefhholder
        '
        Me.chkdeletefhholder.Enabled = False
        Me.chkdeletefhholder.Location = New System.Drawing.Point(275, 36)
        Me.chkdeletefhholder.Name = "chkdeletefhholder"
        Me.chkdeletefhholder.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkdeletefhholder.Properties.Appearance.Options.UseFont = True
        Me.chkdeletefhholder.Properties.Caption = "Delete"
        Me.chkdeletefhholder.Size = New System.Drawing.Size(58, 20)
        Me.chkdeletefhholder.StyleController = Me.LayoutControl1
        Me.chkdeletefhholder.TabIndex = 4
        '
        'chkdeleteshholder
        '
        Me.chkdeleteshholder.Enabled = False
        Me.chkdeleteshholder.Location = New System.Drawing.Point(275, 60)
        Me.chkdeleteshholder.Name = "chkdeleteshholder"
        Me.chkdeleteshholder.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkdeleteshholder.Properties.Appearance.Options.UseFont = True
        Me.chkdeleteshholder.Properties.Caption = "Delete"
        Me.chkdeleteshholder.Size = New System.Drawing.Size(58, 20)
        Me.chkdeleteshholder.StyleController = Me.LayoutControl1
        Me.chkdeleteshholder.TabIndex = 4
        '
        'chkdeletethholder
        '
        Me.chkdeletethholder.Enabled = False
        Me.chkdeletethholder.Location = New System.Drawing.Point(275, 84)
        Me.chkdeletethholder.Name = "chkdeletethholder"
        Me.chkdeletethholder.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkdeletethholder.Properties.Appearance.Options.UseFont = True
        Me.chkdeletethholder.Properties.Caption = "Delete"
        Me.chkdeletethholder.Size = New System.Drawing.Size(58, 20)
        Me.chkdeletethholder.StyleController = Me.LayoutControl1
        Me.chkdeletethholder.TabIndex = 4
        '
        'ctxtreasonfstholder
        '
        Me.ctxtreasonfstholder.Location = New System.Drawing.Point(398, 36)
        Me.ctxtreasonfstholder.Name = "ctxtreasonfstholder"
        Me.ctxtreasonfstholder.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtreasonfstholder.Size = New System.Drawing.Size(163, 20)
        Me.ctxtreasonfstholder.StyleController = Me.LayoutControl1
        Me.ctxtreasonfstholder.TabIndex = 8
        '
        'ctxtreason2ndhoolder
        '
        Me.ctxtreason2ndhoolder.Location = New System.Drawing.Point(398, 60)
        Me.ctxtreason2ndhoolder.Name = "ctxtreason2ndhoolder"
        Me.ctxtreason2ndhoolder.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtreason2ndhoolder.Size = New System.Drawing.Size(163, 20)
        Me.ctxtreason2ndhoolder.StyleController = Me.LayoutControl1
        Me.ctxtreason2ndhoolder.TabIndex = 8
        '
        'ctxtreasonthholder
        '
        Me.ctxtreasonthholder.Location = New System.Drawing.Point(398, 84)
        Me.ctxtreasonthholder.Name = "ctxtreasonthholder"
        Me.ctxtreasonthholder.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtreasonthholder.Size = New System.Drawing.Size(163, 20)
        Me.ctxtreasonthholder.StyleController = Me.LayoutControl1
        Me.ctxtreasonthholder.TabIndex = 8
        '
        'ddpdateofthirdholder
        '
        Me.ddpdateofthirdholder.EditValue = Nothing
        Me.ddpdateofthirdholder.Location = New System.Drawing.Point(675, 84)
        Me.ddpdateofthirdholder.Name = "ddpdateofthirdholder"
        Me.ddpdateofthirdholder.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpdateofthirdholder.Size = New System.Drawing.Size(107, 20)
        Me.ddpdateofthirdholder.StyleController = Me.LayoutControl1
        Me.ddpdateofthirdholder.TabIndex = 0
        '
        'Root
        '
        Me.Root.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Root.AppearanceItemCaption.Options.UseFont = True
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.LayoutControlItem2, Me.EmptySpaceItem3, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.LayoutControlItem1, Me.LayoutControlItem10, Me.LayoutControlItem14, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.LayoutControlItem9, Me.LayoutControlItem12, Me.LayoutControlItem16, Me.EmptySpaceItem5})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(794, 248)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.ctxtthname
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(263, 24)
        Me.LayoutControlItem5.Text = "Third Holder"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(116, 15)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.ctxtshname
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(263, 24)
        Me.LayoutControlItem4.Text = "Second Holder"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(116, 15)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.tbcontrol
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(774, 132)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.ctxtclientcode
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(208, 24)
        Me.LayoutControlItem2.Text = "Client Code"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(90, 15)
        Me.LayoutControlItem2.TextToControlDistance = 30
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(553, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(221, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.ctxtfhname
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(263, 24)
        Me.LayoutControlItem3.Text = "First Holder"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(116, 15)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.ctxtactype
        Me.LayoutControlItem6.Location = New System.Drawing.Point(208, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(211, 24)
        Me.LayoutControlItem6.Text = "Account Type"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(80, 15)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkdeletefhholder
        Me.LayoutControlItem1.Location = New System.Drawing.Point(263, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(62, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtreasonfstholder
        Me.LayoutControlItem10.CustomizationFormText = "Reason:"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(325, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(228, 24)
        Me.LayoutControlItem10.Text = "Reason:"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(50, 15)
        Me.LayoutControlItem10.TextToControlDistance = 3
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ddpdateoffstholder
        Me.LayoutControlItem14.Location = New System.Drawing.Point(553, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(221, 24)
        Me.LayoutControlItem14.Text = "Date of Update"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(98, 20)
        Me.LayoutControlItem14.TextToControlDistance = 4
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.chkdeleteshholder
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(263, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(62, 24)
        Me.LayoutControlItem8.Text = "LayoutControlItem1"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtreason2ndhoolder
        Me.LayoutControlItem11.CustomizationFormText = "Third Holder"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(325, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(228, 24)
        Me.LayoutControlItem11.Text = "Reason:"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(50, 15)
        Me.LayoutControlItem11.TextToControlDistance = 3
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ddpdateof2ndholder
        Me.LayoutControlItem13.Location = New System.Drawing.Point(553, 48)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(221, 24)
        Me.LayoutControlItem13.Text = "Date of Update"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(98, 20)
        Me.LayoutControlItem13.TextToControlDistance = 4
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.chkdeletethholder
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(263, 72)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(62, 24)
        Me.LayoutControlItem9.Text = "LayoutControlItem1"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtreasonthholder
        Me.LayoutControlItem12.CustomizationFormText = "Third Holder"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(325, 72)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(228, 24)
        Me.LayoutControlItem12.Text = "Reason:"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(50, 15)
        Me.LayoutControlItem12.TextToControlDistance = 3
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ddpdateofthirdholder
        Me.LayoutControlItem16.CustomizationFormText = "Date of Update"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(553, 72)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(221, 24)
        Me.LayoutControlItem16.Text = "Date of Update"
        Me.LayoutControlItem16.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(98, 20)
        Me.LayoutControlItem16.TextToControlDistance = 4
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(419, 0)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(134, 24)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'BarManagerdata
        '
        Me.BarManagerdata.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar})
        Me.BarManagerdata.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerdata.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerdata.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerdata.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerdata.Form = Me
        Me.BarManagerdata.HideBarsWhenMerging = False
        Me.BarManagerdata.Images = Me.ImageCollectionNew
        '
        'Bar
        '
        Me.Bar.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar.BarAppearance.Normal.Options.UseFont = True
        Me.Bar.BarName = "Custom 4"
        Me.Bar.DockCol = 0
        Me.Bar.DockRow = 0
        Me.Bar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar.OptionsBar.AllowQuickCustomization = False
        Me.Bar.OptionsBar.DrawDragBorder = False
        Me.Bar.OptionsBar.RotateWhenVertical = False
        Me.Bar.Text = "Custom 4"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerdata
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(794, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 268)
        Me.barDockControlBottom.Manager = Me.BarManagerdata
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(794, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.BarManagerdata
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 248)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(794, 20)
        Me.barDockControlRight.Manager = Me.BarManagerdata
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 248)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "Save.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Close.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Delete.png")
        Me.ImageCollectionNew.InsertGalleryImage("reversetransaction_16x16.png", "images/arrows/reversetransaction_16x16.png", DevExpress.Images.ImageResourceCache.[Default].GetImage("images/arrows/reversetransaction_16x16.png"), 3)
        Me.ImageCollectionNew.Images.SetKeyName(3, "reversetransaction_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "warning.png")
        Me.ImageCollectionNew.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_SEARCH, "search", GetType(Global.WindowsApplication1.My.Resources.Resources), 5)
        Me.ImageCollectionNew.Images.SetKeyName(5, "search")
        Me.ImageCollectionNew.Images.SetKeyName(6, "reload.png")
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(764, 69)
        '
        'DxValidationProvider1
        '
        Me.DxValidationProvider1.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'frmcdslholdermove
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 268)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Icon = CType(resources.GetObject("frmcdslholdermove.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "frmcdslholdermove"
        Me.Text = "Move Holder"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ddpdateoffstholder.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpdateoffstholder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpdateof2ndholder.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpdateof2ndholder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbcontrol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcontrol.ResumeLayout(False)
        CType(Me.ctxtactype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtthname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtshname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfhname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkdeletefhholder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkdeleteshholder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkdeletethholder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtreasonfstholder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtreason2ndhoolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtreasonthholder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpdateofthirdholder.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpdateofthirdholder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerdata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
