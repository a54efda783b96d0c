Partial Class usrAcEkycNomGuardian
    Inherits DevExpress.XtraEditors.XtraUserControl

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ddpNomDob = New DevExpress.XtraEditors.DateEdit()
        Me.leNomCountry = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtNomFname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurFname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomState = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomPan = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurPin = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurLname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.leNomRelationship = New DevExpress.XtraEditors.LookUpEdit()
        Me.leNmGurResidualFlag = New DevExpress.XtraEditors.LookUpEdit()
        Me.leNmGurRelationship = New DevExpress.XtraEditors.LookUpEdit()
        Me.leNomRsidualFlag = New DevExpress.XtraEditors.LookUpEdit()
        Me.leNmGurCountry = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtNmGurEmail = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomMname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomLname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomPin = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomUid = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomPhone = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomEmail = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNomPerOfShares = New DevExpress.XtraEditors.TextEdit()
        Me.ddpNomSetupdate = New DevExpress.XtraEditors.DateEdit()
        Me.chkMinor = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNomVerificationflag = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtNmGurMname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurState = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurPerOfShares = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurPan = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurUid = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNmGurPhone = New DevExpress.XtraEditors.TextEdit()
        Me.chkNmGurVerificationFlag = New DevExpress.XtraEditors.CheckEdit()
        Me.leNomProofID = New DevExpress.XtraEditors.LookUpEdit()
        Me.chknomineeobtain = New DevExpress.XtraEditors.CheckEdit()
        Me.chknomineeoptout = New DevExpress.XtraEditors.CheckEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ctxtproofiddesc = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ddpNomDob.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpNomDob.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNomCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomFname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurFname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomPan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurPin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurLname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNomRelationship.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNmGurResidualFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNmGurRelationship.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNomRsidualFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNmGurCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomMname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomLname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomPin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomUid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNomPerOfShares.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpNomSetupdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpNomSetupdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMinor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNomVerificationflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurMname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurPerOfShares.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurPan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurUid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNmGurPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNmGurVerificationFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNomProofID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chknomineeobtain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chknomineeoptout.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtproofiddesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ctxtproofiddesc)
        Me.LayoutControl1.Controls.Add(Me.ddpNomDob)
        Me.LayoutControl1.Controls.Add(Me.leNomCountry)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomFname)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurFname)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomState)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomPan)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomAdd3)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomCity)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurPin)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurLname)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurAdd2)
        Me.LayoutControl1.Controls.Add(Me.leNomRelationship)
        Me.LayoutControl1.Controls.Add(Me.leNmGurResidualFlag)
        Me.LayoutControl1.Controls.Add(Me.leNmGurRelationship)
        Me.LayoutControl1.Controls.Add(Me.leNomRsidualFlag)
        Me.LayoutControl1.Controls.Add(Me.leNmGurCountry)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurEmail)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomMname)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomLname)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomAdd1)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomAdd2)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomPin)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomUid)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomPhone)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomEmail)
        Me.LayoutControl1.Controls.Add(Me.ctxtNomPerOfShares)
        Me.LayoutControl1.Controls.Add(Me.ddpNomSetupdate)
        Me.LayoutControl1.Controls.Add(Me.chkMinor)
        Me.LayoutControl1.Controls.Add(Me.chkNomVerificationflag)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurMname)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurAdd1)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurAdd3)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurState)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurCity)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurPerOfShares)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurPan)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurUid)
        Me.LayoutControl1.Controls.Add(Me.ctxtNmGurPhone)
        Me.LayoutControl1.Controls.Add(Me.chkNmGurVerificationFlag)
        Me.LayoutControl1.Controls.Add(Me.leNomProofID)
        Me.LayoutControl1.Controls.Add(Me.chknomineeobtain)
        Me.LayoutControl1.Controls.Add(Me.chknomineeoptout)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(860, 544)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ddpNomDob
        '
        Me.ddpNomDob.EditValue = Nothing
        Me.ddpNomDob.Location = New System.Drawing.Point(117, 285)
        Me.ddpNomDob.Name = "ddpNomDob"
        Me.ddpNomDob.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpNomDob.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpNomDob.Size = New System.Drawing.Size(102, 20)
        Me.ddpNomDob.StyleController = Me.LayoutControl1
        Me.ddpNomDob.TabIndex = 10
        '
        'leNomCountry
        '
        Me.leNomCountry.Location = New System.Drawing.Point(117, 213)
        Me.leNomCountry.Name = "leNomCountry"
        Me.leNomCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNomCountry.Properties.NullText = ""
        Me.leNomCountry.Size = New System.Drawing.Size(102, 20)
        Me.leNomCountry.StyleController = Me.LayoutControl1
        Me.leNomCountry.TabIndex = 9
        '
        'ctxtNomFname
        '
        Me.ctxtNomFname.Location = New System.Drawing.Point(117, 69)
        Me.ctxtNomFname.Name = "ctxtNomFname"
        Me.ctxtNomFname.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomFname.StyleController = Me.LayoutControl1
        Me.ctxtNomFname.TabIndex = 8
        '
        'ctxtNmGurFname
        '
        Me.ctxtNmGurFname.Location = New System.Drawing.Point(517, 45)
        Me.ctxtNmGurFname.Name = "ctxtNmGurFname"
        Me.ctxtNmGurFname.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurFname.StyleController = Me.LayoutControl1
        Me.ctxtNmGurFname.TabIndex = 8
        '
        'ctxtNomState
        '
        Me.ctxtNomState.Location = New System.Drawing.Point(117, 237)
        Me.ctxtNomState.Name = "ctxtNomState"
        Me.ctxtNomState.Size = New System.Drawing.Size(102, 20)
        Me.ctxtNomState.StyleController = Me.LayoutControl1
        Me.ctxtNomState.TabIndex = 8
        '
        'ctxtNomPan
        '
        Me.ctxtNomPan.Location = New System.Drawing.Point(117, 261)
        Me.ctxtNomPan.Name = "ctxtNomPan"
        Me.ctxtNomPan.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomPan.StyleController = Me.LayoutControl1
        Me.ctxtNomPan.TabIndex = 8
        '
        'ctxtNomAdd3
        '
        Me.ctxtNomAdd3.Location = New System.Drawing.Point(117, 189)
        Me.ctxtNomAdd3.Name = "ctxtNomAdd3"
        Me.ctxtNomAdd3.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomAdd3.StyleController = Me.LayoutControl1
        Me.ctxtNomAdd3.TabIndex = 8
        '
        'ctxtNomCity
        '
        Me.ctxtNomCity.Location = New System.Drawing.Point(276, 237)
        Me.ctxtNomCity.Name = "ctxtNomCity"
        Me.ctxtNomCity.Size = New System.Drawing.Size(120, 20)
        Me.ctxtNomCity.StyleController = Me.LayoutControl1
        Me.ctxtNomCity.TabIndex = 8
        '
        'ctxtNmGurPin
        '
        Me.ctxtNmGurPin.Location = New System.Drawing.Point(695, 189)
        Me.ctxtNmGurPin.Name = "ctxtNmGurPin"
        Me.ctxtNmGurPin.Size = New System.Drawing.Size(141, 20)
        Me.ctxtNmGurPin.StyleController = Me.LayoutControl1
        Me.ctxtNmGurPin.TabIndex = 8
        '
        'ctxtNmGurLname
        '
        Me.ctxtNmGurLname.Location = New System.Drawing.Point(517, 93)
        Me.ctxtNmGurLname.Name = "ctxtNmGurLname"
        Me.ctxtNmGurLname.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurLname.StyleController = Me.LayoutControl1
        Me.ctxtNmGurLname.TabIndex = 8
        '
        'ctxtNmGurAdd2
        '
        Me.ctxtNmGurAdd2.Location = New System.Drawing.Point(517, 141)
        Me.ctxtNmGurAdd2.Name = "ctxtNmGurAdd2"
        Me.ctxtNmGurAdd2.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurAdd2.StyleController = Me.LayoutControl1
        Me.ctxtNmGurAdd2.TabIndex = 8
        '
        'leNomRelationship
        '
        Me.leNomRelationship.Location = New System.Drawing.Point(117, 381)
        Me.leNomRelationship.Name = "leNomRelationship"
        Me.leNomRelationship.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNomRelationship.Properties.NullText = ""
        Me.leNomRelationship.Size = New System.Drawing.Size(279, 20)
        Me.leNomRelationship.StyleController = Me.LayoutControl1
        Me.leNomRelationship.TabIndex = 9
        '
        'leNmGurResidualFlag
        '
        Me.leNmGurResidualFlag.Location = New System.Drawing.Point(517, 333)
        Me.leNmGurResidualFlag.Name = "leNmGurResidualFlag"
        Me.leNmGurResidualFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNmGurResidualFlag.Properties.NullText = ""
        Me.leNmGurResidualFlag.Size = New System.Drawing.Size(319, 20)
        Me.leNmGurResidualFlag.StyleController = Me.LayoutControl1
        Me.leNmGurResidualFlag.TabIndex = 9
        '
        'leNmGurRelationship
        '
        Me.leNmGurRelationship.Location = New System.Drawing.Point(517, 309)
        Me.leNmGurRelationship.Name = "leNmGurRelationship"
        Me.leNmGurRelationship.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNmGurRelationship.Properties.NullText = ""
        Me.leNmGurRelationship.Size = New System.Drawing.Size(319, 20)
        Me.leNmGurRelationship.StyleController = Me.LayoutControl1
        Me.leNmGurRelationship.TabIndex = 9
        '
        'leNomRsidualFlag
        '
        Me.leNomRsidualFlag.Location = New System.Drawing.Point(117, 405)
        Me.leNomRsidualFlag.Name = "leNomRsidualFlag"
        Me.leNomRsidualFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNomRsidualFlag.Properties.NullText = ""
        Me.leNomRsidualFlag.Size = New System.Drawing.Size(279, 20)
        Me.leNomRsidualFlag.StyleController = Me.LayoutControl1
        Me.leNomRsidualFlag.TabIndex = 9
        '
        'leNmGurCountry
        '
        Me.leNmGurCountry.Location = New System.Drawing.Point(517, 189)
        Me.leNmGurCountry.Name = "leNmGurCountry"
        Me.leNmGurCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNmGurCountry.Properties.NullText = ""
        Me.leNmGurCountry.Size = New System.Drawing.Size(121, 20)
        Me.leNmGurCountry.StyleController = Me.LayoutControl1
        Me.leNmGurCountry.TabIndex = 9
        '
        'ctxtNmGurEmail
        '
        Me.ctxtNmGurEmail.Location = New System.Drawing.Point(517, 285)
        Me.ctxtNmGurEmail.Name = "ctxtNmGurEmail"
        Me.ctxtNmGurEmail.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurEmail.StyleController = Me.LayoutControl1
        Me.ctxtNmGurEmail.TabIndex = 8
        '
        'ctxtNomMname
        '
        Me.ctxtNomMname.Location = New System.Drawing.Point(117, 93)
        Me.ctxtNomMname.Name = "ctxtNomMname"
        Me.ctxtNomMname.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomMname.StyleController = Me.LayoutControl1
        Me.ctxtNomMname.TabIndex = 8
        '
        'ctxtNomLname
        '
        Me.ctxtNomLname.Location = New System.Drawing.Point(117, 117)
        Me.ctxtNomLname.Name = "ctxtNomLname"
        Me.ctxtNomLname.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomLname.StyleController = Me.LayoutControl1
        Me.ctxtNomLname.TabIndex = 8
        '
        'ctxtNomAdd1
        '
        Me.ctxtNomAdd1.Location = New System.Drawing.Point(117, 141)
        Me.ctxtNomAdd1.Name = "ctxtNomAdd1"
        Me.ctxtNomAdd1.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomAdd1.StyleController = Me.LayoutControl1
        Me.ctxtNomAdd1.TabIndex = 8
        '
        'ctxtNomAdd2
        '
        Me.ctxtNomAdd2.Location = New System.Drawing.Point(117, 165)
        Me.ctxtNomAdd2.Name = "ctxtNomAdd2"
        Me.ctxtNomAdd2.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomAdd2.StyleController = Me.LayoutControl1
        Me.ctxtNomAdd2.TabIndex = 8
        '
        'ctxtNomPin
        '
        Me.ctxtNomPin.Location = New System.Drawing.Point(276, 213)
        Me.ctxtNomPin.Name = "ctxtNomPin"
        Me.ctxtNomPin.Size = New System.Drawing.Size(120, 20)
        Me.ctxtNomPin.StyleController = Me.LayoutControl1
        Me.ctxtNomPin.TabIndex = 8
        '
        'ctxtNomUid
        '
        Me.ctxtNomUid.Location = New System.Drawing.Point(117, 429)
        Me.ctxtNomUid.Name = "ctxtNomUid"
        Me.ctxtNomUid.Size = New System.Drawing.Size(102, 20)
        Me.ctxtNomUid.StyleController = Me.LayoutControl1
        Me.ctxtNomUid.TabIndex = 8
        '
        'ctxtNomPhone
        '
        Me.ctxtNomPhone.Location = New System.Drawing.Point(117, 333)
        Me.ctxtNomPhone.Name = "ctxtNomPhone"
        Me.ctxtNomPhone.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomPhone.StyleController = Me.LayoutControl1
        Me.ctxtNomPhone.TabIndex = 8
        '
        'ctxtNomEmail
        '
        Me.ctxtNomEmail.Location = New System.Drawing.Point(117, 357)
        Me.ctxtNomEmail.Name = "ctxtNomEmail"
        Me.ctxtNomEmail.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomEmail.StyleController = Me.LayoutControl1
        Me.ctxtNomEmail.TabIndex = 8
        '
        'ctxtNomPerOfShares
        '
        Me.ctxtNomPerOfShares.Location = New System.Drawing.Point(117, 453)
        Me.ctxtNomPerOfShares.Name = "ctxtNomPerOfShares"
        Me.ctxtNomPerOfShares.Size = New System.Drawing.Size(279, 20)
        Me.ctxtNomPerOfShares.StyleController = Me.LayoutControl1
        Me.ctxtNomPerOfShares.TabIndex = 8
        '
        'ddpNomSetupdate
        '
        Me.ddpNomSetupdate.EditValue = Nothing
        Me.ddpNomSetupdate.Location = New System.Drawing.Point(117, 309)
        Me.ddpNomSetupdate.Name = "ddpNomSetupdate"
        Me.ddpNomSetupdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpNomSetupdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpNomSetupdate.Size = New System.Drawing.Size(279, 20)
        Me.ddpNomSetupdate.StyleController = Me.LayoutControl1
        Me.ddpNomSetupdate.TabIndex = 10
        '
        'chkMinor
        '
        Me.chkMinor.Location = New System.Drawing.Point(231, 285)
        Me.chkMinor.Name = "chkMinor"
        Me.chkMinor.Properties.Caption = "Minor"
        Me.chkMinor.Size = New System.Drawing.Size(165, 20)
        Me.chkMinor.StyleController = Me.LayoutControl1
        Me.chkMinor.TabIndex = 4
        '
        'chkNomVerificationflag
        '
        Me.chkNomVerificationflag.Location = New System.Drawing.Point(231, 429)
        Me.chkNomVerificationflag.Name = "chkNomVerificationflag"
        Me.chkNomVerificationflag.Properties.Caption = ""
        Me.chkNomVerificationflag.Size = New System.Drawing.Size(165, 20)
        Me.chkNomVerificationflag.StyleController = Me.LayoutControl1
        Me.chkNomVerificationflag.TabIndex = 4
        '
        'ctxtNmGurMname
        '
        Me.ctxtNmGurMname.Location = New System.Drawing.Point(517, 69)
        Me.ctxtNmGurMname.Name = "ctxtNmGurMname"
        Me.ctxtNmGurMname.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurMname.StyleController = Me.LayoutControl1
        Me.ctxtNmGurMname.TabIndex = 8
        '
        'ctxtNmGurAdd1
        '
        Me.ctxtNmGurAdd1.Location = New System.Drawing.Point(517, 117)
        Me.ctxtNmGurAdd1.Name = "ctxtNmGurAdd1"
        Me.ctxtNmGurAdd1.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurAdd1.StyleController = Me.LayoutControl1
        Me.ctxtNmGurAdd1.TabIndex = 8
        '
        'ctxtNmGurAdd3
        '
        Me.ctxtNmGurAdd3.Location = New System.Drawing.Point(517, 165)
        Me.ctxtNmGurAdd3.Name = "ctxtNmGurAdd3"
        Me.ctxtNmGurAdd3.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurAdd3.StyleController = Me.LayoutControl1
        Me.ctxtNmGurAdd3.TabIndex = 8
        '
        'ctxtNmGurState
        '
        Me.ctxtNmGurState.Location = New System.Drawing.Point(517, 213)
        Me.ctxtNmGurState.Name = "ctxtNmGurState"
        Me.ctxtNmGurState.Size = New System.Drawing.Size(121, 20)
        Me.ctxtNmGurState.StyleController = Me.LayoutControl1
        Me.ctxtNmGurState.TabIndex = 8
        '
        'ctxtNmGurCity
        '
        Me.ctxtNmGurCity.Location = New System.Drawing.Point(695, 213)
        Me.ctxtNmGurCity.Name = "ctxtNmGurCity"
        Me.ctxtNmGurCity.Size = New System.Drawing.Size(141, 20)
        Me.ctxtNmGurCity.StyleController = Me.LayoutControl1
        Me.ctxtNmGurCity.TabIndex = 8
        '
        'ctxtNmGurPerOfShares
        '
        Me.ctxtNmGurPerOfShares.Location = New System.Drawing.Point(517, 381)
        Me.ctxtNmGurPerOfShares.Name = "ctxtNmGurPerOfShares"
        Me.ctxtNmGurPerOfShares.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurPerOfShares.StyleController = Me.LayoutControl1
        Me.ctxtNmGurPerOfShares.TabIndex = 8
        '
        'ctxtNmGurPan
        '
        Me.ctxtNmGurPan.Location = New System.Drawing.Point(517, 237)
        Me.ctxtNmGurPan.Name = "ctxtNmGurPan"
        Me.ctxtNmGurPan.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurPan.StyleController = Me.LayoutControl1
        Me.ctxtNmGurPan.TabIndex = 8
        '
        'ctxtNmGurUid
        '
        Me.ctxtNmGurUid.Location = New System.Drawing.Point(517, 357)
        Me.ctxtNmGurUid.Name = "ctxtNmGurUid"
        Me.ctxtNmGurUid.Size = New System.Drawing.Size(121, 20)
        Me.ctxtNmGurUid.StyleController = Me.LayoutControl1
        Me.ctxtNmGurUid.TabIndex = 8
        '
        'ctxtNmGurPhone
        '
        Me.ctxtNmGurPhone.Location = New System.Drawing.Point(517, 261)
        Me.ctxtNmGurPhone.Name = "ctxtNmGurPhone"
        Me.ctxtNmGurPhone.Size = New System.Drawing.Size(319, 20)
        Me.ctxtNmGurPhone.StyleController = Me.LayoutControl1
        Me.ctxtNmGurPhone.TabIndex = 8
        '
        'chkNmGurVerificationFlag
        '
        Me.chkNmGurVerificationFlag.Location = New System.Drawing.Point(650, 357)
        Me.chkNmGurVerificationFlag.Name = "chkNmGurVerificationFlag"
        Me.chkNmGurVerificationFlag.Properties.Caption = ""
        Me.chkNmGurVerificationFlag.Size = New System.Drawing.Size(186, 20)
        Me.chkNmGurVerificationFlag.StyleController = Me.LayoutControl1
        Me.chkNmGurVerificationFlag.TabIndex = 7
        '
        'leNomProofID
        '
        Me.leNomProofID.Location = New System.Drawing.Point(117, 477)
        Me.leNomProofID.Name = "leNomProofID"
        Me.leNomProofID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNomProofID.Properties.NullText = ""
        Me.leNomProofID.Size = New System.Drawing.Size(102, 20)
        Me.leNomProofID.StyleController = Me.LayoutControl1
        Me.leNomProofID.TabIndex = 9
        '
        'chknomineeobtain
        '
        Me.chknomineeobtain.Location = New System.Drawing.Point(32, 45)
        Me.chknomineeobtain.Name = "chknomineeobtain"
        Me.chknomineeobtain.Properties.Caption = "Nominee Obtained"
        Me.chknomineeobtain.Size = New System.Drawing.Size(120, 20)
        Me.chknomineeobtain.StyleController = Me.LayoutControl1
        Me.chknomineeobtain.TabIndex = 4
        '
        'chknomineeoptout
        '
        Me.chknomineeoptout.Location = New System.Drawing.Point(164, 45)
        Me.chknomineeoptout.Name = "chknomineeoptout"
        Me.chknomineeoptout.Properties.Caption = "Not Obtained (Nominee opted out)"
        Me.chknomineeoptout.Size = New System.Drawing.Size(232, 20)
        Me.chknomineeoptout.StyleController = Me.LayoutControl1
        Me.chknomineeoptout.TabIndex = 4
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlGroup1, Me.LayoutControlGroup2})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(860, 544)
        Me.Root.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 501)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(840, 23)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem5, Me.LayoutControlItem18, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem10, Me.LayoutControlItem26, Me.LayoutControlItem30, Me.LayoutControlItem8, Me.LayoutControlItem25, Me.LayoutControlItem15, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem33, Me.LayoutControlItem34, Me.LayoutControlItem35, Me.LayoutControlItem36, Me.LayoutControlItem27, Me.LayoutControlItem28, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem1, Me.LayoutControlItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(400, 501)
        Me.LayoutControlGroup1.Text = "Nominee Details"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.leNomCountry
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(199, 24)
        Me.LayoutControlItem6.Text = "Country"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtNomFname
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem5.Text = "First Name"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.leNomRsidualFlag
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 360)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem18.Text = "Residual Flag"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ctxtNomMname
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem21.Text = "Middle Name"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.ctxtNomLname
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem22.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem22.Text = "Last Name"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.ctxtNomAdd1
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem23.Text = "Address Line 1"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.ctxtNomAdd2
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem24.Text = "Address Line 2"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtNomAdd3
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem10.Text = "Address Line 3"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.ctxtNomUid
        Me.LayoutControlItem26.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 384)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(199, 24)
        Me.LayoutControlItem26.Text = "UID"
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.ctxtNomPerOfShares
        Me.LayoutControlItem30.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 408)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem30.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem30.Text = "% of Share"
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtNomState
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(199, 24)
        Me.LayoutControlItem8.Text = "State"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.ctxtNomPin
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(199, 168)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(177, 24)
        Me.LayoutControlItem25.Text = "Pincode"
        Me.LayoutControlItem25.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(40, 14)
        Me.LayoutControlItem25.TextToControlDistance = 5
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.leNomRelationship
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem15.Text = "Relationship"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtNomPan
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem9.Text = "PAN No"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtNomCity
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(199, 192)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(177, 24)
        Me.LayoutControlItem11.Text = "City"
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(40, 14)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.ddpNomDob
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem33.Size = New System.Drawing.Size(199, 24)
        Me.LayoutControlItem33.Text = "DOB"
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.ddpNomSetupdate
        Me.LayoutControlItem34.CustomizationFormText = "LayoutControlItem33"
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem34.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem34.Text = "Setup Date"
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.chkMinor
        Me.LayoutControlItem35.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem35.Location = New System.Drawing.Point(199, 240)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem35.Size = New System.Drawing.Size(177, 24)
        Me.LayoutControlItem35.Text = "LayoutControlItem1"
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem35.TextVisible = False
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Control = Me.chkNomVerificationflag
        Me.LayoutControlItem36.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem36.Location = New System.Drawing.Point(199, 384)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem36.Size = New System.Drawing.Size(177, 24)
        Me.LayoutControlItem36.Text = "LayoutControlItem1"
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.ctxtNomPhone
        Me.LayoutControlItem27.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem27.Text = "Mobile No"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.ctxtNomEmail
        Me.LayoutControlItem28.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem28.Size = New System.Drawing.Size(376, 24)
        Me.LayoutControlItem28.Text = "Email"
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.leNomProofID
        Me.LayoutControlItem1.CustomizationFormText = "Country"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 432)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(199, 24)
        Me.LayoutControlItem1.Text = "ID PROOF"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chknomineeobtain
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(132, 24)
        Me.LayoutControlItem2.Text = "LayoutControlItem1"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chknomineeoptout
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(132, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(244, 24)
        Me.LayoutControlItem3.Text = "LayoutControlItem1"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem19, Me.LayoutControlItem37, Me.LayoutControlItem40, Me.LayoutControlItem13, Me.LayoutControlItem17, Me.LayoutControlItem16, Me.LayoutControlItem38, Me.LayoutControlItem14, Me.LayoutControlItem39, Me.LayoutControlItem12, Me.LayoutControlItem41, Me.LayoutControlItem43, Me.LayoutControlItem42, Me.LayoutControlItem45, Me.LayoutControlItem20, Me.LayoutControlItem44, Me.EmptySpaceItem2, Me.LayoutControlItem46})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(400, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(440, 501)
        Me.LayoutControlGroup2.Text = "Guardian Details"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtNmGurFname
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem7.Text = "First Name"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.leNmGurCountry
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem19.Text = "Country"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem37
        '
        Me.LayoutControlItem37.Control = Me.ctxtNmGurMname
        Me.LayoutControlItem37.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem37.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem37.Text = "Middle Name"
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem40
        '
        Me.LayoutControlItem40.Control = Me.ctxtNmGurState
        Me.LayoutControlItem40.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem40.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem40.Text = "State"
        Me.LayoutControlItem40.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ctxtNmGurLname
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem13.Text = "Last Name"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.leNmGurRelationship
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem17.Text = "Relationship"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.leNmGurResidualFlag
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem16.Text = "Residual Flag"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem38
        '
        Me.LayoutControlItem38.Control = Me.ctxtNmGurAdd1
        Me.LayoutControlItem38.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem38.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem38.Text = "Address Line 1"
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtNmGurAdd2
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem14.Text = "Address Line 2"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem39
        '
        Me.LayoutControlItem39.Control = Me.ctxtNmGurAdd3
        Me.LayoutControlItem39.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem39.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem39.Text = "Address Line 3"
        Me.LayoutControlItem39.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtNmGurPin
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(218, 144)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(198, 24)
        Me.LayoutControlItem12.Text = "Pincode"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(40, 14)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'LayoutControlItem41
        '
        Me.LayoutControlItem41.Control = Me.ctxtNmGurCity
        Me.LayoutControlItem41.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem41.Location = New System.Drawing.Point(218, 168)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem41.Size = New System.Drawing.Size(198, 24)
        Me.LayoutControlItem41.Text = "City"
        Me.LayoutControlItem41.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem41.TextSize = New System.Drawing.Size(40, 14)
        Me.LayoutControlItem41.TextToControlDistance = 5
        '
        'LayoutControlItem43
        '
        Me.LayoutControlItem43.Control = Me.ctxtNmGurPan
        Me.LayoutControlItem43.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem43.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem43.Text = "PAN No"
        Me.LayoutControlItem43.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem42
        '
        Me.LayoutControlItem42.Control = Me.ctxtNmGurPerOfShares
        Me.LayoutControlItem42.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem42.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem42.Text = "% of Share"
        Me.LayoutControlItem42.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem45
        '
        Me.LayoutControlItem45.Control = Me.ctxtNmGurPhone
        Me.LayoutControlItem45.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem45.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem45.Text = "Mobile No"
        Me.LayoutControlItem45.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ctxtNmGurEmail
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(416, 24)
        Me.LayoutControlItem20.Text = "Email"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem44
        '
        Me.LayoutControlItem44.Control = Me.ctxtNmGurUid
        Me.LayoutControlItem44.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem44.Size = New System.Drawing.Size(218, 24)
        Me.LayoutControlItem44.Text = "UID"
        Me.LayoutControlItem44.TextSize = New System.Drawing.Size(73, 14)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 360)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(416, 96)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem46
        '
        Me.LayoutControlItem46.Control = Me.chkNmGurVerificationFlag
        Me.LayoutControlItem46.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem46.Location = New System.Drawing.Point(218, 312)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem46.Size = New System.Drawing.Size(198, 24)
        Me.LayoutControlItem46.Text = "LayoutControlItem4"
        Me.LayoutControlItem46.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem46.TextVisible = False
        '
        'ctxtproofiddesc
        '
        Me.ctxtproofiddesc.Location = New System.Drawing.Point(286, 477)
        Me.ctxtproofiddesc.Name = "ctxtproofiddesc"
        Me.ctxtproofiddesc.Size = New System.Drawing.Size(110, 20)
        Me.ctxtproofiddesc.StyleController = Me.LayoutControl1
        Me.ctxtproofiddesc.TabIndex = 11
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtproofiddesc
        Me.LayoutControlItem4.Location = New System.Drawing.Point(199, 432)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(177, 24)
        Me.LayoutControlItem4.Text = "Ref No"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'usrAcEkycNomGuardian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrAcEkycNomGuardian"
        Me.Size = New System.Drawing.Size(860, 544)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ddpNomDob.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpNomDob.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNomCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomFname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurFname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomPan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurPin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurLname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNomRelationship.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNmGurResidualFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNmGurRelationship.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNomRsidualFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNmGurCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomMname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomLname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomPin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomUid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNomPerOfShares.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpNomSetupdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpNomSetupdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMinor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNomVerificationflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurMname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurPerOfShares.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurPan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurUid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNmGurPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNmGurVerificationFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNomProofID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chknomineeobtain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chknomineeoptout.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtproofiddesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
