Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Partial Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents stccCheckController As DevExpress.XtraEditors.StyleController
    Private components As System.ComponentModel.IContainer
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgMasterPOAAssignment As ImageCollection
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ctxtStatusBarText As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmbMappingFlag As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbPOATypeFlag As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrConPOACMdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwPOACMdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grpPersonalDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpContactDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtTeleNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtFaxNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFaxNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCountry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leStatename As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtLastName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMiddleName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtFirstName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFirstName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSuffix As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leTitle As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtSuffix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GrpPOADetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkConfWaived As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ntxtNoofSignatures As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPANExemption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPANExemptioncode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblNumberofSign As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMasterPOAID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leSubStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblSubStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leOccupation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblOccupation As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblMasterPOAId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPANNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblPanNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUniqueIntRef As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leStatement As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblStatement As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leDP As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblDP As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtUniqueRef As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grpPOASignature As DevExpress.XtraEditors.GroupControl
    Friend WithEvents picMasterpoasign As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents grpNumberofSignatures As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConNumofSignatures As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVWNumofSignatures As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CPOAINTERNALREFID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CMASTERPOAID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NSIGNATURENUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CSTATUSFLAG As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NSCAN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grpListofAuthSignatures As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConAuthSign As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAuthSign As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NASNUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CASNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMasterPOA))
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgMasterPOAAssignment = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.ctxtStatusBarText = New DevExpress.XtraBars.BarStaticItem()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.cmbMappingFlag = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbPOATypeFlag = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.GrConPOACMdetails = New DevExpress.XtraGrid.GridControl()
        Me.GrVwPOACMdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpPersonalDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.grpContactDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtTeleNumber = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtEmailID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtFaxNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblFaxNumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.lblCountry = New DevExpress.XtraEditors.LabelControl()
        Me.lbl = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCity = New DevExpress.XtraEditors.TextEdit()
        Me.leStatename = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtLastName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMiddleName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtFirstName = New DevExpress.XtraEditors.TextEdit()
        Me.lblFirstName = New DevExpress.XtraEditors.LabelControl()
        Me.lblSuffix = New DevExpress.XtraEditors.LabelControl()
        Me.leTitle = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSuffix = New DevExpress.XtraEditors.TextEdit()
        Me.GrpPOADetails = New DevExpress.XtraEditors.GroupControl()
        Me.chkConfWaived = New DevExpress.XtraEditors.CheckEdit()
        Me.ntxtNoofSignatures = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPANExemption = New DevExpress.XtraEditors.TextEdit()
        Me.lblPANExemptioncode = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumberofSign = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMasterPOAID = New DevExpress.XtraEditors.TextEdit()
        Me.leSubStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblSubStatus = New DevExpress.XtraEditors.LabelControl()
        Me.leOccupation = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblOccupation = New DevExpress.XtraEditors.LabelControl()
        Me.lblMasterPOAId = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPANNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblPanNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblUniqueIntRef = New DevExpress.XtraEditors.LabelControl()
        Me.leStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl()
        Me.leStatement = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblStatement = New DevExpress.XtraEditors.LabelControl()
        Me.leDP = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblDP = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtUniqueRef = New DevExpress.XtraEditors.TextEdit()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.grpPOASignature = New DevExpress.XtraEditors.GroupControl()
        Me.picMasterpoasign = New DevExpress.XtraEditors.PictureEdit()
        Me.grpNumberofSignatures = New DevExpress.XtraEditors.GroupControl()
        Me.grConNumofSignatures = New DevExpress.XtraGrid.GridControl()
        Me.grVWNumofSignatures = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CPOAINTERNALREFID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CMASTERPOAID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NSIGNATURENUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSTATUSFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NSCAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpListofAuthSignatures = New DevExpress.XtraEditors.GroupControl()
        Me.grConAuthSign = New DevExpress.XtraGrid.GridControl()
        Me.grVwAuthSign = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NASNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CASNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMasterPOAAssignment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.cmbMappingFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPOATypeFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConPOACMdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwPOACMdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpPersonalDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPersonalDetails.SuspendLayout()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpContactDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpContactDetails.SuspendLayout()
        CType(Me.ctxtTeleNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStatename.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLastName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMiddleName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFirstName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSuffix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpPOADetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpPOADetails.SuspendLayout()
        CType(Me.chkConfWaived.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtNoofSignatures.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPANExemption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMasterPOAID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leSubStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPANNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStatement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUniqueRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.grpPOASignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPOASignature.SuspendLayout()
        CType(Me.picMasterpoasign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpNumberofSignatures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNumberofSignatures.SuspendLayout()
        CType(Me.grConNumofSignatures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVWNumofSignatures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpListofAuthSignatures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpListofAuthSignatures.SuspendLayout()
        CType(Me.grConAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.Appearance.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(665, 0)
        Me.DNFillDisplay.Name = ""
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 25)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 226
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = ""
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'imgMasterPOAAssignment
        '
        Me.imgMasterPOAAssignment.ImageStream = CType(resources.GetObject(""), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgMasterPOAAssignment.Images.SetKeyName(0, "")
        Me.imgMasterPOAAssignment.Images.SetKeyName(1, "")
        Me.imgMasterPOAAssignment.Images.SetKeyName(2, "")
        Me.imgMasterPOAAssignment.Images.SetKeyName(3, "")
        Me.imgMasterPOAAssignment.Images.SetKeyName(4, "")
        Me.imgMasterPOAAssignment.Images.SetKeyName(5, "")
        Me.imgMasterPOAAssignment.Images.SetKeyName(6, "")
        Me.imgMasterPOAAssignment.Images.SetKeyName(7, "")
        Me.imgMasterPOAAssignment.Images.SetKeyName(8, "")
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.ctxtStatusBarText})
        Me.brMainMenu.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = ""
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Top
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = ""
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(872, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 496)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(872, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 467)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(872, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 467)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject(""), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "")
        Me.ImageCollectionNew.Images.SetKeyName(1, "")
        Me.ImageCollectionNew.Images.SetKeyName(2, "")
        Me.ImageCollectionNew.Images.SetKeyName(3, "")
        Me.ImageCollectionNew.Images.SetKeyName(4, "")
        Me.ImageCollectionNew.Images.SetKeyName(5, "")
        Me.ImageCollectionNew.Images.SetKeyName(6, "")
        Me.ImageCollectionNew.Images.SetKeyName(7, "")
        Me.ImageCollectionNew.InsertGalleryImage("", "", DevExpress.Images.ImageResourceCache.Default.GetImage(""), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "")
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = ""
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = ""
        '
        'ctxtStatusBarText
        '
        Me.ctxtStatusBarText.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.ctxtStatusBarText.Caption = ""
        Me.ctxtStatusBarText.Id = 1
        Me.ctxtStatusBarText.Name = ""
        Me.ctxtStatusBarText.Size = New System.Drawing.Size(32, 0)
        Me.ctxtStatusBarText.Width = 32
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Appearance.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.Header.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 29)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabControl1.Name = ""
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(872, 467)
        Me.XtraTabControl1.TabIndex = 227
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.GroupControl2)
        Me.XtraTabPage1.Controls.Add(Me.grpPersonalDetails)
        Me.XtraTabPage1.Controls.Add(Me.GrpPOADetails)
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage1.Name = ""
        Me.XtraTabPage1.Size = New System.Drawing.Size(866, 438)
        Me.XtraTabPage1.Text = ""
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.cmbMappingFlag)
        Me.GroupControl2.Controls.Add(Me.cmbPOATypeFlag)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.GrConPOACMdetails)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(444, 104)
        Me.GroupControl2.Name = ""
        Me.GroupControl2.Size = New System.Drawing.Size(422, 334)
        Me.GroupControl2.TabIndex = 10
        Me.GroupControl2.Text = ""
        '
        'cmbMappingFlag
        '
        Me.cmbMappingFlag.Location = New System.Drawing.Point(274, 25)
        Me.cmbMappingFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbMappingFlag.MenuManager = Me.brMainMenu
        Me.cmbMappingFlag.Name = ""
        Me.cmbMappingFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMappingFlag.Properties.Items.AddRange(New Object() {"", "", ""})
        Me.cmbMappingFlag.Size = New System.Drawing.Size(135, 22)
        Me.cmbMappingFlag.StyleController = Me.stccTextController
        Me.cmbMappingFlag.TabIndex = 258
        '
        'cmbPOATypeFlag
        '
        Me.cmbPOATypeFlag.Location = New System.Drawing.Point(105, 25)
        Me.cmbPOATypeFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPOATypeFlag.MenuManager = Me.brMainMenu
        Me.cmbPOATypeFlag.Name = ""
        Me.cmbPOATypeFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPOATypeFlag.Properties.Items.AddRange(New Object() {"", "", ""})
        Me.cmbPOATypeFlag.Size = New System.Drawing.Size(115, 22)
        Me.cmbPOATypeFlag.StyleController = Me.stccTextController
        Me.cmbPOATypeFlag.TabIndex = 257
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(233, 28)
        Me.LabelControl2.Name = ""
        Me.LabelControl2.Size = New System.Drawing.Size(25, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 256
        Me.LabelControl2.Text = ""
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl1.Name = ""
        Me.LabelControl1.Size = New System.Drawing.Size(86, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 254
        Me.LabelControl1.Text = ""
        '
        'GrConPOACMdetails
        '
        Me.GrConPOACMdetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GrConPOACMdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConPOACMdetails.Location = New System.Drawing.Point(2, 54)
        Me.GrConPOACMdetails.MainView = Me.GrVwPOACMdetails
        Me.GrConPOACMdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConPOACMdetails.MenuManager = Me.brMainMenu
        Me.GrConPOACMdetails.Name = ""
        Me.GrConPOACMdetails.Size = New System.Drawing.Size(418, 278)
        Me.GrConPOACMdetails.TabIndex = 1
        Me.GrConPOACMdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwPOACMdetails})
        '
        'GrVwPOACMdetails
        '
        Me.GrVwPOACMdetails.GridControl = Me.GrConPOACMdetails
        Me.GrVwPOACMdetails.Name = ""
        Me.GrVwPOACMdetails.OptionsView.ShowGroupPanel = False
        Me.GrVwPOACMdetails.OptionsView.ShowIndicator = False
        Me.GrVwPOACMdetails.OptionsView.ShowViewCaption = True
        Me.GrVwPOACMdetails.ViewCaption = ""
        '
        'grpPersonalDetails
        '
        Me.grpPersonalDetails.Appearance.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPersonalDetails.Appearance.Options.UseFont = True
        Me.grpPersonalDetails.AppearanceCaption.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPersonalDetails.AppearanceCaption.Options.UseFont = True
        Me.grpPersonalDetails.Controls.Add(Me.ctxtPinCode)
        Me.grpPersonalDetails.Controls.Add(Me.grpContactDetails)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtCountry)
        Me.grpPersonalDetails.Controls.Add(Me.lblCountry)
        Me.grpPersonalDetails.Controls.Add(Me.lbl)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl12)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtCity)
        Me.grpPersonalDetails.Controls.Add(Me.leStatename)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl11)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtAddress3)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtAddress2)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtAddress1)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl8)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtLastName)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl7)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtMiddleName)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl4)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtFirstName)
        Me.grpPersonalDetails.Controls.Add(Me.lblFirstName)
        Me.grpPersonalDetails.Controls.Add(Me.lblSuffix)
        Me.grpPersonalDetails.Controls.Add(Me.leTitle)
        Me.grpPersonalDetails.Controls.Add(Me.lblTitle)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtSuffix)
        Me.grpPersonalDetails.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpPersonalDetails.Location = New System.Drawing.Point(0, 104)
        Me.grpPersonalDetails.Name = ""
        Me.grpPersonalDetails.Size = New System.Drawing.Size(444, 334)
        Me.grpPersonalDetails.TabIndex = 7
        Me.grpPersonalDetails.Text = ""
        '
        'ctxtPinCode
        '
        Me.ctxtPinCode.EnterMoveNextControl = True
        Me.ctxtPinCode.Location = New System.Drawing.Point(96, 223)
        Me.ctxtPinCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtPinCode.Name = ""
        Me.ctxtPinCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.Mask.EditMask = ""
        Me.ctxtPinCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.Properties.Tag = ""
        Me.ctxtPinCode.Size = New System.Drawing.Size(120, 22)
        Me.ctxtPinCode.StyleController = Me.stccTextController
        Me.ctxtPinCode.TabIndex = 10
        '
        'grpContactDetails
        '
        Me.grpContactDetails.Appearance.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpContactDetails.Appearance.Options.UseFont = True
        Me.grpContactDetails.AppearanceCaption.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpContactDetails.AppearanceCaption.Options.UseFont = True
        Me.grpContactDetails.Controls.Add(Me.ctxtTeleNumber)
        Me.grpContactDetails.Controls.Add(Me.LabelControl13)
        Me.grpContactDetails.Controls.Add(Me.ctxtEmailID)
        Me.grpContactDetails.Controls.Add(Me.LabelControl19)
        Me.grpContactDetails.Controls.Add(Me.ctxtFaxNumber)
        Me.grpContactDetails.Controls.Add(Me.lblFaxNumber)
        Me.grpContactDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpContactDetails.Location = New System.Drawing.Point(2, 253)
        Me.grpContactDetails.Name = ""
        Me.grpContactDetails.Size = New System.Drawing.Size(440, 79)
        Me.grpContactDetails.TabIndex = 8
        Me.grpContactDetails.Text = ""
        '
        'ctxtTeleNumber
        '
        Me.ctxtTeleNumber.EnterMoveNextControl = True
        Me.ctxtTeleNumber.Location = New System.Drawing.Point(278, 25)
        Me.ctxtTeleNumber.Name = ""
        Me.ctxtTeleNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTeleNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtTeleNumber.Properties.MaxLength = 20
        Me.ctxtTeleNumber.Properties.Tag = ""
        Me.ctxtTeleNumber.Size = New System.Drawing.Size(153, 22)
        Me.ctxtTeleNumber.StyleController = Me.stccTextController
        Me.ctxtTeleNumber.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(221, 28)
        Me.LabelControl13.Name = ""
        Me.LabelControl13.Size = New System.Drawing.Size(47, 16)
        Me.LabelControl13.StyleController = Me.stccLabelController
        Me.LabelControl13.TabIndex = 255
        Me.LabelControl13.Text = ""
        '
        'ctxtEmailID
        '
        Me.ctxtEmailID.EnterMoveNextControl = True
        Me.ctxtEmailID.Location = New System.Drawing.Point(96, 50)
        Me.ctxtEmailID.Name = ""
        Me.ctxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailID.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtEmailID.Properties.MaxLength = 50
        Me.ctxtEmailID.Properties.Tag = ""
        Me.ctxtEmailID.Size = New System.Drawing.Size(335, 22)
        Me.ctxtEmailID.StyleController = Me.stccTextController
        Me.ctxtEmailID.TabIndex = 2
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(9, 53)
        Me.LabelControl19.Name = ""
        Me.LabelControl19.Size = New System.Drawing.Size(51, 16)
        Me.LabelControl19.StyleController = Me.stccLabelController
        Me.LabelControl19.TabIndex = 254
        Me.LabelControl19.Text = ""
        '
        'ctxtFaxNumber
        '
        Me.ctxtFaxNumber.EnterMoveNextControl = True
        Me.ctxtFaxNumber.Location = New System.Drawing.Point(96, 25)
        Me.ctxtFaxNumber.Name = ""
        Me.ctxtFaxNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFaxNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtFaxNumber.Properties.MaxLength = 20
        Me.ctxtFaxNumber.Properties.Tag = ""
        Me.ctxtFaxNumber.Size = New System.Drawing.Size(121, 22)
        Me.ctxtFaxNumber.StyleController = Me.stccTextController
        Me.ctxtFaxNumber.TabIndex = 0
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.Location = New System.Drawing.Point(9, 28)
        Me.lblFaxNumber.Name = ""
        Me.lblFaxNumber.Size = New System.Drawing.Size(73, 16)
        Me.lblFaxNumber.StyleController = Me.stccLabelController
        Me.lblFaxNumber.TabIndex = 252
        Me.lblFaxNumber.Text = ""
        '
        'ctxtCountry
        '
        Me.ctxtCountry.EnterMoveNextControl = True
        Me.ctxtCountry.Location = New System.Drawing.Point(280, 223)
        Me.ctxtCountry.Name = ""
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCountry.Properties.MaxLength = 25
        Me.ctxtCountry.Properties.Tag = ""
        Me.ctxtCountry.Size = New System.Drawing.Size(153, 22)
        Me.ctxtCountry.StyleController = Me.stccTextController
        Me.ctxtCountry.TabIndex = 11
        '
        'lblCountry
        '
        Me.lblCountry.Location = New System.Drawing.Point(220, 226)
        Me.lblCountry.Name = ""
        Me.lblCountry.Size = New System.Drawing.Size(48, 16)
        Me.lblCountry.StyleController = Me.stccLabelController
        Me.lblCountry.TabIndex = 263
        Me.lblCountry.Text = ""
        '
        'lbl
        '
        Me.lbl.Location = New System.Drawing.Point(10, 226)
        Me.lbl.Name = ""
        Me.lbl.Size = New System.Drawing.Size(47, 16)
        Me.lbl.StyleController = Me.stccLabelController
        Me.lbl.TabIndex = 261
        Me.lbl.Text = ""
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(220, 201)
        Me.LabelControl12.Name = ""
        Me.LabelControl12.Size = New System.Drawing.Size(32, 16)
        Me.LabelControl12.StyleController = Me.stccLabelController
        Me.LabelControl12.TabIndex = 260
        Me.LabelControl12.Text = ""
        '
        'ctxtCity
        '
        Me.ctxtCity.EnterMoveNextControl = True
        Me.ctxtCity.Location = New System.Drawing.Point(96, 198)
        Me.ctxtCity.Name = ""
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCity.Properties.MaxLength = 20
        Me.ctxtCity.Properties.Tag = ""
        Me.ctxtCity.Size = New System.Drawing.Size(120, 22)
        Me.ctxtCity.StyleController = Me.stccTextController
        Me.ctxtCity.TabIndex = 8
        '
        'leStatename
        '
        Me.leStatename.EnterMoveNextControl = True
        Me.leStatename.Location = New System.Drawing.Point(280, 198)
        Me.leStatename.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leStatename.Name = ""
        Me.leStatename.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStatename.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATENAME", "Statename", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leStatename.Properties.DisplayMember = "CSTATENAME"
        Me.leStatename.Properties.NullText = ""
        Me.leStatename.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStatename.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStatename.Properties.ValueMember = "CSTATENAME"
        Me.leStatename.Size = New System.Drawing.Size(153, 22)
        Me.leStatename.StyleController = Me.stccTextController
        Me.leStatename.TabIndex = 9
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(10, 201)
        Me.LabelControl11.Name = ""
        Me.LabelControl11.Size = New System.Drawing.Size(24, 16)
        Me.LabelControl11.StyleController = Me.stccLabelController
        Me.LabelControl11.TabIndex = 259
        Me.LabelControl11.Text = ""
        '
        'ctxtAddress3
        '
        Me.ctxtAddress3.EnterMoveNextControl = True
        Me.ctxtAddress3.Location = New System.Drawing.Point(96, 175)
        Me.ctxtAddress3.Name = ""
        Me.ctxtAddress3.Properties.Appearance.Font = New System.Drawing.Font("", 8.25!)
        Me.ctxtAddress3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress3.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress3.Properties.MaxLength = 30
        Me.ctxtAddress3.Properties.Tag = ""
        Me.ctxtAddress3.Size = New System.Drawing.Size(337, 20)
        Me.ctxtAddress3.StyleController = Me.stccTextController
        Me.ctxtAddress3.TabIndex = 7
        '
        'ctxtAddress2
        '
        Me.ctxtAddress2.EnterMoveNextControl = True
        Me.ctxtAddress2.Location = New System.Drawing.Point(96, 150)
        Me.ctxtAddress2.Name = ""
        Me.ctxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress2.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress2.Properties.MaxLength = 30
        Me.ctxtAddress2.Properties.Tag = ""
        Me.ctxtAddress2.Size = New System.Drawing.Size(337, 22)
        Me.ctxtAddress2.StyleController = Me.stccTextController
        Me.ctxtAddress2.TabIndex = 6
        '
        'ctxtAddress1
        '
        Me.ctxtAddress1.EnterMoveNextControl = True
        Me.ctxtAddress1.Location = New System.Drawing.Point(96, 125)
        Me.ctxtAddress1.Name = ""
        Me.ctxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress1.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress1.Properties.MaxLength = 30
        Me.ctxtAddress1.Properties.Tag = ""
        Me.ctxtAddress1.Size = New System.Drawing.Size(337, 22)
        Me.ctxtAddress1.StyleController = Me.stccTextController
        Me.ctxtAddress1.TabIndex = 5
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(10, 128)
        Me.LabelControl8.Name = ""
        Me.LabelControl8.Size = New System.Drawing.Size(48, 16)
        Me.LabelControl8.StyleController = Me.stccLabelController
        Me.LabelControl8.TabIndex = 258
        Me.LabelControl8.Text = ""
        '
        'ctxtLastName
        '
        Me.ctxtLastName.EnterMoveNextControl = True
        Me.ctxtLastName.Location = New System.Drawing.Point(96, 100)
        Me.ctxtLastName.Name = ""
        Me.ctxtLastName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLastName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtLastName.Properties.MaxLength = 20
        Me.ctxtLastName.Size = New System.Drawing.Size(337, 22)
        Me.ctxtLastName.StyleController = Me.stccTextController
        Me.ctxtLastName.TabIndex = 4
        Me.ctxtLastName.Tag = ""
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(10, 103)
        Me.LabelControl7.Name = ""
        Me.LabelControl7.Size = New System.Drawing.Size(65, 16)
        Me.LabelControl7.StyleController = Me.stccLabelController
        Me.LabelControl7.TabIndex = 256
        Me.LabelControl7.Text = ""
        '
        'ctxtMiddleName
        '
        Me.ctxtMiddleName.EnterMoveNextControl = True
        Me.ctxtMiddleName.Location = New System.Drawing.Point(96, 75)
        Me.ctxtMiddleName.Name = ""
        Me.ctxtMiddleName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMiddleName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtMiddleName.Properties.MaxLength = 20
        Me.ctxtMiddleName.Size = New System.Drawing.Size(337, 22)
        Me.ctxtMiddleName.StyleController = Me.stccTextController
        Me.ctxtMiddleName.TabIndex = 3
        Me.ctxtMiddleName.Tag = ""
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(10, 78)
        Me.LabelControl4.Name = ""
        Me.LabelControl4.Size = New System.Drawing.Size(79, 16)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 254
        Me.LabelControl4.Text = ""
        '
        'ctxtFirstName
        '
        Me.ctxtFirstName.EnterMoveNextControl = True
        Me.ctxtFirstName.Location = New System.Drawing.Point(96, 50)
        Me.ctxtFirstName.Name = ""
        Me.ctxtFirstName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFirstName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtFirstName.Properties.MaxLength = 50
        Me.ctxtFirstName.Properties.Tag = ""
        Me.ctxtFirstName.Size = New System.Drawing.Size(337, 22)
        Me.ctxtFirstName.StyleController = Me.stccTextController
        Me.ctxtFirstName.TabIndex = 2
        Me.ctxtFirstName.Tag = ""
        '
        'lblFirstName
        '
        Me.lblFirstName.Location = New System.Drawing.Point(10, 53)
        Me.lblFirstName.Name = ""
        Me.lblFirstName.Size = New System.Drawing.Size(67, 16)
        Me.lblFirstName.StyleController = Me.stccLabelController
        Me.lblFirstName.TabIndex = 252
        Me.lblFirstName.Text = ""
        '
        'lblSuffix
        '
        Me.lblSuffix.Location = New System.Drawing.Point(220, 27)
        Me.lblSuffix.Name = ""
        Me.lblSuffix.Size = New System.Drawing.Size(35, 16)
        Me.lblSuffix.StyleController = Me.stccLabelController
        Me.lblSuffix.TabIndex = 251
        Me.lblSuffix.Text = ""
        '
        'leTitle
        '
        Me.leTitle.EnterMoveNextControl = True
        Me.leTitle.Location = New System.Drawing.Point(96, 25)
        Me.leTitle.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leTitle.Name = ""
        Me.leTitle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leTitle.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CTITLE", "Title", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leTitle.Properties.DisplayMember = "CTITLE"
        Me.leTitle.Properties.NullText = ""
        Me.leTitle.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leTitle.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leTitle.Size = New System.Drawing.Size(120, 22)
        Me.leTitle.StyleController = Me.stccTextController
        Me.leTitle.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(10, 28)
        Me.lblTitle.Name = ""
        Me.lblTitle.Size = New System.Drawing.Size(27, 16)
        Me.lblTitle.StyleController = Me.stccLabelController
        Me.lblTitle.TabIndex = 243
        Me.lblTitle.Text = ""
        '
        'ctxtSuffix
        '
        Me.ctxtSuffix.EnterMoveNextControl = True
        Me.ctxtSuffix.Location = New System.Drawing.Point(280, 25)
        Me.ctxtSuffix.Name = ""
        Me.ctxtSuffix.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSuffix.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSuffix.Properties.MaxLength = 10
        Me.ctxtSuffix.Size = New System.Drawing.Size(153, 22)
        Me.ctxtSuffix.StyleController = Me.stccTextController
        Me.ctxtSuffix.TabIndex = 1
        Me.ctxtSuffix.Tag = ""
        '
        'GrpPOADetails
        '
        Me.GrpPOADetails.Appearance.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpPOADetails.Appearance.Options.UseFont = True
        Me.GrpPOADetails.AppearanceCaption.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpPOADetails.AppearanceCaption.Options.UseFont = True
        Me.GrpPOADetails.Controls.Add(Me.chkConfWaived)
        Me.GrpPOADetails.Controls.Add(Me.ntxtNoofSignatures)
        Me.GrpPOADetails.Controls.Add(Me.ctxtPANExemption)
        Me.GrpPOADetails.Controls.Add(Me.lblPANExemptioncode)
        Me.GrpPOADetails.Controls.Add(Me.lblNumberofSign)
        Me.GrpPOADetails.Controls.Add(Me.ctxtMasterPOAID)
        Me.GrpPOADetails.Controls.Add(Me.leSubStatus)
        Me.GrpPOADetails.Controls.Add(Me.lblSubStatus)
        Me.GrpPOADetails.Controls.Add(Me.leOccupation)
        Me.GrpPOADetails.Controls.Add(Me.lblOccupation)
        Me.GrpPOADetails.Controls.Add(Me.lblMasterPOAId)
        Me.GrpPOADetails.Controls.Add(Me.ctxtPANNumber)
        Me.GrpPOADetails.Controls.Add(Me.lblPanNumber)
        Me.GrpPOADetails.Controls.Add(Me.lblUniqueIntRef)
        Me.GrpPOADetails.Controls.Add(Me.leStatus)
        Me.GrpPOADetails.Controls.Add(Me.lblStatus)
        Me.GrpPOADetails.Controls.Add(Me.leStatement)
        Me.GrpPOADetails.Controls.Add(Me.lblStatement)
        Me.GrpPOADetails.Controls.Add(Me.leDP)
        Me.GrpPOADetails.Controls.Add(Me.lblDP)
        Me.GrpPOADetails.Controls.Add(Me.ctxtUniqueRef)
        Me.GrpPOADetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpPOADetails.Location = New System.Drawing.Point(0, 0)
        Me.GrpPOADetails.Name = ""
        Me.GrpPOADetails.Size = New System.Drawing.Size(866, 104)
        Me.GrpPOADetails.TabIndex = 6
        Me.GrpPOADetails.Text = ""
        '
        'chkConfWaived
        '
        Me.chkConfWaived.Location = New System.Drawing.Point(657, 28)
        Me.chkConfWaived.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkConfWaived.Name = ""
        Me.chkConfWaived.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkConfWaived.Properties.Appearance.Options.UseBackColor = True
        Me.chkConfWaived.Properties.Caption = ""
        Me.chkConfWaived.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkConfWaived.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkConfWaived.Size = New System.Drawing.Size(173, 20)
        Me.chkConfWaived.StyleController = Me.stccLabelController
        Me.chkConfWaived.TabIndex = 3
        '
        'ntxtNoofSignatures
        '
        Me.ntxtNoofSignatures.EnterMoveNextControl = True
        Me.ntxtNoofSignatures.Location = New System.Drawing.Point(799, 50)
        Me.ntxtNoofSignatures.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtNoofSignatures.Name = ""
        Me.ntxtNoofSignatures.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtNoofSignatures.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtNoofSignatures.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtNoofSignatures.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtNoofSignatures.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtNoofSignatures.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtNoofSignatures.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtNoofSignatures.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtNoofSignatures.Properties.Mask.EditMask = ""
        Me.ntxtNoofSignatures.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtNoofSignatures.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtNoofSignatures.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtNoofSignatures.Properties.MaxLength = 2
        Me.ntxtNoofSignatures.Properties.Tag = ""
        Me.ntxtNoofSignatures.Size = New System.Drawing.Size(54, 22)
        Me.ntxtNoofSignatures.StyleController = Me.stccTextController
        Me.ntxtNoofSignatures.TabIndex = 7
        '
        'ctxtPANExemption
        '
        Me.ctxtPANExemption.EnterMoveNextControl = True
        Me.ctxtPANExemption.Location = New System.Drawing.Point(799, 75)
        Me.ctxtPANExemption.Name = ""
        Me.ctxtPANExemption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPANExemption.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPANExemption.Properties.MaxLength = 4
        Me.ctxtPANExemption.Size = New System.Drawing.Size(54, 22)
        Me.ctxtPANExemption.StyleController = Me.stccTextController
        Me.ctxtPANExemption.TabIndex = 10
        '
        'lblPANExemptioncode
        '
        Me.lblPANExemptioncode.Location = New System.Drawing.Point(657, 78)
        Me.lblPANExemptioncode.Name = ""
        Me.lblPANExemptioncode.Size = New System.Drawing.Size(128, 16)
        Me.lblPANExemptioncode.StyleController = Me.stccLabelController
        Me.lblPANExemptioncode.TabIndex = 253
        Me.lblPANExemptioncode.Text = ""
        '
        'lblNumberofSign
        '
        Me.lblNumberofSign.Location = New System.Drawing.Point(657, 53)
        Me.lblNumberofSign.Name = ""
        Me.lblNumberofSign.Size = New System.Drawing.Size(132, 16)
        Me.lblNumberofSign.StyleController = Me.stccLabelController
        Me.lblNumberofSign.TabIndex = 253
        Me.lblNumberofSign.Text = ""
        '
        'ctxtMasterPOAID
        '
        Me.ctxtMasterPOAID.EnterMoveNextControl = True
        Me.ctxtMasterPOAID.Location = New System.Drawing.Point(525, 25)
        Me.ctxtMasterPOAID.Name = ""
        Me.ctxtMasterPOAID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMasterPOAID.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtMasterPOAID.Properties.MaxLength = 16
        Me.ctxtMasterPOAID.Properties.Tag = ""
        Me.ctxtMasterPOAID.Size = New System.Drawing.Size(124, 22)
        Me.ctxtMasterPOAID.StyleController = Me.stccTextController
        Me.ctxtMasterPOAID.TabIndex = 2
        '
        'leSubStatus
        '
        Me.leSubStatus.EnterMoveNextControl = True
        Me.leSubStatus.Location = New System.Drawing.Point(323, 75)
        Me.leSubStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leSubStatus.Name = ""
        Me.leSubStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSubStatus.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCUSTOMERSUBSTATUS", "Customer Sub-Status", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NCUSTOMERSUBSTATUSCODE", "Custsubstatus")})
        Me.leSubStatus.Properties.DisplayMember = "CCUSTOMERSUBSTATUS"
        Me.leSubStatus.Properties.NullText = ""
        Me.leSubStatus.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leSubStatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leSubStatus.Properties.ValueMember = "NCUSTOMERSUBSTATUSCODE"
        Me.leSubStatus.Size = New System.Drawing.Size(326, 22)
        Me.leSubStatus.StyleController = Me.stccTextController
        Me.leSubStatus.TabIndex = 9
        '
        'lblSubStatus
        '
        Me.lblSubStatus.Location = New System.Drawing.Point(220, 78)
        Me.lblSubStatus.Name = ""
        Me.lblSubStatus.Size = New System.Drawing.Size(67, 16)
        Me.lblSubStatus.StyleController = Me.stccLabelController
        Me.lblSubStatus.TabIndex = 253
        Me.lblSubStatus.Text = ""
        '
        'leOccupation
        '
        Me.leOccupation.EnterMoveNextControl = True
        Me.leOccupation.Location = New System.Drawing.Point(525, 50)
        Me.leOccupation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leOccupation.Name = ""
        Me.leOccupation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOccupation.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCUSTOMEROCCUPATIONTYPE", "Occu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NCUSTOMEROCCUPATION", "Occu.")})
        Me.leOccupation.Properties.DisplayMember = "CCUSTOMEROCCUPATIONTYPE"
        Me.leOccupation.Properties.NullText = ""
        Me.leOccupation.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leOccupation.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leOccupation.Properties.ValueMember = "NCUSTOMEROCCUPATION"
        Me.leOccupation.Size = New System.Drawing.Size(124, 22)
        Me.leOccupation.StyleController = Me.stccTextController
        Me.leOccupation.TabIndex = 6
        '
        'lblOccupation
        '
        Me.lblOccupation.Location = New System.Drawing.Point(430, 53)
        Me.lblOccupation.Name = ""
        Me.lblOccupation.Size = New System.Drawing.Size(68, 16)
        Me.lblOccupation.StyleController = Me.stccLabelController
        Me.lblOccupation.TabIndex = 253
        Me.lblOccupation.Text = ""
        '
        'lblMasterPOAId
        '
        Me.lblMasterPOAId.Location = New System.Drawing.Point(430, 28)
        Me.lblMasterPOAId.Name = ""
        Me.lblMasterPOAId.Size = New System.Drawing.Size(88, 16)
        Me.lblMasterPOAId.StyleController = Me.stccLabelController
        Me.lblMasterPOAId.TabIndex = 252
        Me.lblMasterPOAId.Text = ""
        '
        'ctxtPANNumber
        '
        Me.ctxtPANNumber.EnterMoveNextControl = True
        Me.ctxtPANNumber.Location = New System.Drawing.Point(323, 50)
        Me.ctxtPANNumber.Name = ""
        Me.ctxtPANNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPANNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPANNumber.Properties.MaxLength = 10
        Me.ctxtPANNumber.Properties.Tag = ""
        Me.ctxtPANNumber.Size = New System.Drawing.Size(103, 22)
        Me.ctxtPANNumber.StyleController = Me.stccTextController
        Me.ctxtPANNumber.TabIndex = 5
        '
        'lblPanNumber
        '
        Me.lblPanNumber.Location = New System.Drawing.Point(220, 53)
        Me.lblPanNumber.Name = ""
        Me.lblPanNumber.Size = New System.Drawing.Size(78, 16)
        Me.lblPanNumber.StyleController = Me.stccLabelController
        Me.lblPanNumber.TabIndex = 252
        Me.lblPanNumber.Text = ""
        '
        'lblUniqueIntRef
        '
        Me.lblUniqueIntRef.Location = New System.Drawing.Point(220, 28)
        Me.lblUniqueIntRef.Name = ""
        Me.lblUniqueIntRef.Size = New System.Drawing.Size(97, 16)
        Me.lblUniqueIntRef.StyleController = Me.stccLabelController
        Me.lblUniqueIntRef.TabIndex = 251
        Me.lblUniqueIntRef.Text = ""
        '
        'leStatus
        '
        Me.leStatus.EnterMoveNextControl = True
        Me.leStatus.Location = New System.Drawing.Point(96, 75)
        Me.leStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leStatus.Name = ""
        Me.leStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStatus.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCUSTOMERSTATUS", "Customer Status", 250, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NCUSTOMERSTATUSCODE", "CustStatus")})
        Me.leStatus.Properties.DisplayMember = "CCUSTOMERSTATUS"
        Me.leStatus.Properties.NullText = ""
        Me.leStatus.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStatus.Properties.ValueMember = "NCUSTOMERSTATUSCODE"
        Me.leStatus.Size = New System.Drawing.Size(116, 22)
        Me.leStatus.StyleController = Me.stccTextController
        Me.leStatus.TabIndex = 8
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(10, 78)
        Me.lblStatus.Name = ""
        Me.lblStatus.Size = New System.Drawing.Size(40, 16)
        Me.lblStatus.StyleController = Me.stccLabelController
        Me.lblStatus.TabIndex = 252
        Me.lblStatus.Text = ""
        '
        'leStatement
        '
        Me.leStatement.EnterMoveNextControl = True
        Me.leStatement.Location = New System.Drawing.Point(96, 50)
        Me.leStatement.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leStatement.Name = ""
        Me.leStatement.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStatement.Properties.DisplayMember = "CSTATEMENTDESCRIPTION"
        Me.leStatement.Properties.NullText = ""
        Me.leStatement.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStatement.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStatement.Properties.ValueMember = "NSTATEMENTFREQUENCY"
        Me.leStatement.Size = New System.Drawing.Size(116, 22)
        Me.leStatement.StyleController = Me.stccTextController
        Me.leStatement.TabIndex = 4
        '
        'lblStatement
        '
        Me.lblStatement.Location = New System.Drawing.Point(10, 53)
        Me.lblStatement.Name = ""
        Me.lblStatement.Size = New System.Drawing.Size(63, 16)
        Me.lblStatement.StyleController = Me.stccLabelController
        Me.lblStatement.TabIndex = 246
        Me.lblStatement.Text = ""
        '
        'leDP
        '
        Me.leDP.EnterMoveNextControl = True
        Me.leDP.Location = New System.Drawing.Point(96, 25)
        Me.leDP.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leDP.Name = ""
        Me.leDP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDP.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NDPID", "DP Id", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leDP.Properties.DisplayMember = "NDPID"
        Me.leDP.Properties.NullText = ""
        Me.leDP.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leDP.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leDP.Size = New System.Drawing.Size(116, 22)
        Me.leDP.StyleController = Me.stccTextController
        Me.leDP.TabIndex = 0
        '
        'lblDP
        '
        Me.lblDP.Location = New System.Drawing.Point(10, 28)
        Me.lblDP.Name = ""
        Me.lblDP.Size = New System.Drawing.Size(18, 16)
        Me.lblDP.StyleController = Me.stccLabelController
        Me.lblDP.TabIndex = 243
        Me.lblDP.Text = ""
        '
        'ctxtUniqueRef
        '
        Me.ctxtUniqueRef.EnterMoveNextControl = True
        Me.ctxtUniqueRef.Location = New System.Drawing.Point(323, 25)
        Me.ctxtUniqueRef.Name = ""
        Me.ctxtUniqueRef.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUniqueRef.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtUniqueRef.Properties.MaxLength = 10
        Me.ctxtUniqueRef.Properties.Tag = ""
        Me.ctxtUniqueRef.Size = New System.Drawing.Size(103, 22)
        Me.ctxtUniqueRef.StyleController = Me.stccTextController
        Me.ctxtUniqueRef.TabIndex = 1
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.grpPOASignature)
        Me.XtraTabPage2.Controls.Add(Me.grpNumberofSignatures)
        Me.XtraTabPage2.Controls.Add(Me.grpListofAuthSignatures)
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage2.Name = ""
        Me.XtraTabPage2.Size = New System.Drawing.Size(866, 438)
        Me.XtraTabPage2.Text = ""
        '
        'grpPOASignature
        '
        Me.grpPOASignature.Appearance.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPOASignature.Appearance.Options.UseFont = True
        Me.grpPOASignature.Appearance.Options.UseTextOptions = True
        Me.grpPOASignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpPOASignature.AppearanceCaption.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPOASignature.AppearanceCaption.Options.UseFont = True
        Me.grpPOASignature.Controls.Add(Me.picMasterpoasign)
        Me.grpPOASignature.Location = New System.Drawing.Point(464, 3)
        Me.grpPOASignature.Name = ""
        Me.grpPOASignature.Size = New System.Drawing.Size(399, 428)
        Me.grpPOASignature.TabIndex = 14
        Me.grpPOASignature.Text = ""
        '
        'picMasterpoasign
        '
        Me.picMasterpoasign.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMasterpoasign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMasterpoasign.Location = New System.Drawing.Point(2, 21)
        Me.picMasterpoasign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picMasterpoasign.MenuManager = Me.brMainMenu
        Me.picMasterpoasign.Name = ""
        Me.picMasterpoasign.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMasterpoasign.Properties.Appearance.Options.UseFont = True
        Me.picMasterpoasign.Size = New System.Drawing.Size(395, 405)
        Me.picMasterpoasign.TabIndex = 0
        '
        'grpNumberofSignatures
        '
        Me.grpNumberofSignatures.Appearance.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNumberofSignatures.Appearance.Options.UseFont = True
        Me.grpNumberofSignatures.AppearanceCaption.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNumberofSignatures.AppearanceCaption.Options.UseFont = True
        Me.grpNumberofSignatures.Controls.Add(Me.grConNumofSignatures)
        Me.grpNumberofSignatures.Location = New System.Drawing.Point(2, 201)
        Me.grpNumberofSignatures.Name = ""
        Me.grpNumberofSignatures.Size = New System.Drawing.Size(456, 230)
        Me.grpNumberofSignatures.TabIndex = 13
        Me.grpNumberofSignatures.Text = ""
        '
        'grConNumofSignatures
        '
        Me.grConNumofSignatures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConNumofSignatures.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNumofSignatures.Location = New System.Drawing.Point(2, 20)
        Me.grConNumofSignatures.MainView = Me.grVWNumofSignatures
        Me.grConNumofSignatures.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNumofSignatures.MenuManager = Me.brMainMenu
        Me.grConNumofSignatures.Name = ""
        Me.grConNumofSignatures.Size = New System.Drawing.Size(452, 208)
        Me.grConNumofSignatures.TabIndex = 257
        Me.grConNumofSignatures.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVWNumofSignatures, Me.GridView3})
        '
        'grVWNumofSignatures
        '
        Me.grVWNumofSignatures.ColumnPanelRowHeight = 30
        Me.grVWNumofSignatures.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CPOAINTERNALREFID, Me.CMASTERPOAID, Me.NSIGNATURENUMBER, Me.CSTATUSFLAG, Me.NSCAN})
        Me.grVWNumofSignatures.GridControl = Me.grConNumofSignatures
        Me.grVWNumofSignatures.Name = ""
        Me.grVWNumofSignatures.OptionsDetail.AutoZoomDetail = True
        Me.grVWNumofSignatures.OptionsMenu.EnableColumnMenu = False
        Me.grVWNumofSignatures.OptionsPrint.AutoWidth = False
        Me.grVWNumofSignatures.OptionsView.ColumnAutoWidth = False
        Me.grVWNumofSignatures.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVWNumofSignatures.OptionsView.ShowGroupPanel = False
        '
        'CPOAINTERNALREFID
        '
        Me.CPOAINTERNALREFID.AppearanceCell.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOAINTERNALREFID.AppearanceCell.Options.UseFont = True
        Me.CPOAINTERNALREFID.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOAINTERNALREFID.AppearanceHeader.Options.UseFont = True
        Me.CPOAINTERNALREFID.AppearanceHeader.Options.UseTextOptions = True
        Me.CPOAINTERNALREFID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CPOAINTERNALREFID.Caption = "Int.Ref"
        Me.CPOAINTERNALREFID.FieldName = "CPOAINTERNALREFID"
        Me.CPOAINTERNALREFID.Name = ""
        Me.CPOAINTERNALREFID.OptionsFilter.AllowFilter = False
        Me.CPOAINTERNALREFID.Visible = True
        Me.CPOAINTERNALREFID.VisibleIndex = 0
        Me.CPOAINTERNALREFID.Width = 73
        '
        'CMASTERPOAID
        '
        Me.CMASTERPOAID.AppearanceCell.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMASTERPOAID.AppearanceCell.Options.UseFont = True
        Me.CMASTERPOAID.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!)
        Me.CMASTERPOAID.AppearanceHeader.Options.UseFont = True
        Me.CMASTERPOAID.AppearanceHeader.Options.UseTextOptions = True
        Me.CMASTERPOAID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CMASTERPOAID.Caption = "Master POA ID"
        Me.CMASTERPOAID.FieldName = "CMASTERPOAID"
        Me.CMASTERPOAID.Name = ""
        Me.CMASTERPOAID.OptionsFilter.AllowFilter = False
        Me.CMASTERPOAID.Visible = True
        Me.CMASTERPOAID.VisibleIndex = 1
        Me.CMASTERPOAID.Width = 106
        '
        'NSIGNATURENUMBER
        '
        Me.NSIGNATURENUMBER.AppearanceCell.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSIGNATURENUMBER.AppearanceCell.Options.UseFont = True
        Me.NSIGNATURENUMBER.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!)
        Me.NSIGNATURENUMBER.AppearanceHeader.Options.UseFont = True
        Me.NSIGNATURENUMBER.AppearanceHeader.Options.UseTextOptions = True
        Me.NSIGNATURENUMBER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NSIGNATURENUMBER.Caption = "Sign Number"
        Me.NSIGNATURENUMBER.FieldName = "NSIGNATURENUMBER"
        Me.NSIGNATURENUMBER.Name = ""
        Me.NSIGNATURENUMBER.Visible = True
        Me.NSIGNATURENUMBER.VisibleIndex = 2
        Me.NSIGNATURENUMBER.Width = 97
        '
        'CSTATUSFLAG
        '
        Me.CSTATUSFLAG.AppearanceCell.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSTATUSFLAG.AppearanceCell.Options.UseFont = True
        Me.CSTATUSFLAG.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!)
        Me.CSTATUSFLAG.AppearanceHeader.Options.UseFont = True
        Me.CSTATUSFLAG.AppearanceHeader.Options.UseTextOptions = True
        Me.CSTATUSFLAG.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CSTATUSFLAG.Caption = "Status"
        Me.CSTATUSFLAG.FieldName = "CSTATUSFLAG"
        Me.CSTATUSFLAG.Name = ""
        Me.CSTATUSFLAG.Visible = True
        Me.CSTATUSFLAG.VisibleIndex = 3
        Me.CSTATUSFLAG.Width = 74
        '
        'NSCAN
        '
        Me.NSCAN.AppearanceCell.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSCAN.AppearanceCell.Options.UseFont = True
        Me.NSCAN.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!)
        Me.NSCAN.AppearanceHeader.Options.UseFont = True
        Me.NSCAN.AppearanceHeader.Options.UseTextOptions = True
        Me.NSCAN.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NSCAN.Caption = "Scan"
        Me.NSCAN.FieldName = "NSCAN"
        Me.NSCAN.Name = ""
        Me.NSCAN.Visible = True
        Me.NSCAN.VisibleIndex = 4
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.grConNumofSignatures
        Me.GridView3.Name = ""
        Me.GridView3.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'grpListofAuthSignatures
        '
        Me.grpListofAuthSignatures.Appearance.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpListofAuthSignatures.Appearance.Options.UseFont = True
        Me.grpListofAuthSignatures.AppearanceCaption.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpListofAuthSignatures.AppearanceCaption.Options.UseFont = True
        Me.grpListofAuthSignatures.Controls.Add(Me.grConAuthSign)
        Me.grpListofAuthSignatures.Location = New System.Drawing.Point(2, 3)
        Me.grpListofAuthSignatures.Name = ""
        Me.grpListofAuthSignatures.Size = New System.Drawing.Size(454, 192)
        Me.grpListofAuthSignatures.TabIndex = 12
        Me.grpListofAuthSignatures.Text = ""
        '
        'grConAuthSign
        '
        Me.grConAuthSign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConAuthSign.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuthSign.Location = New System.Drawing.Point(2, 20)
        Me.grConAuthSign.MainView = Me.grVwAuthSign
        Me.grConAuthSign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuthSign.MenuManager = Me.brMainMenu
        Me.grConAuthSign.Name = ""
        Me.grConAuthSign.Size = New System.Drawing.Size(450, 170)
        Me.grConAuthSign.TabIndex = 257
        Me.grConAuthSign.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAuthSign, Me.GridView2})
        '
        'grVwAuthSign
        '
        Me.grVwAuthSign.ColumnPanelRowHeight = 30
        Me.grVwAuthSign.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NASNUMBER, Me.CASNAME})
        Me.grVwAuthSign.GridControl = Me.grConAuthSign
        Me.grVwAuthSign.Name = ""
        Me.grVwAuthSign.OptionsDetail.AutoZoomDetail = True
        Me.grVwAuthSign.OptionsMenu.EnableColumnMenu = False
        Me.grVwAuthSign.OptionsPrint.AutoWidth = False
        Me.grVwAuthSign.OptionsView.ColumnAutoWidth = False
        Me.grVwAuthSign.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwAuthSign.OptionsView.ShowGroupPanel = False
        '
        'NASNUMBER
        '
        Me.NASNUMBER.AppearanceCell.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NASNUMBER.AppearanceCell.Options.UseFont = True
        Me.NASNUMBER.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NASNUMBER.AppearanceHeader.Options.UseFont = True
        Me.NASNUMBER.AppearanceHeader.Options.UseTextOptions = True
        Me.NASNUMBER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NASNUMBER.Caption = "No."
        Me.NASNUMBER.FieldName = "NASNUMBER"
        Me.NASNUMBER.Name = ""
        Me.NASNUMBER.OptionsFilter.AllowFilter = False
        Me.NASNUMBER.Visible = True
        Me.NASNUMBER.VisibleIndex = 0
        Me.NASNUMBER.Width = 55
        '
        'CASNAME
        '
        Me.CASNAME.AppearanceCell.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CASNAME.AppearanceCell.Options.UseFont = True
        Me.CASNAME.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CASNAME.AppearanceHeader.Options.UseFont = True
        Me.CASNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CASNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CASNAME.Caption = "Authorised Signatory"
        Me.CASNAME.FieldName = "CASNAME"
        Me.CASNAME.Name = ""
        Me.CASNAME.OptionsFilter.AllowFilter = False
        Me.CASNAME.Visible = True
        Me.CASNAME.VisibleIndex = 1
        Me.CASNAME.Width = 412
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConAuthSign
        Me.GridView2.Name = ""
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'frmMasterPOA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 496)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject(""), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = ""
        Me.Text = ""
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMasterPOAAssignment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.cmbMappingFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPOATypeFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConPOACMdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwPOACMdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpPersonalDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPersonalDetails.ResumeLayout(False)
        Me.grpPersonalDetails.PerformLayout()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpContactDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpContactDetails.ResumeLayout(False)
        Me.grpContactDetails.PerformLayout()
        CType(Me.ctxtTeleNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStatename.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLastName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMiddleName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFirstName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSuffix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpPOADetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpPOADetails.ResumeLayout(False)
        Me.GrpPOADetails.PerformLayout()
        CType(Me.chkConfWaived.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtNoofSignatures.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPANExemption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMasterPOAID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leSubStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPANNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStatement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUniqueRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.grpPOASignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPOASignature.ResumeLayout(False)
        CType(Me.picMasterpoasign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpNumberofSignatures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNumberofSignatures.ResumeLayout(False)
        CType(Me.grConNumofSignatures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVWNumofSignatures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpListofAuthSignatures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpListofAuthSignatures.ResumeLayout(False)
        CType(Me.grConAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
