Partial Class frmViewCkycReconcileData
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewCkycReconcileData))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.VgrCCMDetails = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.selectRow = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.primaryRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwClientCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCKYCReferenceNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwConstitutionType = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwAccountHolderType = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.mainRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwCCMApplicantPrefix = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMApplicantFirstName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMApplicantMiddleName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMApplicantLastName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMApplicantName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMAppMaidenNamePrefix = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMApplicantMaidenName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMFatherSpouseFlag = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMFatherSpousePrefix = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMFatherSpouseName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMMotherName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMGender = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMMaritalStatus = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMNationality = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMDateOFBirth = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMOccupation = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMResidentialStatus = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMTaxIdNumber = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMCountryOfBirth = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMPlaceOfBirth = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.addressRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwCCMPermanentAddressType = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMPermanentAddress1 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMPermanentAddress2 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMPermanentAddress3 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMPermanentCity = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMPermanentState = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMPermanentCountry = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMPermanentPin = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMCorrespondenceAddress1 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMCorrespondenceAddress2 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMCorrespondenceAddress3 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMCorrespondenceAddCity = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMCorrespondenceAddState = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMCorrespondenceAddCountry = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMCorrespondencePincode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.contactDetailsRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwCCMResTelephoneSTD = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMResTelephoneNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMOfficeTelephoneSTD = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMOfficeTelephone = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMMobileISD = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMMobile = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMFaxSTD = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMFaxNo = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMEmailId = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.otherDetailsRow = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.rwCCMDeclarationDate = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMPlaceOfDeclaration = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMDateOfKycVerification = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMTypeOfDocument = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMIPVName = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMIPVDesignation = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMIPVBranch = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.rwCCMIPVEmpCode = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblCCM = New DevExpress.XtraEditors.LabelControl()
        Me.VgrKYCDetails = New DevExpress.XtraVerticalGrid.VGridControl()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.EditorRow1 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow1 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow2 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow3 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow4 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow5 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow2 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow6 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow7 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow8 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow9 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow10 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow11 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow12 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow13 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow14 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow15 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow16 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow17 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow18 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow19 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow20 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow21 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow22 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow23 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow24 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow25 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow3 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow26 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow27 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow28 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow29 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow30 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow31 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow32 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow33 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow34 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow35 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow36 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow37 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow38 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow39 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow40 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow4 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow41 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow42 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow43 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow44 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow45 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow46 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow47 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow48 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow49 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.CategoryRow5 = New DevExpress.XtraVerticalGrid.Rows.CategoryRow()
        Me.EditorRow50 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow51 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow52 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow53 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow54 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow55 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow56 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.EditorRow57 = New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.pnlCmd = New DevExpress.XtraEditors.PanelControl()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.lblLD = New DevExpress.XtraEditors.LabelControl()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.VgrCCMDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.VgrKYCDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCmd.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.VgrCCMDetails)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.PanelControl1)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.VgrKYCDetails)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.PanelControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1251, 500)
        Me.SplitContainerControl1.SplitterPosition = 617
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'VgrCCMDetails
        '
        Me.VgrCCMDetails.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.VgrCCMDetails.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrCCMDetails.Appearance.FocusedRow.Options.UseBackColor = True
        Me.VgrCCMDetails.Appearance.FocusedRow.Options.UseFont = True
        Me.VgrCCMDetails.Appearance.RowHeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrCCMDetails.Appearance.RowHeaderPanel.Options.UseFont = True
        Me.VgrCCMDetails.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.VgrCCMDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VgrCCMDetails.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrCCMDetails.Location = New System.Drawing.Point(0, 55)
        Me.VgrCCMDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.VgrCCMDetails.Name = "VgrCCMDetails"
        Me.VgrCCMDetails.OptionsMenu.EnableContextMenu = False
        Me.VgrCCMDetails.RecordWidth = 196
        Me.VgrCCMDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.VgrCCMDetails.RowHeaderWidth = 182
        Me.VgrCCMDetails.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.selectRow, Me.primaryRow, Me.mainRow, Me.addressRow, Me.contactDetailsRow, Me.otherDetailsRow})
        Me.VgrCCMDetails.Size = New System.Drawing.Size(617, 445)
        Me.VgrCCMDetails.TabIndex = 9
        '
        'RepChkSelect
        '
        Me.RepChkSelect.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepChkSelect.Appearance.Options.UseFont = True
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Select"
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
        Me.RepChkSelect.ValueGrayed = False
        '
        'selectRow
        '
        Me.selectRow.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.selectRow.Appearance.Options.UseFont = True
        Me.selectRow.Appearance.Options.UseTextOptions = True
        Me.selectRow.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.selectRow.Height = 18
        Me.selectRow.Name = "selectRow"
        Me.selectRow.Properties.Caption = "select"
        Me.selectRow.Properties.FieldName = "select"
        Me.selectRow.Properties.RowEdit = Me.RepChkSelect
        Me.selectRow.Visible = False
        '
        'primaryRow
        '
        Me.primaryRow.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.primaryRow.Appearance.Options.UseFont = True
        Me.primaryRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwClientCode, Me.rwCKYCReferenceNo, Me.rwConstitutionType, Me.rwAccountHolderType})
        Me.primaryRow.Height = 18
        Me.primaryRow.Name = "primaryRow"
        Me.primaryRow.Properties.Caption = "JSON File"
        '
        'rwClientCode
        '
        Me.rwClientCode.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.rwClientCode.Name = "rwClientCode"
        Me.rwClientCode.Properties.Caption = "Client Code"
        Me.rwClientCode.Properties.FieldName = "client_code"
        '
        'rwCKYCReferenceNo
        '
        Me.rwCKYCReferenceNo.Name = "rwCKYCReferenceNo"
        Me.rwCKYCReferenceNo.Properties.Caption = "CKYC Reference No"
        Me.rwCKYCReferenceNo.Properties.FieldName = "constitution_type"
        '
        'rwConstitutionType
        '
        Me.rwConstitutionType.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.rwConstitutionType.Name = "rwConstitutionType"
        Me.rwConstitutionType.Properties.Caption = "Constitution Type"
        Me.rwConstitutionType.Properties.FieldName = "constitutionType"
        '
        'rwAccountHolderType
        '
        Me.rwAccountHolderType.InternalFixed = DevExpress.XtraVerticalGrid.Rows.FixedStyle.Top
        Me.rwAccountHolderType.Name = "rwAccountHolderType"
        Me.rwAccountHolderType.Properties.Caption = "Account Holder Type"
        Me.rwAccountHolderType.Properties.FieldName = "accountHolderType"
        '
        'mainRow
        '
        Me.mainRow.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.mainRow.Appearance.Options.UseFont = True
        Me.mainRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwCCMApplicantPrefix, Me.rwCCMApplicantFirstName, Me.rwCCMApplicantMiddleName, Me.rwCCMApplicantLastName, Me.rwCCMApplicantName, Me.rwCCMAppMaidenNamePrefix, Me.rwCCMApplicantMaidenName, Me.rwCCMFatherSpouseFlag, Me.rwCCMFatherSpousePrefix, Me.rwCCMFatherSpouseName, Me.rwCCMMotherName, Me.rwCCMGender, Me.rwCCMMaritalStatus, Me.rwCCMNationality, Me.rwCCMDateOFBirth, Me.rwCCMOccupation, Me.rwCCMResidentialStatus, Me.rwCCMTaxIdNumber, Me.rwCCMCountryOfBirth, Me.rwCCMPlaceOfBirth})
        Me.mainRow.Height = 18
        Me.mainRow.Name = "mainRow"
        Me.mainRow.Properties.Caption = "Contact Detail"
        '
        'rwCCMApplicantPrefix
        '
        Me.rwCCMApplicantPrefix.Name = "rwCCMApplicantPrefix"
        Me.rwCCMApplicantPrefix.Properties.Caption = "Applicant Prefix"
        Me.rwCCMApplicantPrefix.Properties.FieldName = "ApplicantPrefix"
        '
        'rwCCMApplicantFirstName
        '
        Me.rwCCMApplicantFirstName.Name = "rwCCMApplicantFirstName"
        Me.rwCCMApplicantFirstName.Properties.Caption = "Applicant First Name"
        Me.rwCCMApplicantFirstName.Properties.FieldName = "ApplicantFirstName"
        '
        'rwCCMApplicantMiddleName
        '
        Me.rwCCMApplicantMiddleName.Name = "rwCCMApplicantMiddleName"
        Me.rwCCMApplicantMiddleName.Properties.Caption = "Applicant Middle Name"
        Me.rwCCMApplicantMiddleName.Properties.FieldName = "ApplicantMiddleName"
        '
        'rwCCMApplicantLastName
        '
        Me.rwCCMApplicantLastName.Name = "rwCCMApplicantLastName"
        Me.rwCCMApplicantLastName.Properties.Caption = "Applicant Last Name"
        Me.rwCCMApplicantLastName.Properties.FieldName = "ApplicantLastName"
        '
        'rwCCMApplicantName
        '
        Me.rwCCMApplicantName.Height = 16
        Me.rwCCMApplicantName.Name = "rwCCMApplicantName"
        Me.rwCCMApplicantName.Properties.Caption = "Applicant Name"
        Me.rwCCMApplicantName.Properties.FieldName = "ApplicantName"
        '
        'rwCCMAppMaidenNamePrefix
        '
        Me.rwCCMAppMaidenNamePrefix.Name = "rwCCMAppMaidenNamePrefix"
        Me.rwCCMAppMaidenNamePrefix.Properties.Caption = "Applicant Maiden Name Prefix"
        Me.rwCCMAppMaidenNamePrefix.Properties.FieldName = "ApplicantMaidenNamePrefix"
        '
        'rwCCMApplicantMaidenName
        '
        Me.rwCCMApplicantMaidenName.Name = "rwCCMApplicantMaidenName"
        Me.rwCCMApplicantMaidenName.Properties.Caption = "Applicant Maiden Name"
        Me.rwCCMApplicantMaidenName.Properties.FieldName = "ApplicantMaidenName"
        '
        'rwCCMFatherSpouseFlag
        '
        Me.rwCCMFatherSpouseFlag.Height = 15
        Me.rwCCMFatherSpouseFlag.Name = "rwCCMFatherSpouseFlag"
        Me.rwCCMFatherSpouseFlag.Properties.Caption = "Spouse Fa. Flag"
        Me.rwCCMFatherSpouseFlag.Properties.FieldName = "Prefix"
        '
        'rwCCMFatherSpousePrefix
        '
        Me.rwCCMFatherSpousePrefix.Name = "rwCCMFatherSpousePrefix"
        Me.rwCCMFatherSpousePrefix.Properties.Caption = "Father/Spouse Prefix"
        Me.rwCCMFatherSpousePrefix.Properties.FieldName = "Prefix"
        '
        'rwCCMFatherSpouseName
        '
        Me.rwCCMFatherSpouseName.Name = "rwCCMFatherSpouseName"
        Me.rwCCMFatherSpouseName.Properties.Caption = "Father/Spouse Name"
        Me.rwCCMFatherSpouseName.Properties.FieldName = "MotherName"
        '
        'rwCCMMotherName
        '
        Me.rwCCMMotherName.Name = "rwCCMMotherName"
        Me.rwCCMMotherName.Properties.Caption = "Mother Name"
        Me.rwCCMMotherName.Properties.FieldName = "MotherName"
        '
        'rwCCMGender
        '
        Me.rwCCMGender.Name = "rwCCMGender"
        Me.rwCCMGender.Properties.Caption = "Gender"
        Me.rwCCMGender.Properties.FieldName = "Gender"
        '
        'rwCCMMaritalStatus
        '
        Me.rwCCMMaritalStatus.Name = "rwCCMMaritalStatus"
        Me.rwCCMMaritalStatus.Properties.Caption = "Marital Status"
        Me.rwCCMMaritalStatus.Properties.FieldName = "MaritalStatus"
        '
        'rwCCMNationality
        '
        Me.rwCCMNationality.Name = "rwCCMNationality"
        Me.rwCCMNationality.Properties.Caption = "Nationality"
        Me.rwCCMNationality.Properties.FieldName = "Nationality"
        '
        'rwCCMDateOFBirth
        '
        Me.rwCCMDateOFBirth.Height = 16
        Me.rwCCMDateOFBirth.Name = "rwCCMDateOFBirth"
        Me.rwCCMDateOFBirth.Properties.Caption = "DOB"
        Me.rwCCMDateOFBirth.Properties.FieldName = "DOB"
        '
        'rwCCMOccupation
        '
        Me.rwCCMOccupation.Name = "rwCCMOccupation"
        Me.rwCCMOccupation.Properties.Caption = "Occupation"
        Me.rwCCMOccupation.Properties.FieldName = "Occupation"
        '
        'rwCCMResidentialStatus
        '
        Me.rwCCMResidentialStatus.Name = "rwCCMResidentialStatus"
        Me.rwCCMResidentialStatus.Properties.Caption = "Residential Status"
        Me.rwCCMResidentialStatus.Properties.FieldName = "ResidentialStatus"
        '
        'rwCCMTaxIdNumber
        '
        Me.rwCCMTaxIdNumber.Name = "rwCCMTaxIdNumber"
        Me.rwCCMTaxIdNumber.Properties.Caption = "Tax Id No"
        Me.rwCCMTaxIdNumber.Properties.FieldName = "TaxIdNumber"
        '
        'rwCCMCountryOfBirth
        '
        Me.rwCCMCountryOfBirth.Name = "rwCCMCountryOfBirth"
        Me.rwCCMCountryOfBirth.Properties.Caption = "Country Of Birth"
        Me.rwCCMCountryOfBirth.Properties.FieldName = "CountryBirth"
        '
        'rwCCMPlaceOfBirth
        '
        Me.rwCCMPlaceOfBirth.Name = "rwCCMPlaceOfBirth"
        Me.rwCCMPlaceOfBirth.Properties.Caption = "Place Of Birth"
        Me.rwCCMPlaceOfBirth.Properties.FieldName = "PlaceBirth"
        '
        'addressRow
        '
        Me.addressRow.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.addressRow.Appearance.Options.UseFont = True
        Me.addressRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwCCMPermanentAddressType, Me.rwCCMPermanentAddress1, Me.rwCCMPermanentAddress2, Me.rwCCMPermanentAddress3, Me.rwCCMPermanentCity, Me.rwCCMPermanentState, Me.rwCCMPermanentCountry, Me.rwCCMPermanentPin, Me.rwCCMCorrespondenceAddress1, Me.rwCCMCorrespondenceAddress2, Me.rwCCMCorrespondenceAddress3, Me.rwCCMCorrespondenceAddCity, Me.rwCCMCorrespondenceAddState, Me.rwCCMCorrespondenceAddCountry, Me.rwCCMCorrespondencePincode})
        Me.addressRow.Name = "addressRow"
        Me.addressRow.Properties.Caption = "Address"
        '
        'rwCCMPermanentAddressType
        '
        Me.rwCCMPermanentAddressType.Name = "rwCCMPermanentAddressType"
        Me.rwCCMPermanentAddressType.Properties.Caption = "Permanent Address Type"
        Me.rwCCMPermanentAddressType.Properties.FieldName = "PermanentAddressType"
        '
        'rwCCMPermanentAddress1
        '
        Me.rwCCMPermanentAddress1.Name = "rwCCMPermanentAddress1"
        Me.rwCCMPermanentAddress1.Properties.Caption = "Permanent Address Line1"
        Me.rwCCMPermanentAddress1.Properties.FieldName = "PermanentAddress1"
        '
        'rwCCMPermanentAddress2
        '
        Me.rwCCMPermanentAddress2.Name = "rwCCMPermanentAddress2"
        Me.rwCCMPermanentAddress2.Properties.Caption = "Permanent Address Line2"
        Me.rwCCMPermanentAddress2.Properties.FieldName = "PermanentAddress2"
        '
        'rwCCMPermanentAddress3
        '
        Me.rwCCMPermanentAddress3.Name = "rwCCMPermanentAddress3"
        Me.rwCCMPermanentAddress3.Properties.Caption = "Permanent Address Line3"
        Me.rwCCMPermanentAddress3.Properties.FieldName = "PermanentAddress3"
        '
        'rwCCMPermanentCity
        '
        Me.rwCCMPermanentCity.Name = "rwCCMPermanentCity"
        Me.rwCCMPermanentCity.Properties.Caption = "Permanent City Code"
        Me.rwCCMPermanentCity.Properties.FieldName = "PermanentCity"
        '
        'rwCCMPermanentState
        '
        Me.rwCCMPermanentState.Name = "rwCCMPermanentState"
        Me.rwCCMPermanentState.Properties.Caption = "Permanent State Code"
        Me.rwCCMPermanentState.Properties.FieldName = "PermanentState"
        '
        'rwCCMPermanentCountry
        '
        Me.rwCCMPermanentCountry.Height = 16
        Me.rwCCMPermanentCountry.Name = "rwCCMPermanentCountry"
        Me.rwCCMPermanentCountry.Properties.Caption = "Permanent Country"
        Me.rwCCMPermanentCountry.Properties.FieldName = "PermanentCountry"
        '
        'rwCCMPermanentPin
        '
        Me.rwCCMPermanentPin.Name = "rwCCMPermanentPin"
        Me.rwCCMPermanentPin.Properties.Caption = "Permanent Pin Code"
        Me.rwCCMPermanentPin.Properties.FieldName = "PermanentPin"
        '
        'rwCCMCorrespondenceAddress1
        '
        Me.rwCCMCorrespondenceAddress1.Name = "rwCCMCorrespondenceAddress1"
        Me.rwCCMCorrespondenceAddress1.Properties.Caption = "Correspondence Address Line 1"
        Me.rwCCMCorrespondenceAddress1.Properties.FieldName = "CorresponAddress1"
        '
        'rwCCMCorrespondenceAddress2
        '
        Me.rwCCMCorrespondenceAddress2.Name = "rwCCMCorrespondenceAddress2"
        Me.rwCCMCorrespondenceAddress2.Properties.Caption = "Correspondence Address Line 2"
        Me.rwCCMCorrespondenceAddress2.Properties.FieldName = "CorresponAddress2"
        '
        'rwCCMCorrespondenceAddress3
        '
        Me.rwCCMCorrespondenceAddress3.Name = "rwCCMCorrespondenceAddress3"
        Me.rwCCMCorrespondenceAddress3.Properties.Caption = "Correspondence Address Line 3"
        Me.rwCCMCorrespondenceAddress3.Properties.FieldName = "CorresponAddress3"
        '
        'rwCCMCorrespondenceAddCity
        '
        Me.rwCCMCorrespondenceAddCity.Name = "rwCCMCorrespondenceAddCity"
        Me.rwCCMCorrespondenceAddCity.Properties.Caption = "Correspondence City Code"
        Me.rwCCMCorrespondenceAddCity.Properties.FieldName = "CorresponCity"
        '
        'rwCCMCorrespondenceAddState
        '
        Me.rwCCMCorrespondenceAddState.Name = "rwCCMCorrespondenceAddState"
        Me.rwCCMCorrespondenceAddState.Properties.Caption = "Correspondence State Code"
        Me.rwCCMCorrespondenceAddState.Properties.FieldName = "State"
        Me.rwCCMCorrespondenceAddState.Visible = False
        '
        'rwCCMCorrespondenceAddCountry
        '
        Me.rwCCMCorrespondenceAddCountry.Name = "rwCCMCorrespondenceAddCountry"
        Me.rwCCMCorrespondenceAddCountry.Properties.Caption = "Correspondence Country"
        Me.rwCCMCorrespondenceAddCountry.Properties.FieldName = "CorresponCountry"
        '
        'rwCCMCorrespondencePincode
        '
        Me.rwCCMCorrespondencePincode.Name = "rwCCMCorrespondencePincode"
        Me.rwCCMCorrespondencePincode.Properties.Caption = "Correspondence Pin code"
        Me.rwCCMCorrespondencePincode.Properties.FieldName = "CorresponPin"
        '
        'contactDetailsRow
        '
        Me.contactDetailsRow.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.contactDetailsRow.Appearance.Options.UseFont = True
        Me.contactDetailsRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwCCMResTelephoneSTD, Me.rwCCMResTelephoneNo, Me.rwCCMOfficeTelephoneSTD, Me.rwCCMOfficeTelephone, Me.rwCCMMobileISD, Me.rwCCMMobile, Me.rwCCMFaxSTD, Me.rwCCMFaxNo, Me.rwCCMEmailId})
        Me.contactDetailsRow.Name = "contactDetailsRow"
        Me.contactDetailsRow.Properties.Caption = "Contact Details"
        '
        'rwCCMResTelephoneSTD
        '
        Me.rwCCMResTelephoneSTD.Name = "rwCCMResTelephoneSTD"
        Me.rwCCMResTelephoneSTD.Properties.Caption = "Res. Tel. No. (STD)"
        Me.rwCCMResTelephoneSTD.Properties.FieldName = "ResidenceTeleSTD"
        '
        'rwCCMResTelephoneNo
        '
        Me.rwCCMResTelephoneNo.Name = "rwCCMResTelephoneNo"
        Me.rwCCMResTelephoneNo.Properties.Caption = "Res. Tel. No."
        Me.rwCCMResTelephoneNo.Properties.FieldName = "ResidenceTele"
        '
        'rwCCMOfficeTelephoneSTD
        '
        Me.rwCCMOfficeTelephoneSTD.Name = "rwCCMOfficeTelephoneSTD"
        Me.rwCCMOfficeTelephoneSTD.Properties.Caption = "Off. Tel. No. (STD)"
        Me.rwCCMOfficeTelephoneSTD.Properties.FieldName = "OfficeTeleSTD"
        '
        'rwCCMOfficeTelephone
        '
        Me.rwCCMOfficeTelephone.Height = 16
        Me.rwCCMOfficeTelephone.Name = "rwCCMOfficeTelephone"
        Me.rwCCMOfficeTelephone.Properties.Caption = "Office Tel. No."
        Me.rwCCMOfficeTelephone.Properties.FieldName = "OfficeTele"
        '
        'rwCCMMobileISD
        '
        Me.rwCCMMobileISD.Name = "rwCCMMobileISD"
        Me.rwCCMMobileISD.Properties.Caption = "Mobile (ISD)"
        Me.rwCCMMobileISD.Properties.FieldName = "MobileISD"
        '
        'rwCCMMobile
        '
        Me.rwCCMMobile.Name = "rwCCMMobile"
        Me.rwCCMMobile.Properties.Caption = "Mobile"
        Me.rwCCMMobile.Properties.FieldName = "Mobile"
        '
        'rwCCMFaxSTD
        '
        Me.rwCCMFaxSTD.Name = "rwCCMFaxSTD"
        Me.rwCCMFaxSTD.Properties.Caption = "FaxSTD"
        Me.rwCCMFaxSTD.Properties.FieldName = "FaxSTD"
        '
        'rwCCMFaxNo
        '
        Me.rwCCMFaxNo.Name = "rwCCMFaxNo"
        Me.rwCCMFaxNo.Properties.Caption = "Fax No."
        Me.rwCCMFaxNo.Properties.FieldName = "Fax"
        '
        'rwCCMEmailId
        '
        Me.rwCCMEmailId.Name = "rwCCMEmailId"
        Me.rwCCMEmailId.Properties.Caption = "Email"
        Me.rwCCMEmailId.Properties.FieldName = "Email"
        '
        'otherDetailsRow
        '
        Me.otherDetailsRow.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.otherDetailsRow.Appearance.Options.UseFont = True
        Me.otherDetailsRow.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.rwCCMDeclarationDate, Me.rwCCMPlaceOfDeclaration, Me.rwCCMDateOfKycVerification, Me.rwCCMTypeOfDocument, Me.rwCCMIPVName, Me.rwCCMIPVDesignation, Me.rwCCMIPVBranch, Me.rwCCMIPVEmpCode})
        Me.otherDetailsRow.Name = "otherDetailsRow"
        Me.otherDetailsRow.Properties.Caption = "Other Details"
        '
        'rwCCMDeclarationDate
        '
        Me.rwCCMDeclarationDate.Name = "rwCCMDeclarationDate"
        Me.rwCCMDeclarationDate.Properties.Caption = "Declaration Date"
        Me.rwCCMDeclarationDate.Properties.FieldName = "DeclarationDate"
        '
        'rwCCMPlaceOfDeclaration
        '
        Me.rwCCMPlaceOfDeclaration.Name = "rwCCMPlaceOfDeclaration"
        Me.rwCCMPlaceOfDeclaration.Properties.Caption = "Place Of Declaration"
        Me.rwCCMPlaceOfDeclaration.Properties.FieldName = "DeclarationPlace"
        '
        'rwCCMDateOfKycVerification
        '
        Me.rwCCMDateOfKycVerification.Name = "rwCCMDateOfKycVerification"
        Me.rwCCMDateOfKycVerification.Properties.Caption = "Date of KYC Verification"
        Me.rwCCMDateOfKycVerification.Properties.FieldName = "KYCDate"
        '
        'rwCCMTypeOfDocument
        '
        Me.rwCCMTypeOfDocument.Height = 16
        Me.rwCCMTypeOfDocument.Name = "rwCCMTypeOfDocument"
        Me.rwCCMTypeOfDocument.Properties.Caption = "Type Of Document"
        Me.rwCCMTypeOfDocument.Properties.FieldName = "IDTypeDocSubmitted"
        '
        'rwCCMIPVName
        '
        Me.rwCCMIPVName.Name = "rwCCMIPVName"
        Me.rwCCMIPVName.Properties.Caption = "IPV Name"
        Me.rwCCMIPVName.Properties.FieldName = "VerifierName"
        '
        'rwCCMIPVDesignation
        '
        Me.rwCCMIPVDesignation.Name = "rwCCMIPVDesignation"
        Me.rwCCMIPVDesignation.Properties.Caption = "IPV Designation"
        Me.rwCCMIPVDesignation.Properties.FieldName = "Designation"
        '
        'rwCCMIPVBranch
        '
        Me.rwCCMIPVBranch.Name = "rwCCMIPVBranch"
        Me.rwCCMIPVBranch.Properties.Caption = "IPV Branch"
        Me.rwCCMIPVBranch.Properties.FieldName = "Branch"
        '
        'rwCCMIPVEmpCode
        '
        Me.rwCCMIPVEmpCode.Name = "rwCCMIPVEmpCode"
        Me.rwCCMIPVEmpCode.Properties.Caption = "IPV Emp. Code"
        Me.rwCCMIPVEmpCode.Properties.FieldName = "EMPCode"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblCCM)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(617, 55)
        Me.PanelControl1.TabIndex = 8
        '
        'lblCCM
        '
        Me.lblCCM.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCCM.Appearance.Options.UseFont = True
        Me.lblCCM.Location = New System.Drawing.Point(30, 4)
        Me.lblCCM.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblCCM.Name = "lblCCM"
        Me.lblCCM.Size = New System.Drawing.Size(90, 16)
        Me.lblCCM.TabIndex = 0
        Me.lblCCM.Text = "CKYC File"
        '
        'VgrKYCDetails
        '
        Me.VgrKYCDetails.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.VgrKYCDetails.Appearance.FocusedRow.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrKYCDetails.Appearance.FocusedRow.Options.UseBackColor = True
        Me.VgrKYCDetails.Appearance.FocusedRow.Options.UseFont = True
        Me.VgrKYCDetails.Appearance.RowHeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrKYCDetails.Appearance.RowHeaderPanel.Options.UseFont = True
        Me.VgrKYCDetails.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.VgrKYCDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VgrKYCDetails.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VgrKYCDetails.Location = New System.Drawing.Point(0, 57)
        Me.VgrKYCDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.VgrKYCDetails.Name = "VgrKYCDetails"
        Me.VgrKYCDetails.OptionsMenu.EnableContextMenu = False
        Me.VgrKYCDetails.RecordWidth = 196
        Me.VgrKYCDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.VgrKYCDetails.RowHeaderWidth = 182
        Me.VgrKYCDetails.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow1, Me.CategoryRow1, Me.CategoryRow2, Me.CategoryRow3, Me.CategoryRow4, Me.CategoryRow5})
        Me.VgrKYCDetails.Size = New System.Drawing.Size(629, 443)
        Me.VgrKYCDetails.TabIndex = 10
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepositoryItemCheckEdit1.Appearance.Options.UseFont = True
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Select"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
        Me.RepositoryItemCheckEdit1.ValueGrayed = False
        '
        'EditorRow1
        '
        Me.EditorRow1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditorRow1.Appearance.Options.UseFont = True
        Me.EditorRow1.Appearance.Options.UseTextOptions = True
        Me.EditorRow1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.EditorRow1.Height = 18
        Me.EditorRow1.Name = "EditorRow1"
        Me.EditorRow1.Properties.Caption = "select"
        Me.EditorRow1.Properties.FieldName = "select"
        Me.EditorRow1.Properties.RowEdit = Me.RepositoryItemCheckEdit1
        Me.EditorRow1.Visible = False
        '
        'CategoryRow1
        '
        Me.CategoryRow1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryRow1.Appearance.Options.UseFont = True
        Me.CategoryRow1.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow2, Me.EditorRow3, Me.EditorRow4, Me.EditorRow5})
        Me.CategoryRow1.Height = 18
        Me.CategoryRow1.Name = "CategoryRow1"
        Me.CategoryRow1.Properties.Caption = "JSON File"
        '
        'EditorRow2
        '
        Me.EditorRow2.Name = "EditorRow2"
        Me.EditorRow2.Properties.Caption = "Client Code"
        Me.EditorRow2.Properties.FieldName = "client_code"
        '
        'EditorRow3
        '
        Me.EditorRow3.Name = "EditorRow3"
        Me.EditorRow3.Properties.Caption = "CKYC Reference No"
        Me.EditorRow3.Properties.FieldName = "constitution_type"
        '
        'EditorRow4
        '
        Me.EditorRow4.Name = "EditorRow4"
        Me.EditorRow4.Properties.Caption = "Constitution Type"
        Me.EditorRow4.Properties.FieldName = "constitutionType"
        '
        'EditorRow5
        '
        Me.EditorRow5.Name = "EditorRow5"
        Me.EditorRow5.Properties.Caption = "Account Holder Type"
        Me.EditorRow5.Properties.FieldName = "accountHolderType"
        '
        'CategoryRow2
        '
        Me.CategoryRow2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow2.Appearance.Options.UseFont = True
        Me.CategoryRow2.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow6, Me.EditorRow7, Me.EditorRow8, Me.EditorRow9, Me.EditorRow10, Me.EditorRow11, Me.EditorRow12, Me.EditorRow13, Me.EditorRow14, Me.EditorRow15, Me.EditorRow16, Me.EditorRow17, Me.EditorRow18, Me.EditorRow19, Me.EditorRow20, Me.EditorRow21, Me.EditorRow22, Me.EditorRow23, Me.EditorRow24, Me.EditorRow25})
        Me.CategoryRow2.Height = 18
        Me.CategoryRow2.Name = "CategoryRow2"
        Me.CategoryRow2.Properties.Caption = "Contact Detail"
        '
        'EditorRow6
        '
        Me.EditorRow6.Height = 16
        Me.EditorRow6.Name = "EditorRow6"
        Me.EditorRow6.Properties.Caption = "Applicant Prefix"
        Me.EditorRow6.Properties.FieldName = "ApplicantPrefix"
        '
        'EditorRow7
        '
        Me.EditorRow7.Name = "EditorRow7"
        Me.EditorRow7.Properties.Caption = "Applicant First Name"
        Me.EditorRow7.Properties.FieldName = "ApplicantFirstName"
        '
        'EditorRow8
        '
        Me.EditorRow8.Name = "EditorRow8"
        Me.EditorRow8.Properties.Caption = "Applicant Middle Name"
        Me.EditorRow8.Properties.FieldName = "ApplicantMiddleName"
        '
        'EditorRow9
        '
        Me.EditorRow9.Name = "EditorRow9"
        Me.EditorRow9.Properties.Caption = "Applicant Last Name"
        Me.EditorRow9.Properties.FieldName = "ApplicantLastName"
        '
        'EditorRow10
        '
        Me.EditorRow10.Height = 16
        Me.EditorRow10.Name = "EditorRow10"
        Me.EditorRow10.Properties.Caption = "Applicant Name"
        Me.EditorRow10.Properties.FieldName = "ApplicantName"
        '
        'EditorRow11
        '
        Me.EditorRow11.Name = "EditorRow11"
        Me.EditorRow11.Properties.Caption = "Applicant Maiden Name Prefix"
        Me.EditorRow11.Properties.FieldName = "ApplicantMaidenNamePrefix"
        '
        'EditorRow12
        '
        Me.EditorRow12.Name = "EditorRow12"
        Me.EditorRow12.Properties.Caption = "Applicant Maiden Name"
        Me.EditorRow12.Properties.FieldName = "ApplicantMaidenName"
        '
        'EditorRow13
        '
        Me.EditorRow13.Height = 15
        Me.EditorRow13.Name = "EditorRow13"
        Me.EditorRow13.Properties.Caption = "Spouse Fa. Flag"
        Me.EditorRow13.Properties.FieldName = "Prefix"
        '
        'EditorRow14
        '
        Me.EditorRow14.Name = "EditorRow14"
        Me.EditorRow14.Properties.Caption = "Father/Spouse Prefix"
        Me.EditorRow14.Properties.FieldName = "Prefix"
        '
        'EditorRow15
        '
        Me.EditorRow15.Name = "EditorRow15"
        Me.EditorRow15.Properties.Caption = "Father/Spouse Name"
        Me.EditorRow15.Properties.FieldName = "MotherName"
        '
        'EditorRow16
        '
        Me.EditorRow16.Name = "EditorRow16"
        Me.EditorRow16.Properties.Caption = "Mother Name"
        Me.EditorRow16.Properties.FieldName = "MotherName"
        '
        'EditorRow17
        '
        Me.EditorRow17.Name = "EditorRow17"
        Me.EditorRow17.Properties.Caption = "Gender"
        Me.EditorRow17.Properties.FieldName = "Gender"
        '
        'EditorRow18
        '
        Me.EditorRow18.Name = "EditorRow18"
        Me.EditorRow18.Properties.Caption = "Marital Status"
        Me.EditorRow18.Properties.FieldName = "MaritalStatus"
        '
        'EditorRow19
        '
        Me.EditorRow19.Name = "EditorRow19"
        Me.EditorRow19.Properties.Caption = "Nationality"
        Me.EditorRow19.Properties.FieldName = "Nationality"
        '
        'EditorRow20
        '
        Me.EditorRow20.Height = 16
        Me.EditorRow20.Name = "EditorRow20"
        Me.EditorRow20.Properties.Caption = "DOB"
        Me.EditorRow20.Properties.FieldName = "DOB"
        '
        'EditorRow21
        '
        Me.EditorRow21.Name = "EditorRow21"
        Me.EditorRow21.Properties.Caption = "Occupation"
        Me.EditorRow21.Properties.FieldName = "Occupation"
        '
        'EditorRow22
        '
        Me.EditorRow22.Name = "EditorRow22"
        Me.EditorRow22.Properties.Caption = "Residential Status"
        Me.EditorRow22.Properties.FieldName = "ResidentialStatus"
        '
        'EditorRow23
        '
        Me.EditorRow23.Name = "EditorRow23"
        Me.EditorRow23.Properties.Caption = "Tax Id No"
        Me.EditorRow23.Properties.FieldName = "TaxIdNumber"
        '
        'EditorRow24
        '
        Me.EditorRow24.Name = "EditorRow24"
        Me.EditorRow24.Properties.Caption = "Country Of Birth"
        Me.EditorRow24.Properties.FieldName = "CountryBirth"
        '
        'EditorRow25
        '
        Me.EditorRow25.Name = "EditorRow25"
        Me.EditorRow25.Properties.Caption = "Place Of Birth"
        Me.EditorRow25.Properties.FieldName = "PlaceBirth"
        '
        'CategoryRow3
        '
        Me.CategoryRow3.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow3.Appearance.Options.UseFont = True
        Me.CategoryRow3.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow26, Me.EditorRow27, Me.EditorRow28, Me.EditorRow29, Me.EditorRow30, Me.EditorRow31, Me.EditorRow32, Me.EditorRow33, Me.EditorRow34, Me.EditorRow35, Me.EditorRow36, Me.EditorRow37, Me.EditorRow38, Me.EditorRow39, Me.EditorRow40})
        Me.CategoryRow3.Name = "CategoryRow3"
        Me.CategoryRow3.Properties.Caption = "Address"
        '
        'EditorRow26
        '
        Me.EditorRow26.Name = "EditorRow26"
        Me.EditorRow26.Properties.Caption = "Permanent Address Type"
        Me.EditorRow26.Properties.FieldName = "PermanentAddressType"
        '
        'EditorRow27
        '
        Me.EditorRow27.Name = "EditorRow27"
        Me.EditorRow27.Properties.Caption = "Permanent Address Line1"
        Me.EditorRow27.Properties.FieldName = "PermanentAddress1"
        '
        'EditorRow28
        '
        Me.EditorRow28.Name = "EditorRow28"
        Me.EditorRow28.Properties.Caption = "Permanent Address Line2"
        Me.EditorRow28.Properties.FieldName = "PermanentAddress2"
        '
        'EditorRow29
        '
        Me.EditorRow29.Name = "EditorRow29"
        Me.EditorRow29.Properties.Caption = "Permanent Address Line3"
        Me.EditorRow29.Properties.FieldName = "PermanentAddress3"
        '
        'EditorRow30
        '
        Me.EditorRow30.Name = "EditorRow30"
        Me.EditorRow30.Properties.Caption = "Permanent City Code"
        Me.EditorRow30.Properties.FieldName = "PermanentCity"
        '
        'EditorRow31
        '
        Me.EditorRow31.Name = "EditorRow31"
        Me.EditorRow31.Properties.Caption = "Permanent State Code"
        Me.EditorRow31.Properties.FieldName = "PermanentState"
        '
        'EditorRow32
        '
        Me.EditorRow32.Height = 16
        Me.EditorRow32.Name = "EditorRow32"
        Me.EditorRow32.Properties.Caption = "Permanent Country"
        Me.EditorRow32.Properties.FieldName = "PermanentCountry"
        '
        'EditorRow33
        '
        Me.EditorRow33.Name = "EditorRow33"
        Me.EditorRow33.Properties.Caption = "Permanent Pin Code"
        Me.EditorRow33.Properties.FieldName = "PermanentPin"
        '
        'EditorRow34
        '
        Me.EditorRow34.Name = "EditorRow34"
        Me.EditorRow34.Properties.Caption = "Correspondence Address Line 1"
        Me.EditorRow34.Properties.FieldName = "CorresponAddress1"
        '
        'EditorRow35
        '
        Me.EditorRow35.Name = "EditorRow35"
        Me.EditorRow35.Properties.Caption = "Correspondence Address Line 2"
        Me.EditorRow35.Properties.FieldName = "CorresponAddress2"
        '
        'EditorRow36
        '
        Me.EditorRow36.Name = "EditorRow36"
        Me.EditorRow36.Properties.Caption = "Correspondence Address Line 3"
        Me.EditorRow36.Properties.FieldName = "CorresponAddress3"
        '
        'EditorRow37
        '
        Me.EditorRow37.Name = "EditorRow37"
        Me.EditorRow37.Properties.Caption = "Correspondence City Code"
        Me.EditorRow37.Properties.FieldName = "CorresponCity"
        '
        'EditorRow38
        '
        Me.EditorRow38.Name = "EditorRow38"
        Me.EditorRow38.Properties.Caption = "Correspondence State Code"
        Me.EditorRow38.Properties.FieldName = "State"
        Me.EditorRow38.Visible = False
        '
        'EditorRow39
        '
        Me.EditorRow39.Name = "EditorRow39"
        Me.EditorRow39.Properties.Caption = "Correspondence Country"
        Me.EditorRow39.Properties.FieldName = "CorresponCountry"
        '
        'EditorRow40
        '
        Me.EditorRow40.Name = "EditorRow40"
        Me.EditorRow40.Properties.Caption = "Correspondence Pin code"
        Me.EditorRow40.Properties.FieldName = "CorresponPin"
        '
        'CategoryRow4
        '
        Me.CategoryRow4.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow4.Appearance.Options.UseFont = True
        Me.CategoryRow4.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow41, Me.EditorRow42, Me.EditorRow43, Me.EditorRow44, Me.EditorRow45, Me.EditorRow46, Me.EditorRow47, Me.EditorRow48, Me.EditorRow49})
        Me.CategoryRow4.Name = "CategoryRow4"
        Me.CategoryRow4.Properties.Caption = "Contact Details"
        '
        'EditorRow41
        '
        Me.EditorRow41.Name = "EditorRow41"
        Me.EditorRow41.Properties.Caption = "Res. Tel. No. (STD)"
        Me.EditorRow41.Properties.FieldName = "ResidenceTeleSTD"
        '
        'EditorRow42
        '
        Me.EditorRow42.Name = "EditorRow42"
        Me.EditorRow42.Properties.Caption = "Res. Tel. No."
        Me.EditorRow42.Properties.FieldName = "ResidenceTele"
        '
        'EditorRow43
        '
        Me.EditorRow43.Name = "EditorRow43"
        Me.EditorRow43.Properties.Caption = "Off. Tel. No. (STD)"
        Me.EditorRow43.Properties.FieldName = "OfficeTeleSTD"
        '
        'EditorRow44
        '
        Me.EditorRow44.Height = 16
        Me.EditorRow44.Name = "EditorRow44"
        Me.EditorRow44.Properties.Caption = "Office Tel. No."
        Me.EditorRow44.Properties.FieldName = "OfficeTele"
        '
        'EditorRow45
        '
        Me.EditorRow45.Name = "EditorRow45"
        Me.EditorRow45.Properties.Caption = "Mobile (ISD)"
        Me.EditorRow45.Properties.FieldName = "MobileISD"
        '
        'EditorRow46
        '
        Me.EditorRow46.Name = "EditorRow46"
        Me.EditorRow46.Properties.Caption = "Mobile"
        Me.EditorRow46.Properties.FieldName = "Mobile"
        '
        'EditorRow47
        '
        Me.EditorRow47.Name = "EditorRow47"
        Me.EditorRow47.Properties.Caption = "FaxSTD"
        Me.EditorRow47.Properties.FieldName = "FaxSTD"
        '
        'EditorRow48
        '
        Me.EditorRow48.Name = "EditorRow48"
        Me.EditorRow48.Properties.Caption = "Fax No."
        Me.EditorRow48.Properties.FieldName = "Fax"
        '
        'EditorRow49
        '
        Me.EditorRow49.Name = "EditorRow49"
        Me.EditorRow49.Properties.Caption = "Email"
        Me.EditorRow49.Properties.FieldName = "Email"
        '
        'CategoryRow5
        '
        Me.CategoryRow5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CategoryRow5.Appearance.Options.UseFont = True
        Me.CategoryRow5.ChildRows.AddRange(New DevExpress.XtraVerticalGrid.Rows.BaseRow() {Me.EditorRow50, Me.EditorRow51, Me.EditorRow52, Me.EditorRow53, Me.EditorRow54, Me.EditorRow55, Me.EditorRow56, Me.EditorRow57})
        Me.CategoryRow5.Name = "CategoryRow5"
        Me.CategoryRow5.Properties.Caption = "Other Details"
        '
        'EditorRow50
        '
        Me.EditorRow50.Name = "EditorRow50"
        Me.EditorRow50.Properties.Caption = "Declaration Date"
        Me.EditorRow50.Properties.FieldName = "DeclarationDate"
        '
        'EditorRow51
        '
        Me.EditorRow51.Name = "EditorRow51"
        Me.EditorRow51.Properties.Caption = "Place Of Declaration"
        Me.EditorRow51.Properties.FieldName = "DeclarationPlace"
        '
        'EditorRow52
        '
        Me.EditorRow52.Name = "EditorRow52"
        Me.EditorRow52.Properties.Caption = "Date of KYC Verification"
        Me.EditorRow52.Properties.FieldName = "KYCDate"
        '
        'EditorRow53
        '
        Me.EditorRow53.Height = 16
        Me.EditorRow53.Name = "EditorRow53"
        Me.EditorRow53.Properties.Caption = "Type Of Document"
        Me.EditorRow53.Properties.FieldName = "IDTypeDocSubmitted"
        '
        'EditorRow54
        '
        Me.EditorRow54.Name = "EditorRow54"
        Me.EditorRow54.Properties.Caption = "IPV Name"
        Me.EditorRow54.Properties.FieldName = "VerifierName"
        '
        'EditorRow55
        '
        Me.EditorRow55.Name = "EditorRow55"
        Me.EditorRow55.Properties.Caption = "IPV Designation"
        Me.EditorRow55.Properties.FieldName = "Designation"
        '
        'EditorRow56
        '
        Me.EditorRow56.Name = "EditorRow56"
        Me.EditorRow56.Properties.Caption = "IPV Branch"
        Me.EditorRow56.Properties.FieldName = "Branch"
        '
        'EditorRow57
        '
        Me.EditorRow57.Name = "EditorRow57"
        Me.EditorRow57.Properties.Caption = "IPV Emp. Code"
        Me.EditorRow57.Properties.FieldName = "EMPCode"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.pnlCmd)
        Me.PanelControl2.Controls.Add(Me.lblLD)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(629, 57)
        Me.PanelControl2.TabIndex = 9
        '
        'pnlCmd
        '
        Me.pnlCmd.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlCmd.Controls.Add(Me.cmdRefresh)
        Me.pnlCmd.Controls.Add(Me.cmdExit)
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.Location = New System.Drawing.Point(552, 2)
        Me.pnlCmd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(75, 53)
        Me.pnlCmd.TabIndex = 10
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(9, 11)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(27, 24)
        Me.cmdRefresh.TabIndex = 0
        Me.cmdRefresh.Text = "&R"
        Me.cmdRefresh.ToolTip = "Refresh"
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(42, 11)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(27, 24)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "E"
        Me.cmdExit.ToolTip = "Exit"
        '
        'lblLD
        '
        Me.lblLD.Appearance.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLD.Appearance.Options.UseFont = True
        Me.lblLD.Location = New System.Drawing.Point(33, 3)
        Me.lblLD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblLD.Name = "lblLD"
        Me.lblLD.Size = New System.Drawing.Size(87, 16)
        Me.lblLD.TabIndex = 1
        Me.lblLD.Text = "LD File Data"
        '
        'frmViewCkycReconcileData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1251, 500)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "frmViewCkycReconcileData"
        Me.Text = "Reconcile Data"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.VgrCCMDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.VgrKYCDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCmd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
