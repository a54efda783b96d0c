<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrEkycAddress
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.dtpcorrprfexpiredate = New DevExpress.XtraEditors.DateEdit()
        Me.dtpcorrprfissuedate = New DevExpress.XtraEditors.DateEdit()
        Me.lecorraddproofcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtCorraddproofid = New DevExpress.XtraEditors.TextEdit()
        Me.lecorrstate = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtcorrcity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtcorrpin = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtcorrcountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtcorraddline2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtcorraddline3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtcorraddline1 = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtpermaddline1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtpermaddline2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtpermaddline3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtpermcountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtperpin = New DevExpress.XtraEditors.TextEdit()
        Me.lepermstate = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtPermcity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtpermaddproofid = New DevExpress.XtraEditors.TextEdit()
        Me.lepermaddproofcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.dtppermprfissuedate = New DevExpress.XtraEditors.DateEdit()
        Me.dtppermprfexpiredate = New DevExpress.XtraEditors.DateEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.dtpcorrprfexpiredate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpcorrprfexpiredate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpcorrprfissuedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpcorrprfissuedate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecorraddproofcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorraddproofid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecorrstate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcorrcity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcorrpin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcorrcountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcorraddline2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcorraddline3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcorraddline1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.ctxtpermaddline1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtpermaddline2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtpermaddline3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtpermcountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtperpin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lepermstate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPermcity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtpermaddproofid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lepermaddproofcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtppermprfissuedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtppermprfissuedate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtppermprfexpiredate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtppermprfexpiredate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LayoutControl3)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.FireScrollEventOnMouseWheel = True
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(662, 508)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Address"
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.GroupControl2)
        Me.LayoutControl3.Controls.Add(Me.GroupControl3)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl3.Location = New System.Drawing.Point(2, 25)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.Root = Me.LayoutControlGroup3
        Me.LayoutControl3.Size = New System.Drawing.Size(658, 490)
        Me.LayoutControl3.TabIndex = 2
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.LayoutControl1)
        Me.GroupControl2.Location = New System.Drawing.Point(12, 12)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(634, 231)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Correspondence Address"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.dtpcorrprfexpiredate)
        Me.LayoutControl1.Controls.Add(Me.dtpcorrprfissuedate)
        Me.LayoutControl1.Controls.Add(Me.lecorraddproofcode)
        Me.LayoutControl1.Controls.Add(Me.ctxtCorraddproofid)
        Me.LayoutControl1.Controls.Add(Me.lecorrstate)
        Me.LayoutControl1.Controls.Add(Me.ctxtcorrcity)
        Me.LayoutControl1.Controls.Add(Me.ctxtcorrpin)
        Me.LayoutControl1.Controls.Add(Me.ctxtcorrcountry)
        Me.LayoutControl1.Controls.Add(Me.ctxtcorraddline2)
        Me.LayoutControl1.Controls.Add(Me.ctxtcorraddline3)
        Me.LayoutControl1.Controls.Add(Me.ctxtcorraddline1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(630, 206)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'dtpcorrprfexpiredate
        '
        Me.dtpcorrprfexpiredate.EditValue = Nothing
        Me.dtpcorrprfexpiredate.Location = New System.Drawing.Point(436, 156)
        Me.dtpcorrprfexpiredate.Name = "dtpcorrprfexpiredate"
        Me.dtpcorrprfexpiredate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpcorrprfexpiredate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpcorrprfexpiredate.Size = New System.Drawing.Size(182, 20)
        Me.dtpcorrprfexpiredate.StyleController = Me.LayoutControl1
        Me.dtpcorrprfexpiredate.TabIndex = 14
        '
        'dtpcorrprfissuedate
        '
        Me.dtpcorrprfissuedate.EditValue = Nothing
        Me.dtpcorrprfissuedate.Location = New System.Drawing.Point(130, 156)
        Me.dtpcorrprfissuedate.Name = "dtpcorrprfissuedate"
        Me.dtpcorrprfissuedate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpcorrprfissuedate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpcorrprfissuedate.Size = New System.Drawing.Size(184, 20)
        Me.dtpcorrprfissuedate.StyleController = Me.LayoutControl1
        Me.dtpcorrprfissuedate.TabIndex = 13
        '
        'lecorraddproofcode
        '
        Me.lecorraddproofcode.Location = New System.Drawing.Point(130, 132)
        Me.lecorraddproofcode.Name = "lecorraddproofcode"
        Me.lecorraddproofcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecorraddproofcode.Properties.NullText = ""
        Me.lecorraddproofcode.Size = New System.Drawing.Size(184, 20)
        Me.lecorraddproofcode.StyleController = Me.LayoutControl1
        Me.lecorraddproofcode.TabIndex = 12
        '
        'ctxtCorraddproofid
        '
        Me.ctxtCorraddproofid.Location = New System.Drawing.Point(436, 132)
        Me.ctxtCorraddproofid.Name = "ctxtCorraddproofid"
        Me.ctxtCorraddproofid.Size = New System.Drawing.Size(182, 20)
        Me.ctxtCorraddproofid.StyleController = Me.LayoutControl1
        Me.ctxtCorraddproofid.TabIndex = 11
        '
        'lecorrstate
        '
        Me.lecorrstate.Location = New System.Drawing.Point(436, 84)
        Me.lecorrstate.Name = "lecorrstate"
        Me.lecorrstate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecorrstate.Properties.NullText = ""
        Me.lecorrstate.Size = New System.Drawing.Size(182, 20)
        Me.lecorrstate.StyleController = Me.LayoutControl1
        Me.lecorrstate.TabIndex = 10
        '
        'ctxtcorrcity
        '
        Me.ctxtcorrcity.Location = New System.Drawing.Point(130, 108)
        Me.ctxtcorrcity.Name = "ctxtcorrcity"
        Me.ctxtcorrcity.Size = New System.Drawing.Size(184, 20)
        Me.ctxtcorrcity.StyleController = Me.LayoutControl1
        Me.ctxtcorrcity.TabIndex = 9
        '
        'ctxtcorrpin
        '
        Me.ctxtcorrpin.Location = New System.Drawing.Point(436, 108)
        Me.ctxtcorrpin.Name = "ctxtcorrpin"
        Me.ctxtcorrpin.Size = New System.Drawing.Size(182, 20)
        Me.ctxtcorrpin.StyleController = Me.LayoutControl1
        Me.ctxtcorrpin.TabIndex = 8
        '
        'ctxtcorrcountry
        '
        Me.ctxtcorrcountry.Location = New System.Drawing.Point(130, 84)
        Me.ctxtcorrcountry.Name = "ctxtcorrcountry"
        Me.ctxtcorrcountry.Size = New System.Drawing.Size(184, 20)
        Me.ctxtcorrcountry.StyleController = Me.LayoutControl1
        Me.ctxtcorrcountry.TabIndex = 7
        '
        'ctxtcorraddline2
        '
        Me.ctxtcorraddline2.Location = New System.Drawing.Point(130, 36)
        Me.ctxtcorraddline2.Name = "ctxtcorraddline2"
        Me.ctxtcorraddline2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtcorraddline2.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtcorraddline2.Size = New System.Drawing.Size(488, 20)
        Me.ctxtcorraddline2.StyleController = Me.LayoutControl1
        Me.ctxtcorraddline2.TabIndex = 6
        '
        'ctxtcorraddline3
        '
        Me.ctxtcorraddline3.Location = New System.Drawing.Point(130, 60)
        Me.ctxtcorraddline3.Name = "ctxtcorraddline3"
        Me.ctxtcorraddline3.Size = New System.Drawing.Size(488, 20)
        Me.ctxtcorraddline3.StyleController = Me.LayoutControl1
        Me.ctxtcorraddline3.TabIndex = 5
        '
        'ctxtcorraddline1
        '
        Me.ctxtcorraddline1.Location = New System.Drawing.Point(130, 12)
        Me.ctxtcorraddline1.Name = "ctxtcorraddline1"
        Me.ctxtcorraddline1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ctxtcorraddline1.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtcorraddline1.Size = New System.Drawing.Size(488, 20)
        Me.ctxtcorraddline1.StyleController = Me.LayoutControl1
        Me.ctxtcorraddline1.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem6, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(630, 206)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.Control = Me.ctxtcorraddline1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem1.Text = "Address Line 1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.ctxtcorraddline2
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem3.Text = "Address Line 2"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.Control = Me.ctxtcorraddline3
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem2.Text = "Address Line 3"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.Control = Me.ctxtcorrcity
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(306, 24)
        Me.LayoutControlItem6.Text = "City"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem15.Control = Me.ctxtCorraddproofid
        Me.LayoutControlItem15.Location = New System.Drawing.Point(306, 120)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem15.Text = "Proof Id"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem16.Control = Me.lecorraddproofcode
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(306, 24)
        Me.LayoutControlItem16.Text = "Proof ID Code"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem17.Control = Me.dtpcorrprfissuedate
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(306, 42)
        Me.LayoutControlItem17.Text = "Proof Issue Date"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem18.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem18.Control = Me.dtpcorrprfexpiredate
        Me.LayoutControlItem18.CustomizationFormText = "Proof Expiry Date"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(306, 144)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(304, 42)
        Me.LayoutControlItem18.Text = "Proof Expiry Date"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.ctxtcorrcountry
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(306, 24)
        Me.LayoutControlItem4.Text = "Country"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem7.Control = Me.lecorrstate
        Me.LayoutControlItem7.Location = New System.Drawing.Point(306, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem7.Text = "State"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.Control = Me.ctxtcorrpin
        Me.LayoutControlItem5.Location = New System.Drawing.Point(306, 96)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem5.Text = "Pin"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(107, 15)
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.LayoutControl2)
        Me.GroupControl3.Location = New System.Drawing.Point(12, 247)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(634, 231)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "Permanent Address"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.ctxtpermaddline1)
        Me.LayoutControl2.Controls.Add(Me.ctxtpermaddline2)
        Me.LayoutControl2.Controls.Add(Me.ctxtpermaddline3)
        Me.LayoutControl2.Controls.Add(Me.ctxtpermcountry)
        Me.LayoutControl2.Controls.Add(Me.ctxtperpin)
        Me.LayoutControl2.Controls.Add(Me.lepermstate)
        Me.LayoutControl2.Controls.Add(Me.ctxtPermcity)
        Me.LayoutControl2.Controls.Add(Me.ctxtpermaddproofid)
        Me.LayoutControl2.Controls.Add(Me.lepermaddproofcode)
        Me.LayoutControl2.Controls.Add(Me.dtppermprfissuedate)
        Me.LayoutControl2.Controls.Add(Me.dtppermprfexpiredate)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(630, 206)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'ctxtpermaddline1
        '
        Me.ctxtpermaddline1.Location = New System.Drawing.Point(130, 12)
        Me.ctxtpermaddline1.Name = "ctxtpermaddline1"
        Me.ctxtpermaddline1.Size = New System.Drawing.Size(488, 20)
        Me.ctxtpermaddline1.StyleController = Me.LayoutControl2
        Me.ctxtpermaddline1.TabIndex = 4
        '
        'ctxtpermaddline2
        '
        Me.ctxtpermaddline2.Location = New System.Drawing.Point(130, 36)
        Me.ctxtpermaddline2.Name = "ctxtpermaddline2"
        Me.ctxtpermaddline2.Size = New System.Drawing.Size(488, 20)
        Me.ctxtpermaddline2.StyleController = Me.LayoutControl2
        Me.ctxtpermaddline2.TabIndex = 6
        '
        'ctxtpermaddline3
        '
        Me.ctxtpermaddline3.Location = New System.Drawing.Point(130, 60)
        Me.ctxtpermaddline3.Name = "ctxtpermaddline3"
        Me.ctxtpermaddline3.Size = New System.Drawing.Size(488, 20)
        Me.ctxtpermaddline3.StyleController = Me.LayoutControl2
        Me.ctxtpermaddline3.TabIndex = 5
        '
        'ctxtpermcountry
        '
        Me.ctxtpermcountry.Location = New System.Drawing.Point(130, 84)
        Me.ctxtpermcountry.Name = "ctxtpermcountry"
        Me.ctxtpermcountry.Size = New System.Drawing.Size(184, 20)
        Me.ctxtpermcountry.StyleController = Me.LayoutControl2
        Me.ctxtpermcountry.TabIndex = 7
        '
        'ctxtperpin
        '
        Me.ctxtperpin.Location = New System.Drawing.Point(436, 108)
        Me.ctxtperpin.Name = "ctxtperpin"
        Me.ctxtperpin.Size = New System.Drawing.Size(182, 20)
        Me.ctxtperpin.StyleController = Me.LayoutControl2
        Me.ctxtperpin.TabIndex = 8
        '
        'lepermstate
        '
        Me.lepermstate.Location = New System.Drawing.Point(436, 84)
        Me.lepermstate.Name = "lepermstate"
        Me.lepermstate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lepermstate.Properties.NullText = ""
        Me.lepermstate.Size = New System.Drawing.Size(182, 20)
        Me.lepermstate.StyleController = Me.LayoutControl2
        Me.lepermstate.TabIndex = 10
        '
        'ctxtPermcity
        '
        Me.ctxtPermcity.Location = New System.Drawing.Point(130, 108)
        Me.ctxtPermcity.Name = "ctxtPermcity"
        Me.ctxtPermcity.Size = New System.Drawing.Size(184, 20)
        Me.ctxtPermcity.StyleController = Me.LayoutControl2
        Me.ctxtPermcity.TabIndex = 9
        '
        'ctxtpermaddproofid
        '
        Me.ctxtpermaddproofid.Location = New System.Drawing.Point(436, 132)
        Me.ctxtpermaddproofid.Name = "ctxtpermaddproofid"
        Me.ctxtpermaddproofid.Size = New System.Drawing.Size(182, 20)
        Me.ctxtpermaddproofid.StyleController = Me.LayoutControl2
        Me.ctxtpermaddproofid.TabIndex = 11
        '
        'lepermaddproofcode
        '
        Me.lepermaddproofcode.Location = New System.Drawing.Point(130, 132)
        Me.lepermaddproofcode.Name = "lepermaddproofcode"
        Me.lepermaddproofcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lepermaddproofcode.Properties.NullText = ""
        Me.lepermaddproofcode.Size = New System.Drawing.Size(184, 20)
        Me.lepermaddproofcode.StyleController = Me.LayoutControl2
        Me.lepermaddproofcode.TabIndex = 12
        '
        'dtppermprfissuedate
        '
        Me.dtppermprfissuedate.EditValue = Nothing
        Me.dtppermprfissuedate.Location = New System.Drawing.Point(130, 156)
        Me.dtppermprfissuedate.Name = "dtppermprfissuedate"
        Me.dtppermprfissuedate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtppermprfissuedate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtppermprfissuedate.Size = New System.Drawing.Size(184, 20)
        Me.dtppermprfissuedate.StyleController = Me.LayoutControl2
        Me.dtppermprfissuedate.TabIndex = 13
        '
        'dtppermprfexpiredate
        '
        Me.dtppermprfexpiredate.EditValue = Nothing
        Me.dtppermprfexpiredate.Location = New System.Drawing.Point(436, 156)
        Me.dtppermprfexpiredate.Name = "dtppermprfexpiredate"
        Me.dtppermprfexpiredate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtppermprfexpiredate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtppermprfexpiredate.Size = New System.Drawing.Size(182, 20)
        Me.dtppermprfexpiredate.StyleController = Me.LayoutControl2
        Me.dtppermprfexpiredate.TabIndex = 14
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem14, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.LayoutControlItem12})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(630, 206)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AllowHide = False
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.ctxtpermaddline1
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem8.Text = "Address Line 1"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.ctxtpermaddline2
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem9.Text = "Address Line 2"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem10.Control = Me.ctxtpermaddline3
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(610, 24)
        Me.LayoutControlItem10.Text = "Address Line 3"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.ctxtPermcity
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(306, 24)
        Me.LayoutControlItem14.Text = "City"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem19.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem19.Control = Me.ctxtpermaddproofid
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(306, 120)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem19.Text = "Proof Id"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem20.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem20.Control = Me.lepermaddproofcode
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(306, 24)
        Me.LayoutControlItem20.Text = "Proof ID Code"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem21.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem21.Control = Me.dtppermprfissuedate
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(306, 42)
        Me.LayoutControlItem21.Text = "Proof Issue Date"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem22.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem22.Control = Me.dtppermprfexpiredate
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(306, 144)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(304, 42)
        Me.LayoutControlItem22.Text = "Proof Expiry Date"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem11.Control = Me.ctxtpermcountry
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(306, 24)
        Me.LayoutControlItem11.Text = "Country"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.lepermstate
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(306, 72)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem13.Text = "State"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.ctxtperpin
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(306, 96)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(304, 24)
        Me.LayoutControlItem12.Text = "Pin"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(107, 15)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem23, Me.LayoutControlItem24})
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(658, 490)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.GroupControl2
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(638, 235)
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.GroupControl3
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 235)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(638, 235)
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextVisible = False
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'usrEkycAddress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrEkycAddress"
        Me.Size = New System.Drawing.Size(662, 508)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.dtpcorrprfexpiredate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpcorrprfexpiredate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpcorrprfissuedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpcorrprfissuedate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecorraddproofcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorraddproofid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecorrstate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcorrcity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcorrpin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcorrcountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcorraddline2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcorraddline3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcorraddline1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.ctxtpermaddline1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtpermaddline2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtpermaddline3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtpermcountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtperpin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lepermstate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPermcity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtpermaddproofid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lepermaddproofcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtppermprfissuedate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtppermprfissuedate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtppermprfexpiredate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtppermprfexpiredate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtcorraddline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcorraddline3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcorraddline1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecorrstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcorrcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcorrpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcorrcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtpermaddline1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpermaddline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpermaddline3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpermcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtperpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lepermstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtPermcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtpcorrprfexpiredate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtpcorrprfissuedate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lecorraddproofcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtCorraddproofid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtpermaddproofid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lepermaddproofcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents dtppermprfissuedate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtppermprfexpiredate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
End Class
