<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class usrAcEkycOthers
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControlOthers = New DevExpress.XtraLayout.LayoutControl()
        Me.lePriorExperience = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtnyearofcomm = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtnyearofinvestment = New DevExpress.XtraEditors.TextEdit()
        Me.ddpAuthoDate = New DevExpress.XtraEditors.DateEdit()
        Me.leDocSubmission = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtGstNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lePoliticallyConn = New DevExpress.XtraEditors.LookUpEdit()
        Me.leAuthorizationType = New DevExpress.XtraEditors.LookUpEdit()
        Me.leEducation = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layEducation = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GrpCtrlOtherReject = New DevExpress.XtraEditors.GroupControl()
        Me.LayCtrlBankincomereject = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtRejetBankRemark = New DevExpress.XtraEditors.TextEdit()
        Me.chkRejectBankinome = New DevExpress.XtraEditors.CheckEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LatctrlItemBankRemark = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.LayoutControlOthers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlOthers.SuspendLayout()
        CType(Me.lePriorExperience.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnyearofcomm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnyearofinvestment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpAuthoDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpAuthoDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDocSubmission.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtGstNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lePoliticallyConn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAuthorizationType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leEducation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layEducation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpCtrlOtherReject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlOtherReject.SuspendLayout()
        CType(Me.LayCtrlBankincomereject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlBankincomereject.SuspendLayout()
        CType(Me.ctxtRejetBankRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRejectBankinome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LatctrlItemBankRemark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.LayoutControlOthers)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(769, 286)
        Me.GroupControl4.TabIndex = 2
        Me.GroupControl4.Text = "Others Details"
        '
        'LayoutControlOthers
        '
        Me.LayoutControlOthers.Controls.Add(Me.lePriorExperience)
        Me.LayoutControlOthers.Controls.Add(Me.ctxtnyearofcomm)
        Me.LayoutControlOthers.Controls.Add(Me.ctxtnyearofinvestment)
        Me.LayoutControlOthers.Controls.Add(Me.ddpAuthoDate)
        Me.LayoutControlOthers.Controls.Add(Me.leDocSubmission)
        Me.LayoutControlOthers.Controls.Add(Me.ctxtGstNumber)
        Me.LayoutControlOthers.Controls.Add(Me.lePoliticallyConn)
        Me.LayoutControlOthers.Controls.Add(Me.leAuthorizationType)
        Me.LayoutControlOthers.Controls.Add(Me.leEducation)
        Me.LayoutControlOthers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlOthers.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControlOthers.Name = "LayoutControlOthers"
        Me.LayoutControlOthers.Root = Me.LayoutControlGroup1
        Me.LayoutControlOthers.Size = New System.Drawing.Size(765, 261)
        Me.LayoutControlOthers.TabIndex = 0
        Me.LayoutControlOthers.Text = "LayoutControl1"
        '
        'lePriorExperience
        '
        Me.lePriorExperience.Location = New System.Drawing.Point(292, 141)
        Me.lePriorExperience.Name = "lePriorExperience"
        Me.lePriorExperience.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePriorExperience.Properties.NullText = ""
        Me.lePriorExperience.Size = New System.Drawing.Size(449, 20)
        Me.lePriorExperience.StyleController = Me.LayoutControlOthers
        Me.lePriorExperience.TabIndex = 4
        '
        'ctxtnyearofcomm
        '
        Me.ctxtnyearofcomm.Location = New System.Drawing.Point(292, 165)
        Me.ctxtnyearofcomm.Name = "ctxtnyearofcomm"
        Me.ctxtnyearofcomm.Size = New System.Drawing.Size(449, 20)
        Me.ctxtnyearofcomm.StyleController = Me.LayoutControlOthers
        Me.ctxtnyearofcomm.TabIndex = 7
        '
        'ctxtnyearofinvestment
        '
        Me.ctxtnyearofinvestment.Location = New System.Drawing.Point(292, 189)
        Me.ctxtnyearofinvestment.Name = "ctxtnyearofinvestment"
        Me.ctxtnyearofinvestment.Size = New System.Drawing.Size(449, 20)
        Me.ctxtnyearofinvestment.StyleController = Me.LayoutControlOthers
        Me.ctxtnyearofinvestment.TabIndex = 7
        '
        'ddpAuthoDate
        '
        Me.ddpAuthoDate.EditValue = Nothing
        Me.ddpAuthoDate.Location = New System.Drawing.Point(524, 72)
        Me.ddpAuthoDate.Name = "ddpAuthoDate"
        Me.ddpAuthoDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpAuthoDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpAuthoDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpAuthoDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpAuthoDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpAuthoDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpAuthoDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpAuthoDate.Size = New System.Drawing.Size(217, 20)
        Me.ddpAuthoDate.StyleController = Me.LayoutControlOthers
        Me.ddpAuthoDate.TabIndex = 5
        '
        'leDocSubmission
        '
        Me.leDocSubmission.Location = New System.Drawing.Point(187, 24)
        Me.leDocSubmission.Name = "leDocSubmission"
        Me.leDocSubmission.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDocSubmission.Properties.NullText = ""
        Me.leDocSubmission.Size = New System.Drawing.Size(170, 20)
        Me.leDocSubmission.StyleController = Me.LayoutControlOthers
        Me.leDocSubmission.TabIndex = 4
        '
        'ctxtGstNumber
        '
        Me.ctxtGstNumber.Location = New System.Drawing.Point(187, 48)
        Me.ctxtGstNumber.Name = "ctxtGstNumber"
        Me.ctxtGstNumber.Size = New System.Drawing.Size(170, 20)
        Me.ctxtGstNumber.StyleController = Me.LayoutControlOthers
        Me.ctxtGstNumber.TabIndex = 7
        '
        'lePoliticallyConn
        '
        Me.lePoliticallyConn.Location = New System.Drawing.Point(524, 24)
        Me.lePoliticallyConn.Name = "lePoliticallyConn"
        Me.lePoliticallyConn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePoliticallyConn.Properties.NullText = ""
        Me.lePoliticallyConn.Size = New System.Drawing.Size(217, 20)
        Me.lePoliticallyConn.StyleController = Me.LayoutControlOthers
        Me.lePoliticallyConn.TabIndex = 4
        '
        'leAuthorizationType
        '
        Me.leAuthorizationType.Location = New System.Drawing.Point(187, 72)
        Me.leAuthorizationType.Name = "leAuthorizationType"
        Me.leAuthorizationType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAuthorizationType.Properties.NullText = ""
        Me.leAuthorizationType.Size = New System.Drawing.Size(170, 20)
        Me.leAuthorizationType.StyleController = Me.LayoutControlOthers
        Me.leAuthorizationType.TabIndex = 4
        '
        'leEducation
        '
        Me.leEducation.Location = New System.Drawing.Point(524, 48)
        Me.leEducation.Name = "leEducation"
        Me.leEducation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leEducation.Properties.NullText = ""
        Me.leEducation.Size = New System.Drawing.Size(217, 20)
        Me.leEducation.StyleController = Me.LayoutControlOthers
        Me.leEducation.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(765, 261)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem10, Me.EmptySpaceItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(745, 145)
        Me.LayoutControlGroup2.Text = "Navigation of Funds Questionnaire / Others Details"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.lePriorExperience
        Me.LayoutControlItem2.CustomizationFormText = "Politically Connected"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(721, 24)
        Me.LayoutControlItem2.Text = "Prior Stockbroking Experience"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(255, 20)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtnyearofcomm
        Me.LayoutControlItem3.CustomizationFormText = "GST Status"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(721, 24)
        Me.LayoutControlItem3.Text = "No of Years in Stock Broking Industry"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(255, 20)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtnyearofinvestment
        Me.LayoutControlItem10.CustomizationFormText = "GST Status"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(721, 24)
        Me.LayoutControlItem10.Text = "Experience/No of years in Investment sector"
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(255, 20)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(721, 28)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem17, Me.LayoutControlItem12, Me.LayoutControlItem16, Me.layEducation})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(745, 96)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.leDocSubmission
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(337, 24)
        Me.LayoutControlItem13.Text = "Mode of Documentation Submission"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtGstNumber
        Me.LayoutControlItem14.CustomizationFormText = "GST Status"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(337, 24)
        Me.LayoutControlItem14.Text = "GST Status"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.leAuthorizationType
        Me.LayoutControlItem17.CustomizationFormText = "Authorization Type"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(337, 24)
        Me.LayoutControlItem17.Text = "Authorization Type"
        Me.LayoutControlItem17.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem17.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ddpAuthoDate
        Me.LayoutControlItem12.CustomizationFormText = "Date of Authorization"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(337, 48)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem12.Text = "Date of Authorization"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.lePoliticallyConn
        Me.LayoutControlItem16.CustomizationFormText = "Politically Connected"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(337, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem16.Text = "Politically Connected"
        Me.LayoutControlItem16.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem16.TextToControlDistance = 5
        '
        'layEducation
        '
        Me.layEducation.Control = Me.leEducation
        Me.layEducation.CustomizationFormText = "Politically Connected"
        Me.layEducation.Location = New System.Drawing.Point(337, 24)
        Me.layEducation.Name = "layEducation"
        Me.layEducation.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.layEducation.Size = New System.Drawing.Size(384, 24)
        Me.layEducation.Text = "Education"
        Me.layEducation.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.layEducation.TextSize = New System.Drawing.Size(150, 20)
        Me.layEducation.TextToControlDistance = 5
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
        'GrpCtrlOtherReject
        '
        Me.GrpCtrlOtherReject.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GrpCtrlOtherReject.AppearanceCaption.Options.UseFont = True
        Me.GrpCtrlOtherReject.Controls.Add(Me.LayCtrlBankincomereject)
        Me.GrpCtrlOtherReject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpCtrlOtherReject.Enabled = False
        Me.GrpCtrlOtherReject.Location = New System.Drawing.Point(0, 286)
        Me.GrpCtrlOtherReject.Name = "GrpCtrlOtherReject"
        Me.GrpCtrlOtherReject.Size = New System.Drawing.Size(769, 90)
        Me.GrpCtrlOtherReject.TabIndex = 3
        Me.GrpCtrlOtherReject.Text = "Rejection Reason"
        '
        'LayCtrlBankincomereject
        '
        Me.LayCtrlBankincomereject.Controls.Add(Me.ctxtRejetBankRemark)
        Me.LayCtrlBankincomereject.Controls.Add(Me.chkRejectBankinome)
        Me.LayCtrlBankincomereject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlBankincomereject.Location = New System.Drawing.Point(2, 23)
        Me.LayCtrlBankincomereject.Name = "LayCtrlBankincomereject"
        Me.LayCtrlBankincomereject.Root = Me.Root
        Me.LayCtrlBankincomereject.Size = New System.Drawing.Size(765, 65)
        Me.LayCtrlBankincomereject.TabIndex = 0
        Me.LayCtrlBankincomereject.Text = "LayoutControl1"
        '
        'ctxtRejetBankRemark
        '
        Me.ctxtRejetBankRemark.Location = New System.Drawing.Point(186, 24)
        Me.ctxtRejetBankRemark.Name = "ctxtRejetBankRemark"
        Me.ctxtRejetBankRemark.Size = New System.Drawing.Size(538, 20)
        Me.ctxtRejetBankRemark.StyleController = Me.LayCtrlBankincomereject
        Me.ctxtRejetBankRemark.TabIndex = 5
        '
        'chkRejectBankinome
        '
        Me.chkRejectBankinome.Location = New System.Drawing.Point(32, 24)
        Me.chkRejectBankinome.Name = "chkRejectBankinome"
        Me.chkRejectBankinome.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkRejectBankinome.Properties.Appearance.Options.UseFont = True
        Me.chkRejectBankinome.Properties.Caption = "Reject"
        Me.chkRejectBankinome.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkRejectBankinome.Size = New System.Drawing.Size(67, 20)
        Me.chkRejectBankinome.StyleController = Me.LayCtrlBankincomereject
        Me.chkRejectBankinome.TabIndex = 4
        '
        'Root
        '
        Me.Root.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Root.AppearanceItemCaption.Options.UseFont = True
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4, Me.EmptySpaceItem2})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(748, 78)
        Me.Root.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LatctrlItemBankRemark})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(728, 48)
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkRejectBankinome
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(79, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LatctrlItemBankRemark
        '
        Me.LatctrlItemBankRemark.Control = Me.ctxtRejetBankRemark
        Me.LatctrlItemBankRemark.Location = New System.Drawing.Point(79, 0)
        Me.LatctrlItemBankRemark.Name = "LatctrlItemBankRemark"
        Me.LatctrlItemBankRemark.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LatctrlItemBankRemark.Size = New System.Drawing.Size(625, 24)
        Me.LatctrlItemBankRemark.Text = "Reject Remark"
        Me.LatctrlItemBankRemark.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LatctrlItemBankRemark.TextSize = New System.Drawing.Size(70, 20)
        Me.LatctrlItemBankRemark.TextToControlDistance = 5
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(728, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'usrAcEkycOthers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GrpCtrlOtherReject)
        Me.Controls.Add(Me.GroupControl4)
        Me.Name = "usrAcEkycOthers"
        Me.Size = New System.Drawing.Size(769, 376)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.LayoutControlOthers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlOthers.ResumeLayout(False)
        CType(Me.lePriorExperience.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnyearofcomm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnyearofinvestment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpAuthoDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpAuthoDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDocSubmission.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtGstNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lePoliticallyConn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAuthorizationType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leEducation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layEducation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpCtrlOtherReject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlOtherReject.ResumeLayout(False)
        CType(Me.LayCtrlBankincomereject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlBankincomereject.ResumeLayout(False)
        CType(Me.ctxtRejetBankRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRejectBankinome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LatctrlItemBankRemark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControlOthers As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents lePriorExperience As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtnyearofcomm As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnyearofinvestment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leDocSubmission As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtGstNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lePoliticallyConn As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpAuthoDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leAuthorizationType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leEducation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layEducation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents GrpCtrlOtherReject As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayCtrlBankincomereject As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtRejetBankRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkRejectBankinome As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LatctrlItemBankRemark As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
End Class
