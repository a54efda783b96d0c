Imports DevExpress.XtraEditors.Repository
Partial Class FrmFatcaModification
   Inherits DevExpress.XtraEditors.XtraForm

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim RepositoryItemCheckEditPopup As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFatcaModification))
    Me.RepositoryItemCheckEdit13 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit12 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit11 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit10 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit9 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit8 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit7 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
    Me.Bar2 = New DevExpress.XtraBars.Bar()
    Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
    Me.ImgBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
    Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
    Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem()
    Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
    Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem()
    Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
    Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem()
    Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
    Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
    Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
    Me.DnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
    Me.ctxtNsdlBoId = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl38 = New DevExpress.XtraEditors.LabelControl()
    Me.ctxtLdCode = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl36 = New DevExpress.XtraEditors.LabelControl()
    Me.ctxtAccountType = New DevExpress.XtraEditors.TextEdit()
    Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
    Me.ctxtclientcode = New DevExpress.XtraEditors.TextEdit()
    Me.grpnsdladdressdetails = New DevExpress.XtraLayout.LayoutControlGroup()
    Me.LabelControl39 = New DevExpress.XtraEditors.LabelControl()
    Me.sblbldtInward = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl34 = New DevExpress.XtraEditors.LabelControl()
    Me.GroupControl22 = New DevExpress.XtraEditors.GroupControl()
    Me.sblblClstatus = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl35 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
    Me.sblblmaker = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl37 = New DevExpress.XtraEditors.LabelControl()
    Me.LabelControl33 = New DevExpress.XtraEditors.LabelControl()
    Me.GroupControl13 = New DevExpress.XtraEditors.GroupControl()
    Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
    Me.cmdTransmit = New DevExpress.XtraEditors.SimpleButton()
    Me.ctxtCdslBoId = New DevExpress.XtraEditors.TextEdit()
    Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
    Me.grpClientDetails = New DevExpress.XtraEditors.GroupControl()
    Me.pnlPANWiseModify = New DevExpress.XtraEditors.PanelControl()
    Me.LabelControl81 = New DevExpress.XtraEditors.LabelControl()
    Me.chkPANwiseUpdate = New DevExpress.XtraEditors.CheckEdit()
    Me.lePANClientDetails = New WindowsApplication1.CCMSearchLookupEdit()
    Me.SearchLookupEditView = New WindowsApplication1.CCMSearchLookupEditView()
    Me.RepositoryItemCheckEdit54 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Me.UsrFATCADet1 = New WindowsApplication1.UsrFATCADet()
    CType(Me.RepositoryItemCheckEdit13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit12, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit11, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit10, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit9, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit8, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit7, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctxtAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grpnsdladdressdetails, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GroupControl22, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl22.SuspendLayout()
    CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupControl13.SuspendLayout()
    CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grpClientDetails, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpClientDetails.SuspendLayout()
    CType(Me.pnlPANWiseModify, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlPANWiseModify.SuspendLayout()
    CType(Me.chkPANwiseUpdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(RepositoryItemCheckEditPopup, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lePANClientDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.SearchLookupEditView, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.RepositoryItemCheckEdit54, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'RepositoryItemCheckEdit13
    '
    Me.RepositoryItemCheckEdit13.AutoHeight = False
    Me.RepositoryItemCheckEdit13.Name = "RepositoryItemCheckEdit13"
    Me.RepositoryItemCheckEdit13.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit13.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit13.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit13.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit12
    '
    Me.RepositoryItemCheckEdit12.AutoHeight = False
    Me.RepositoryItemCheckEdit12.Name = "RepositoryItemCheckEdit12"
    Me.RepositoryItemCheckEdit12.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit12.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit12.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit12.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit11
    '
    Me.RepositoryItemCheckEdit11.AutoHeight = False
    Me.RepositoryItemCheckEdit11.Name = "RepositoryItemCheckEdit11"
    Me.RepositoryItemCheckEdit11.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit11.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit11.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit11.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit10
    '
    Me.RepositoryItemCheckEdit10.AutoHeight = False
    Me.RepositoryItemCheckEdit10.Name = "RepositoryItemCheckEdit10"
    Me.RepositoryItemCheckEdit10.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit10.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit10.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit10.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit9
    '
    Me.RepositoryItemCheckEdit9.AutoHeight = False
    Me.RepositoryItemCheckEdit9.Name = "RepositoryItemCheckEdit9"
    Me.RepositoryItemCheckEdit9.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit9.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit9.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit9.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit8
    '
    Me.RepositoryItemCheckEdit8.AutoHeight = False
    Me.RepositoryItemCheckEdit8.Name = "RepositoryItemCheckEdit8"
    Me.RepositoryItemCheckEdit8.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit8.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit8.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit8.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit7
    '
    Me.RepositoryItemCheckEdit7.AutoHeight = False
    Me.RepositoryItemCheckEdit7.Name = "RepositoryItemCheckEdit7"
    Me.RepositoryItemCheckEdit7.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit7.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit7.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit7.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit6
    '
    Me.RepositoryItemCheckEdit6.AutoHeight = False
    Me.RepositoryItemCheckEdit6.Name = "RepositoryItemCheckEdit6"
    Me.RepositoryItemCheckEdit6.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit6.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit6.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit6.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit5
    '
    Me.RepositoryItemCheckEdit5.AutoHeight = False
    Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
    Me.RepositoryItemCheckEdit5.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit5.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit5.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit5.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit4
    '
    Me.RepositoryItemCheckEdit4.AutoHeight = False
    Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
    Me.RepositoryItemCheckEdit4.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit4.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit4.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit4.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit3
    '
    Me.RepositoryItemCheckEdit3.AutoHeight = False
    Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
    Me.RepositoryItemCheckEdit3.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit3.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit3.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit3.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit2
    '
    Me.RepositoryItemCheckEdit2.AutoHeight = False
    Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
    Me.RepositoryItemCheckEdit2.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit2.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit2.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit2.ValueUnchecked = "N"
    '
    'RepositoryItemCheckEdit1
    '
    Me.RepositoryItemCheckEdit1.AutoHeight = False
    Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
    Me.RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit1.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit1.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit1.ValueUnchecked = "N"
    '
    'brMainMenu
    '
    Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
    Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
    Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
    Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
    Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
    Me.brMainMenu.Form = Me
    Me.brMainMenu.HideBarsWhenMerging = False
    Me.brMainMenu.Images = Me.ImgBankMaster
    Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
    Me.brMainMenu.MaxItemId = 8
    '
    'Bar2
    '
    Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Bar2.BarAppearance.Normal.Options.UseFont = True
    Me.Bar2.BarName = "Custom 3"
    Me.Bar2.DockCol = 0
    Me.Bar2.DockRow = 0
    Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
    Me.Bar2.OptionsBar.AllowQuickCustomization = False
    Me.Bar2.OptionsBar.DisableClose = True
    Me.Bar2.OptionsBar.DisableCustomization = True
    Me.Bar2.OptionsBar.DrawDragBorder = False
    Me.Bar2.OptionsBar.MultiLine = True
    Me.Bar2.OptionsBar.RotateWhenVertical = False
    Me.Bar2.OptionsBar.UseWholeRow = True
    Me.Bar2.Text = "Custom 3"
    '
    'barDockControlTop
    '
    Me.barDockControlTop.CausesValidation = False
    Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
    Me.barDockControlTop.Manager = Me.brMainMenu
    Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
    Me.barDockControlTop.Size = New System.Drawing.Size(1002, 29)
    '
    'barDockControlBottom
    '
    Me.barDockControlBottom.CausesValidation = False
    Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.barDockControlBottom.Location = New System.Drawing.Point(0, 690)
    Me.barDockControlBottom.Manager = Me.brMainMenu
    Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
    Me.barDockControlBottom.Size = New System.Drawing.Size(1002, 0)
    '
    'barDockControlLeft
    '
    Me.barDockControlLeft.CausesValidation = False
    Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
    Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
    Me.barDockControlLeft.Manager = Me.brMainMenu
    Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
    Me.barDockControlLeft.Size = New System.Drawing.Size(0, 661)
    '
    'barDockControlRight
    '
    Me.barDockControlRight.CausesValidation = False
    Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
    Me.barDockControlRight.Location = New System.Drawing.Point(1002, 29)
    Me.barDockControlRight.Manager = Me.brMainMenu
    Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
    Me.barDockControlRight.Size = New System.Drawing.Size(0, 661)
    '
    'ImgBankMaster
    '
    Me.ImgBankMaster.ImageStream = CType(resources.GetObject("ImgBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
    Me.ImgBankMaster.Images.SetKeyName(0, "Preview.ico")
    Me.ImgBankMaster.Images.SetKeyName(1, "Edit.ico")
    Me.ImgBankMaster.Images.SetKeyName(2, "Save As.ico")
    Me.ImgBankMaster.Images.SetKeyName(3, "PRINT.ICO")
    Me.ImgBankMaster.InsertImage(My.Resources.LD_SEARCH, "LD_SEARCH.gif", GetType(My.Resources.Resources), 4)
    Me.ImgBankMaster.Images.SetKeyName(4, "LD_SEARCH.gif")
    Me.ImgBankMaster.Images.SetKeyName(5, "ABOUT.ICO")
    '
    'BarStaticItem1
    '
    Me.BarStaticItem1.Caption = "Created"
    Me.BarStaticItem1.Id = 0
    Me.BarStaticItem1.Name = "BarStaticItem1"
    '
    'stbarstatus
    '
    Me.stbarstatus.Id = 1
    Me.stbarstatus.Name = "stbarstatus"
    '
    'BarStaticItem2
    '
    Me.BarStaticItem2.Caption = "BarStaticItem2"
    Me.BarStaticItem2.Id = 2
    Me.BarStaticItem2.Name = "BarStaticItem2"
    '
    'barStaticItemfrmInwardDate
    '
    Me.barStaticItemfrmInwardDate.Id = 3
    Me.barStaticItemfrmInwardDate.Name = "barStaticItemfrmInwardDate"
    '
    'BarStaticItem3
    '
    Me.BarStaticItem3.Caption = "Status"
    Me.BarStaticItem3.Id = 4
    Me.BarStaticItem3.Name = "BarStaticItem3"
    '
    'stbarMaker
    '
    Me.stbarMaker.Id = 5
    Me.stbarMaker.Name = "stbarMaker"
    '
    'ImageCollectionNew
    '
    Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
    Me.ImageCollectionNew.Images.SetKeyName(0, "Add-icon.ico")
    Me.ImageCollectionNew.Images.SetKeyName(1, "Modify.ico")
    Me.ImageCollectionNew.Images.SetKeyName(2, "Delete.ico")
    Me.ImageCollectionNew.Images.SetKeyName(3, "Save.ico")
    Me.ImageCollectionNew.Images.SetKeyName(4, "Exit.ico")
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
    Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
    Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
    Me.stcTextController.AppearanceDisabled.Options.UseFont = True
    Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
    Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
    Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
    Me.stcTextController.AppearanceDropDown.Options.UseFont = True
    Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
    Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
    Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
    Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
    Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.White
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
    'DnFillDisplay
    '
    Me.DnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
    Me.DnFillDisplay.Appearance.Options.UseBackColor = True
    Me.DnFillDisplay.Buttons.Append.Visible = False
    Me.DnFillDisplay.Buttons.CancelEdit.Visible = False
    Me.DnFillDisplay.Buttons.EndEdit.Visible = False
    Me.DnFillDisplay.Buttons.NextPage.Visible = False
    Me.DnFillDisplay.Buttons.PrevPage.Visible = False
    Me.DnFillDisplay.Buttons.Remove.Visible = False
    Me.DnFillDisplay.Dock = System.Windows.Forms.DockStyle.Fill
    Me.DnFillDisplay.Location = New System.Drawing.Point(2, 2)
    Me.DnFillDisplay.Margin = New System.Windows.Forms.Padding(2)
    Me.DnFillDisplay.Name = "DnFillDisplay"
    Me.DnFillDisplay.Size = New System.Drawing.Size(172, 19)
    Me.DnFillDisplay.StyleController = Me.stcTextController
    Me.DnFillDisplay.TabIndex = 0
    Me.DnFillDisplay.Text = "DataNavigator1"
    Me.DnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
    Me.DnFillDisplay.TextStringFormat = "Record {0} of {1}"
    '
    'ctxtNsdlBoId
    '
    Me.ctxtNsdlBoId.Location = New System.Drawing.Point(590, 49)
    Me.ctxtNsdlBoId.Margin = New System.Windows.Forms.Padding(2)
    Me.ctxtNsdlBoId.Name = "ctxtNsdlBoId"
    Me.ctxtNsdlBoId.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctxtNsdlBoId.Properties.Appearance.Options.UseFont = True
    Me.ctxtNsdlBoId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctxtNsdlBoId.Size = New System.Drawing.Size(153, 18)
    Me.ctxtNsdlBoId.StyleController = Me.stcTextController
    Me.ctxtNsdlBoId.TabIndex = 34
    '
    'LabelControl38
    '
    Me.LabelControl38.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl38.Appearance.Options.UseFont = True
    Me.LabelControl38.Location = New System.Drawing.Point(518, 51)
    Me.LabelControl38.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl38.Name = "LabelControl38"
    Me.LabelControl38.Size = New System.Drawing.Size(46, 11)
    Me.LabelControl38.StyleController = Me.stcLabelController
    Me.LabelControl38.TabIndex = 35
    Me.LabelControl38.Text = "NSDL BOID"
    '
    'ctxtLdCode
    '
    Me.ctxtLdCode.Location = New System.Drawing.Point(78, 49)
    Me.ctxtLdCode.Margin = New System.Windows.Forms.Padding(2)
    Me.ctxtLdCode.Name = "ctxtLdCode"
    Me.ctxtLdCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctxtLdCode.Properties.Appearance.Options.UseFont = True
    Me.ctxtLdCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctxtLdCode.Size = New System.Drawing.Size(169, 18)
    Me.ctxtLdCode.StyleController = Me.stcTextController
    Me.ctxtLdCode.TabIndex = 32
    '
    'LabelControl36
    '
    Me.LabelControl36.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl36.Appearance.Options.UseFont = True
    Me.LabelControl36.Location = New System.Drawing.Point(13, 51)
    Me.LabelControl36.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl36.Name = "LabelControl36"
    Me.LabelControl36.Size = New System.Drawing.Size(42, 11)
    Me.LabelControl36.StyleController = Me.stcLabelController
    Me.LabelControl36.TabIndex = 33
    Me.LabelControl36.Text = "LD Code"
    '
    'ctxtAccountType
    '
    Me.ctxtAccountType.Location = New System.Drawing.Point(78, 26)
    Me.ctxtAccountType.Margin = New System.Windows.Forms.Padding(2)
    Me.ctxtAccountType.Name = "ctxtAccountType"
    Me.ctxtAccountType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctxtAccountType.Properties.Appearance.Options.UseFont = True
    Me.ctxtAccountType.Size = New System.Drawing.Size(169, 18)
    Me.ctxtAccountType.StyleController = Me.stcTextController
    Me.ctxtAccountType.TabIndex = 31
    '
    'ctxtClientName
    '
    Me.ctxtClientName.Location = New System.Drawing.Point(589, 26)
    Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(2)
    Me.ctxtClientName.Name = "ctxtClientName"
    Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
    Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctxtClientName.Size = New System.Drawing.Size(291, 18)
    Me.ctxtClientName.StyleController = Me.stcTextController
    Me.ctxtClientName.TabIndex = 29
    '
    'LabelControl13
    '
    Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl13.Appearance.Options.UseFont = True
    Me.LabelControl13.Location = New System.Drawing.Point(518, 29)
    Me.LabelControl13.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl13.Name = "LabelControl13"
    Me.LabelControl13.Size = New System.Drawing.Size(61, 11)
    Me.LabelControl13.StyleController = Me.stcLabelController
    Me.LabelControl13.TabIndex = 30
    Me.LabelControl13.Text = "Client Name"
    '
    'ctxtclientcode
    '
    Me.ctxtclientcode.Location = New System.Drawing.Point(335, 26)
    Me.ctxtclientcode.Margin = New System.Windows.Forms.Padding(2)
    Me.ctxtclientcode.Name = "ctxtclientcode"
    Me.ctxtclientcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctxtclientcode.Properties.Appearance.Options.UseFont = True
    Me.ctxtclientcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctxtclientcode.Size = New System.Drawing.Size(171, 18)
    Me.ctxtclientcode.StyleController = Me.stcTextController
    Me.ctxtclientcode.TabIndex = 27
    '
    'grpnsdladdressdetails
    '
    Me.grpnsdladdressdetails.CustomizationFormText = "Nsdl Address details"
    Me.grpnsdladdressdetails.Location = New System.Drawing.Point(0, 62)
    Me.grpnsdladdressdetails.Name = "grpnsdladdressdetails"
    Me.grpnsdladdressdetails.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.grpnsdladdressdetails.Size = New System.Drawing.Size(514, 312)
    Me.grpnsdladdressdetails.Text = "Nsdl Address details"
    '
    'LabelControl39
    '
    Me.LabelControl39.Location = New System.Drawing.Point(332, 5)
    Me.LabelControl39.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl39.Name = "LabelControl39"
    Me.LabelControl39.Size = New System.Drawing.Size(6, 11)
    Me.LabelControl39.StyleController = Me.stcLabelController
    Me.LabelControl39.TabIndex = 25
    Me.LabelControl39.Text = ":"
    '
    'sblbldtInward
    '
    Me.sblbldtInward.Location = New System.Drawing.Point(241, 5)
    Me.sblbldtInward.Margin = New System.Windows.Forms.Padding(2)
    Me.sblbldtInward.Name = "sblbldtInward"
    Me.sblbldtInward.Size = New System.Drawing.Size(61, 11)
    Me.sblbldtInward.StyleController = Me.stcLabelController
    Me.sblbldtInward.TabIndex = 22
    Me.sblbldtInward.Text = "BarStaticItem2"
    '
    'LabelControl34
    '
    Me.LabelControl34.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl34.Appearance.Options.UseFont = True
    Me.LabelControl34.Location = New System.Drawing.Point(161, 5)
    Me.LabelControl34.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl34.Name = "LabelControl34"
    Me.LabelControl34.Size = New System.Drawing.Size(61, 11)
    Me.LabelControl34.StyleController = Me.stcLabelController
    Me.LabelControl34.TabIndex = 21
    Me.LabelControl34.Text = "BarStaticItem2"
    '
    'GroupControl22
    '
    Me.GroupControl22.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupControl22.AppearanceCaption.Options.UseFont = True
    Me.GroupControl22.Controls.Add(Me.DnFillDisplay)
    Me.GroupControl22.Dock = System.Windows.Forms.DockStyle.Right
    Me.GroupControl22.Location = New System.Drawing.Point(824, 2)
    Me.GroupControl22.Margin = New System.Windows.Forms.Padding(2)
    Me.GroupControl22.Name = "GroupControl22"
    Me.GroupControl22.ShowCaption = False
    Me.GroupControl22.Size = New System.Drawing.Size(176, 22)
    Me.GroupControl22.TabIndex = 20
    Me.GroupControl22.Text = "GroupControl22"
    '
    'sblblClstatus
    '
    Me.sblblClstatus.Location = New System.Drawing.Point(54, 5)
    Me.sblblClstatus.Margin = New System.Windows.Forms.Padding(2)
    Me.sblblClstatus.Name = "sblblClstatus"
    Me.sblblClstatus.Size = New System.Drawing.Size(33, 11)
    Me.sblblClstatus.StyleController = Me.stcLabelController
    Me.sblblClstatus.TabIndex = 27
    Me.sblblClstatus.Text = "Created"
    '
    'LabelControl35
    '
    Me.LabelControl35.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl35.Appearance.Options.UseFont = True
    Me.LabelControl35.Location = New System.Drawing.Point(4, 5)
    Me.LabelControl35.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl35.Name = "LabelControl35"
    Me.LabelControl35.Size = New System.Drawing.Size(33, 11)
    Me.LabelControl35.StyleController = Me.stcLabelController
    Me.LabelControl35.TabIndex = 26
    Me.LabelControl35.Text = "Created"
    '
    'LabelControl12
    '
    Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl12.Appearance.Options.UseFont = True
    Me.LabelControl12.Location = New System.Drawing.Point(262, 29)
    Me.LabelControl12.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl12.Name = "LabelControl12"
    Me.LabelControl12.Size = New System.Drawing.Size(58, 11)
    Me.LabelControl12.StyleController = Me.stcLabelController
    Me.LabelControl12.TabIndex = 28
    Me.LabelControl12.Text = "Client Status"
    '
    'sblblmaker
    '
    Me.sblblmaker.Location = New System.Drawing.Point(395, 5)
    Me.sblblmaker.Margin = New System.Windows.Forms.Padding(2)
    Me.sblblmaker.Name = "sblblmaker"
    Me.sblblmaker.Size = New System.Drawing.Size(31, 11)
    Me.sblblmaker.StyleController = Me.stcLabelController
    Me.sblblmaker.TabIndex = 30
    Me.sblblmaker.Text = "maker"
    '
    'LabelControl37
    '
    Me.LabelControl37.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl37.Appearance.Options.UseFont = True
    Me.LabelControl37.Location = New System.Drawing.Point(344, 5)
    Me.LabelControl37.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl37.Name = "LabelControl37"
    Me.LabelControl37.Size = New System.Drawing.Size(31, 11)
    Me.LabelControl37.StyleController = Me.stcLabelController
    Me.LabelControl37.TabIndex = 29
    Me.LabelControl37.Text = "Status"
    '
    'LabelControl33
    '
    Me.LabelControl33.Location = New System.Drawing.Point(149, 3)
    Me.LabelControl33.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl33.Name = "LabelControl33"
    Me.LabelControl33.Size = New System.Drawing.Size(6, 11)
    Me.LabelControl33.StyleController = Me.stcLabelController
    Me.LabelControl33.TabIndex = 28
    Me.LabelControl33.Text = ":"
    '
    'GroupControl13
    '
    Me.GroupControl13.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupControl13.AppearanceCaption.Options.UseFont = True
    Me.GroupControl13.Controls.Add(Me.sblblmaker)
    Me.GroupControl13.Controls.Add(Me.LabelControl37)
    Me.GroupControl13.Controls.Add(Me.LabelControl33)
    Me.GroupControl13.Controls.Add(Me.sblblClstatus)
    Me.GroupControl13.Controls.Add(Me.LabelControl35)
    Me.GroupControl13.Controls.Add(Me.LabelControl39)
    Me.GroupControl13.Controls.Add(Me.sblbldtInward)
    Me.GroupControl13.Controls.Add(Me.LabelControl34)
    Me.GroupControl13.Controls.Add(Me.GroupControl22)
    Me.GroupControl13.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.GroupControl13.Location = New System.Drawing.Point(0, 664)
    Me.GroupControl13.Margin = New System.Windows.Forms.Padding(2)
    Me.GroupControl13.Name = "GroupControl13"
    Me.GroupControl13.ShowCaption = False
    Me.GroupControl13.Size = New System.Drawing.Size(1002, 26)
    Me.GroupControl13.TabIndex = 289
    Me.GroupControl13.Text = "GroupControl22"
    '
    'LabelControl31
    '
    Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl31.Appearance.Options.UseFont = True
    Me.LabelControl31.Location = New System.Drawing.Point(13, 29)
    Me.LabelControl31.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl31.Name = "LabelControl31"
    Me.LabelControl31.Size = New System.Drawing.Size(45, 11)
    Me.LabelControl31.StyleController = Me.stcLabelController
    Me.LabelControl31.TabIndex = 25
    Me.LabelControl31.Text = "A/c Type"
    '
    'cmdTransmit
    '
    Me.cmdTransmit.Enabled = False
    Me.cmdTransmit.Location = New System.Drawing.Point(747, 50)
    Me.cmdTransmit.Margin = New System.Windows.Forms.Padding(2)
    Me.cmdTransmit.Name = "cmdTransmit"
    Me.cmdTransmit.Size = New System.Drawing.Size(132, 18)
    Me.cmdTransmit.StyleController = Me.stcLabelController
    Me.cmdTransmit.TabIndex = 38
    Me.cmdTransmit.Text = "Fetch Ac Details"
    '
    'ctxtCdslBoId
    '
    Me.ctxtCdslBoId.Location = New System.Drawing.Point(335, 49)
    Me.ctxtCdslBoId.Margin = New System.Windows.Forms.Padding(2)
    Me.ctxtCdslBoId.Name = "ctxtCdslBoId"
    Me.ctxtCdslBoId.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ctxtCdslBoId.Properties.Appearance.Options.UseFont = True
    Me.ctxtCdslBoId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.ctxtCdslBoId.Size = New System.Drawing.Size(171, 18)
    Me.ctxtCdslBoId.StyleController = Me.stcTextController
    Me.ctxtCdslBoId.TabIndex = 36
    '
    'LabelControl40
    '
    Me.LabelControl40.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl40.Appearance.Options.UseFont = True
    Me.LabelControl40.Location = New System.Drawing.Point(262, 51)
    Me.LabelControl40.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl40.Name = "LabelControl40"
    Me.LabelControl40.Size = New System.Drawing.Size(46, 11)
    Me.LabelControl40.StyleController = Me.stcLabelController
    Me.LabelControl40.TabIndex = 37
    Me.LabelControl40.Text = "CDSL BOID"
    '
    'grpClientDetails
    '
    Me.grpClientDetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
    Me.grpClientDetails.AppearanceCaption.Options.UseFont = True
    Me.grpClientDetails.Controls.Add(Me.pnlPANWiseModify)
    Me.grpClientDetails.Controls.Add(Me.cmdTransmit)
    Me.grpClientDetails.Controls.Add(Me.ctxtCdslBoId)
    Me.grpClientDetails.Controls.Add(Me.LabelControl40)
    Me.grpClientDetails.Controls.Add(Me.ctxtNsdlBoId)
    Me.grpClientDetails.Controls.Add(Me.LabelControl38)
    Me.grpClientDetails.Controls.Add(Me.ctxtLdCode)
    Me.grpClientDetails.Controls.Add(Me.LabelControl36)
    Me.grpClientDetails.Controls.Add(Me.ctxtAccountType)
    Me.grpClientDetails.Controls.Add(Me.ctxtClientName)
    Me.grpClientDetails.Controls.Add(Me.LabelControl13)
    Me.grpClientDetails.Controls.Add(Me.ctxtclientcode)
    Me.grpClientDetails.Controls.Add(Me.LabelControl12)
    Me.grpClientDetails.Controls.Add(Me.LabelControl31)
    Me.grpClientDetails.Dock = System.Windows.Forms.DockStyle.Top
    Me.grpClientDetails.Location = New System.Drawing.Point(0, 29)
    Me.grpClientDetails.Margin = New System.Windows.Forms.Padding(2)
    Me.grpClientDetails.Name = "grpClientDetails"
    Me.grpClientDetails.Padding = New System.Windows.Forms.Padding(2)
    Me.grpClientDetails.Size = New System.Drawing.Size(1002, 107)
    Me.grpClientDetails.TabIndex = 288
    Me.grpClientDetails.Text = "Client Details"
    '
    'pnlPANWiseModify
    '
    Me.pnlPANWiseModify.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.pnlPANWiseModify.Controls.Add(Me.LabelControl81)
    Me.pnlPANWiseModify.Controls.Add(Me.chkPANwiseUpdate)
    Me.pnlPANWiseModify.Controls.Add(Me.lePANClientDetails)
    Me.pnlPANWiseModify.Location = New System.Drawing.Point(13, 76)
    Me.pnlPANWiseModify.Name = "pnlPANWiseModify"
    Me.pnlPANWiseModify.Size = New System.Drawing.Size(513, 25)
    Me.pnlPANWiseModify.TabIndex = 55
    Me.pnlPANWiseModify.Visible = False
    '
    'LabelControl81
    '
    Me.LabelControl81.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelControl81.Appearance.Options.UseFont = True
    Me.LabelControl81.Location = New System.Drawing.Point(4, 5)
    Me.LabelControl81.Margin = New System.Windows.Forms.Padding(2)
    Me.LabelControl81.Name = "LabelControl81"
    Me.LabelControl81.Size = New System.Drawing.Size(85, 11)
    Me.LabelControl81.StyleController = Me.stcLabelController
    Me.LabelControl81.TabIndex = 41
    Me.LabelControl81.Text = "Apply Pan Wise "
    '
    'chkPANwiseUpdate
    '
    Me.chkPANwiseUpdate.Location = New System.Drawing.Point(98, 3)
    Me.chkPANwiseUpdate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
    Me.chkPANwiseUpdate.MenuManager = Me.brMainMenu
    Me.chkPANwiseUpdate.Name = "chkPANwiseUpdate"
    Me.chkPANwiseUpdate.Properties.Caption = ""
    Me.chkPANwiseUpdate.Size = New System.Drawing.Size(20, 19)
    Me.chkPANwiseUpdate.TabIndex = 53
    '
    'lePANClientDetails
    '
    Me.lePANClientDetails.Location = New System.Drawing.Point(126, 2)
    Me.lePANClientDetails.MenuManager = Me.brMainMenu
    Me.lePANClientDetails.Name = "lePANClientDetails"
    Me.lePANClientDetails.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.lePANClientDetails.Properties.DisplayMember = "ldcode"
    Me.lePANClientDetails.Properties.NullText = ""
    Me.lePANClientDetails.Properties.PopupView = Me.SearchLookupEditView
    RepositoryItemCheckEditPopup.AutoHeight = False
    RepositoryItemCheckEditPopup.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    RepositoryItemCheckEditPopup.ValueChecked = "Y"
    RepositoryItemCheckEditPopup.ValueGrayed = "N"
    RepositoryItemCheckEditPopup.ValueUnchecked = "N"
    Me.lePANClientDetails.Properties.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemCheckEditPopup, Me.RepositoryItemCheckEdit13, Me.RepositoryItemCheckEdit12, Me.RepositoryItemCheckEdit11, Me.RepositoryItemCheckEdit10, Me.RepositoryItemCheckEdit9, Me.RepositoryItemCheckEdit8, Me.RepositoryItemCheckEdit7, Me.RepositoryItemCheckEdit6, Me.RepositoryItemCheckEdit5, Me.RepositoryItemCheckEdit4, Me.RepositoryItemCheckEdit3, Me.RepositoryItemCheckEdit2, Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit54})
    Me.lePANClientDetails.Properties.ValueMember = "ldcode"
    Me.lePANClientDetails.Separator = Global.Microsoft.VisualBasic.ChrW(44)
    Me.lePANClientDetails.Size = New System.Drawing.Size(379, 18)
    Me.lePANClientDetails.StyleController = Me.stcTextController
    Me.lePANClientDetails.TabIndex = 40
    '
    'SearchLookupEditView
    '
    Me.SearchLookupEditView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.SearchLookupEditView.Name = "CCMSearchLookupEditView1"
    Me.SearchLookupEditView.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.SearchLookupEditView.OptionsSelection.MultiSelect = True
    Me.SearchLookupEditView.OptionsView.ShowGroupPanel = False
    Me.SearchLookupEditView.SelectColumnName = Nothing
    '
    'RepositoryItemCheckEdit54
    '
    Me.RepositoryItemCheckEdit54.AutoHeight = False
    Me.RepositoryItemCheckEdit54.Name = "RepositoryItemCheckEdit54"
    Me.RepositoryItemCheckEdit54.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
    Me.RepositoryItemCheckEdit54.ValueChecked = "Y"
    Me.RepositoryItemCheckEdit54.ValueGrayed = "N"
    Me.RepositoryItemCheckEdit54.ValueUnchecked = "N"
    '
    'UsrFATCADet1
    '
    Me.UsrFATCADet1.Appearance.Font = New System.Drawing.Font("Segoe UI", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UsrFATCADet1.Appearance.Options.UseFont = True
    Me.UsrFATCADet1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.UsrFATCADet1.Location = New System.Drawing.Point(0, 136)
    Me.UsrFATCADet1.Name = "UsrFATCADet1"
    Me.UsrFATCADet1.Size = New System.Drawing.Size(1002, 528)
    Me.UsrFATCADet1.TabIndex = 290
    '
    'FrmFatcaModification
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1002, 690)
    Me.Controls.Add(Me.UsrFATCADet1)
    Me.Controls.Add(Me.GroupControl13)
    Me.Controls.Add(Me.grpClientDetails)
    Me.Controls.Add(Me.barDockControlLeft)
    Me.Controls.Add(Me.barDockControlRight)
    Me.Controls.Add(Me.barDockControlBottom)
    Me.Controls.Add(Me.barDockControlTop)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "FrmFatcaModification"
    Me.Text = "FATCA Modification"
    CType(Me.RepositoryItemCheckEdit13, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit12, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit11, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit10, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit9, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit8, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit7, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctxtAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grpnsdladdressdetails, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GroupControl22, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl22.ResumeLayout(False)
    CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupControl13.ResumeLayout(False)
    Me.GroupControl13.PerformLayout()
    CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grpClientDetails, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpClientDetails.ResumeLayout(False)
    Me.grpClientDetails.PerformLayout()
    CType(Me.pnlPANWiseModify, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlPANWiseModify.ResumeLayout(False)
    Me.pnlPANWiseModify.PerformLayout()
    CType(Me.chkPANwiseUpdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(RepositoryItemCheckEditPopup, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lePANClientDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.SearchLookupEditView, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemCheckEdit54, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

    End Sub

End Class
