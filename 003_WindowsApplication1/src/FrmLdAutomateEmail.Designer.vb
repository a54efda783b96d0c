Partial Class FrmLdAutomateEmail
    Inherits FrmLdBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdAutomateEmail))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarMgrPopup = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.mnuAllYes = New DevExpress.XtraBars.BarButtonItem()
        Me.mnuAllNo = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop_Email = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom_Email = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft_Email = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight_Email = New DevExpress.XtraBars.BarDockControl()
        Me.PopUpmnuGrid = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.colCFIRMNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCREPORTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCREPORTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCEMAIL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colREPORTNAME1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEMAIL1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colREPORTNAME2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEMAIL2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colREPORTNAME3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEMAIL3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colREPORTNAME4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEMAIL4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCREPORTNAME1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCEMAIL1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCREPORTNAME2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCEMAIL2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCREPORTNAME3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCEMAIL3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCREPORTNAME4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCEMAIL4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCREPORTNAME5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCEMAIL5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCREPORTNAME6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCEMAIL6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colkey11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCREPORTNAME7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCEMAIL7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colINTERVALDAYS11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSTARTDATE12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayCtrlAutomation = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtClientType = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colFirmCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCFIRMNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrpCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.ldlCode = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grConReportDetail = New DevExpress.XtraGrid.GridControl()
        Me.grvwReportDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colReportCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colReportName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepImgCboEmail = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.colDays = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepSpinDays = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.colStartDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepDateStartDt = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.colNextDue = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarMgrPopup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopUpmnuGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlAutomation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlAutomation.SuspendLayout()
        CType(Me.ctxtClientType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ldlCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConReportDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwReportDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepImgCboEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepSpinDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepDateStartDt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepDateStartDt.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.grConReportDetail)
        Me.MainPanel.Controls.Add(Me.LayCtrlAutomation)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MainPanel.Size = New System.Drawing.Size(1007, 566)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlAutomation, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConReportDetail, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 488)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grConAllData.Size = New System.Drawing.Size(1003, 76)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Delete.ico")
        Me.ImageList1.Images.SetKeyName(1, "ledicon.jpg")
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "fill_down.png")
        '
        'BarMgrPopup
        '
        Me.BarMgrPopup.DockControls.Add(Me.barDockControlTop)
        Me.BarMgrPopup.DockControls.Add(Me.barDockControlBottom)
        Me.BarMgrPopup.DockControls.Add(Me.barDockControlLeft)
        Me.BarMgrPopup.DockControls.Add(Me.barDockControlRight)
        Me.BarMgrPopup.DockWindowTabFont = New System.Drawing.Font("Tahoma", 7.8!)
        Me.BarMgrPopup.Form = Me
        Me.BarMgrPopup.HideBarsWhenMerging = False
        Me.BarMgrPopup.Images = Me.ImageList1
        Me.BarMgrPopup.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuAllYes, Me.mnuAllNo})
        Me.BarMgrPopup.MaxItemId = 2
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarMgrPopup
        Me.barDockControlTop.Size = New System.Drawing.Size(1007, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 626)
        Me.barDockControlBottom.Manager = Me.BarMgrPopup
        Me.barDockControlBottom.Size = New System.Drawing.Size(1007, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarMgrPopup
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 626)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1007, 0)
        Me.barDockControlRight.Manager = Me.BarMgrPopup
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 626)
        '
        'mnuAllYes
        '
        Me.mnuAllYes.Caption = "Delete All"
        Me.mnuAllYes.Id = 0
        Me.mnuAllYes.ImageOptions.ImageIndex = 1
        Me.mnuAllYes.Name = "mnuAllYes"
        '
        'mnuAllNo
        '
        Me.mnuAllNo.Caption = "Cancel Delete"
        Me.mnuAllNo.Id = 1
        Me.mnuAllNo.ImageOptions.ImageIndex = 0
        Me.mnuAllNo.Name = "mnuAllNo"
        '
        'barDockControlTop_Email
        '
        Me.barDockControlTop_Email.CausesValidation = False
        Me.barDockControlTop_Email.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop_Email.Location = New System.Drawing.Point(0, 28)
        Me.barDockControlTop_Email.Manager = Nothing
        Me.barDockControlTop_Email.Size = New System.Drawing.Size(1007, 0)
        '
        'barDockControlBottom_Email
        '
        Me.barDockControlBottom_Email.CausesValidation = False
        Me.barDockControlBottom_Email.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom_Email.Location = New System.Drawing.Point(0, 594)
        Me.barDockControlBottom_Email.Manager = Nothing
        Me.barDockControlBottom_Email.Size = New System.Drawing.Size(1007, 0)
        '
        'barDockControlLeft_Email
        '
        Me.barDockControlLeft_Email.CausesValidation = False
        Me.barDockControlLeft_Email.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft_Email.Location = New System.Drawing.Point(0, 28)
        Me.barDockControlLeft_Email.Manager = Nothing
        Me.barDockControlLeft_Email.Size = New System.Drawing.Size(0, 566)
        '
        'barDockControlRight_Email
        '
        Me.barDockControlRight_Email.CausesValidation = False
        Me.barDockControlRight_Email.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight_Email.Location = New System.Drawing.Point(1007, 28)
        Me.barDockControlRight_Email.Manager = Nothing
        Me.barDockControlRight_Email.Size = New System.Drawing.Size(0, 566)
        '
        'PopUpmnuGrid
        '
        Me.PopUpmnuGrid.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAllYes, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuAllNo)})
        Me.PopUpmnuGrid.Manager = Me.BarMgrPopup
        Me.PopUpmnuGrid.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.PopUpmnuGrid.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.PopUpmnuGrid.MenuCaption = "Menu"
        Me.PopUpmnuGrid.Name = "PopUpmnuGrid"
        '
        'colCFIRMNUMBER
        '
        Me.colCFIRMNUMBER.FieldName = "CFIRMNUMBER"
        Me.colCFIRMNUMBER.Name = "colCFIRMNUMBER"
        Me.colCFIRMNUMBER.Visible = True
        Me.colCFIRMNUMBER.VisibleIndex = 0
        '
        'colCCLIENTCODE
        '
        Me.colCCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.colCCLIENTCODE.Name = "colCCLIENTCODE"
        Me.colCCLIENTCODE.Visible = True
        Me.colCCLIENTCODE.VisibleIndex = 1
        '
        'colCREPORTCODE
        '
        Me.colCREPORTCODE.FieldName = "CREPORTCODE"
        Me.colCREPORTCODE.Name = "colCREPORTCODE"
        Me.colCREPORTCODE.Visible = True
        Me.colCREPORTCODE.VisibleIndex = 2
        '
        'colkey
        '
        Me.colkey.FieldName = "key"
        Me.colkey.Name = "colkey"
        Me.colkey.Visible = True
        Me.colkey.VisibleIndex = 0
        '
        'GridColumn1
        '
        Me.GridColumn1.FieldName = "CFIRMNUMBER"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        '
        'GridColumn2
        '
        Me.GridColumn2.FieldName = "CCLIENTCODE"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        '
        'GridColumn3
        '
        Me.GridColumn3.FieldName = "CREPORTCODE"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        '
        'colCREPORTNAME
        '
        Me.colCREPORTNAME.FieldName = "CREPORTNAME"
        Me.colCREPORTNAME.Name = "colCREPORTNAME"
        Me.colCREPORTNAME.Visible = True
        Me.colCREPORTNAME.VisibleIndex = 4
        '
        'colCEMAIL
        '
        Me.colCEMAIL.FieldName = "CEMAIL"
        Me.colCEMAIL.Name = "colCEMAIL"
        Me.colCEMAIL.Visible = True
        Me.colCEMAIL.VisibleIndex = 5
        '
        'colINTERVALDAYS
        '
        Me.colINTERVALDAYS.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS.Name = "colINTERVALDAYS"
        Me.colINTERVALDAYS.Visible = True
        Me.colINTERVALDAYS.VisibleIndex = 6
        '
        'colSTARTDATE1
        '
        Me.colSTARTDATE1.FieldName = "dLstUpdate"
        Me.colSTARTDATE1.Name = "colSTARTDATE1"
        Me.colSTARTDATE1.Visible = True
        Me.colSTARTDATE1.VisibleIndex = 7
        '
        'colkey1
        '
        Me.colkey1.FieldName = "key"
        Me.colkey1.Name = "colkey1"
        Me.colkey1.Visible = True
        Me.colkey1.VisibleIndex = 0
        '
        'GridColumn4
        '
        Me.GridColumn4.FieldName = "CFIRMNUMBER"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        '
        'GridColumn5
        '
        Me.GridColumn5.FieldName = "CCLIENTCODE"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        '
        'GridColumn6
        '
        Me.GridColumn6.FieldName = "CREPORTCODE"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 3
        '
        'colREPORTNAME1
        '
        Me.colREPORTNAME1.FieldName = "REPORTNAME"
        Me.colREPORTNAME1.Name = "colREPORTNAME1"
        Me.colREPORTNAME1.Visible = True
        Me.colREPORTNAME1.VisibleIndex = 4
        '
        'colEMAIL1
        '
        Me.colEMAIL1.FieldName = "EMAIL"
        Me.colEMAIL1.Name = "colEMAIL1"
        Me.colEMAIL1.Visible = True
        Me.colEMAIL1.VisibleIndex = 5
        '
        'colINTERVALDAYS1
        '
        Me.colINTERVALDAYS1.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS1.Name = "colINTERVALDAYS1"
        Me.colINTERVALDAYS1.Visible = True
        Me.colINTERVALDAYS1.VisibleIndex = 6
        '
        'colSTARTDATE2
        '
        Me.colSTARTDATE2.FieldName = "dLstUpdate"
        Me.colSTARTDATE2.Name = "colSTARTDATE2"
        Me.colSTARTDATE2.Visible = True
        Me.colSTARTDATE2.VisibleIndex = 7
        '
        'colkey2
        '
        Me.colkey2.FieldName = "key"
        Me.colkey2.Name = "colkey2"
        Me.colkey2.Visible = True
        Me.colkey2.VisibleIndex = 0
        '
        'GridColumn7
        '
        Me.GridColumn7.FieldName = "CFIRMNUMBER"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 1
        '
        'GridColumn8
        '
        Me.GridColumn8.FieldName = "CCLIENTCODE"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 2
        '
        'GridColumn9
        '
        Me.GridColumn9.FieldName = "CREPORTCODE"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 3
        '
        'colREPORTNAME2
        '
        Me.colREPORTNAME2.FieldName = "REPORTNAME"
        Me.colREPORTNAME2.Name = "colREPORTNAME2"
        Me.colREPORTNAME2.Visible = True
        Me.colREPORTNAME2.VisibleIndex = 4
        '
        'colEMAIL2
        '
        Me.colEMAIL2.FieldName = "EMAIL"
        Me.colEMAIL2.Name = "colEMAIL2"
        Me.colEMAIL2.Visible = True
        Me.colEMAIL2.VisibleIndex = 5
        '
        'colINTERVALDAYS2
        '
        Me.colINTERVALDAYS2.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS2.Name = "colINTERVALDAYS2"
        Me.colINTERVALDAYS2.Visible = True
        Me.colINTERVALDAYS2.VisibleIndex = 6
        '
        'colSTARTDATE3
        '
        Me.colSTARTDATE3.FieldName = "dLstUpdate"
        Me.colSTARTDATE3.Name = "colSTARTDATE3"
        Me.colSTARTDATE3.Visible = True
        Me.colSTARTDATE3.VisibleIndex = 7
        '
        'colkey3
        '
        Me.colkey3.FieldName = "key"
        Me.colkey3.Name = "colkey3"
        Me.colkey3.Visible = True
        Me.colkey3.VisibleIndex = 0
        '
        'GridColumn10
        '
        Me.GridColumn10.FieldName = "CFIRMNUMBER"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 1
        '
        'GridColumn11
        '
        Me.GridColumn11.FieldName = "CCLIENTCODE"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        '
        'GridColumn12
        '
        Me.GridColumn12.FieldName = "CREPORTCODE"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 3
        '
        'colREPORTNAME3
        '
        Me.colREPORTNAME3.FieldName = "REPORTNAME"
        Me.colREPORTNAME3.Name = "colREPORTNAME3"
        Me.colREPORTNAME3.Visible = True
        Me.colREPORTNAME3.VisibleIndex = 4
        '
        'colEMAIL3
        '
        Me.colEMAIL3.FieldName = "EMAIL"
        Me.colEMAIL3.Name = "colEMAIL3"
        Me.colEMAIL3.Visible = True
        Me.colEMAIL3.VisibleIndex = 5
        '
        'colINTERVALDAYS3
        '
        Me.colINTERVALDAYS3.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS3.Name = "colINTERVALDAYS3"
        Me.colINTERVALDAYS3.Visible = True
        Me.colINTERVALDAYS3.VisibleIndex = 6
        '
        'colSTARTDATE4
        '
        Me.colSTARTDATE4.FieldName = "dLstUpdate"
        Me.colSTARTDATE4.Name = "colSTARTDATE4"
        Me.colSTARTDATE4.Visible = True
        Me.colSTARTDATE4.VisibleIndex = 7
        '
        'colkey4
        '
        Me.colkey4.FieldName = "key"
        Me.colkey4.Name = "colkey4"
        Me.colkey4.Visible = True
        Me.colkey4.VisibleIndex = 0
        '
        'GridColumn13
        '
        Me.GridColumn13.FieldName = "CFIRMNUMBER"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 1
        '
        'GridColumn14
        '
        Me.GridColumn14.FieldName = "CCLIENTCODE"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 2
        '
        'GridColumn15
        '
        Me.GridColumn15.FieldName = "CREPORTCODE"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 3
        '
        'colREPORTNAME4
        '
        Me.colREPORTNAME4.FieldName = "REPORTNAME"
        Me.colREPORTNAME4.Name = "colREPORTNAME4"
        Me.colREPORTNAME4.Visible = True
        Me.colREPORTNAME4.VisibleIndex = 4
        '
        'colEMAIL4
        '
        Me.colEMAIL4.FieldName = "EMAIL"
        Me.colEMAIL4.Name = "colEMAIL4"
        Me.colEMAIL4.Visible = True
        Me.colEMAIL4.VisibleIndex = 5
        '
        'colINTERVALDAYS4
        '
        Me.colINTERVALDAYS4.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS4.Name = "colINTERVALDAYS4"
        Me.colINTERVALDAYS4.Visible = True
        Me.colINTERVALDAYS4.VisibleIndex = 6
        '
        'colSTARTDATE5
        '
        Me.colSTARTDATE5.FieldName = "dLstUpdate"
        Me.colSTARTDATE5.Name = "colSTARTDATE5"
        Me.colSTARTDATE5.Visible = True
        Me.colSTARTDATE5.VisibleIndex = 7
        '
        'colkey5
        '
        Me.colkey5.FieldName = "key"
        Me.colkey5.Name = "colkey5"
        Me.colkey5.Visible = True
        Me.colkey5.VisibleIndex = 0
        '
        'GridColumn16
        '
        Me.GridColumn16.FieldName = "CFIRMNUMBER"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 1
        '
        'GridColumn17
        '
        Me.GridColumn17.FieldName = "CCLIENTCODE"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 2
        '
        'GridColumn18
        '
        Me.GridColumn18.FieldName = "CREPORTCODE"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 3
        '
        'colCREPORTNAME1
        '
        Me.colCREPORTNAME1.FieldName = "CREPORTNAME"
        Me.colCREPORTNAME1.Name = "colCREPORTNAME1"
        Me.colCREPORTNAME1.Visible = True
        Me.colCREPORTNAME1.VisibleIndex = 4
        '
        'colCEMAIL1
        '
        Me.colCEMAIL1.FieldName = "CEMAIL"
        Me.colCEMAIL1.Name = "colCEMAIL1"
        Me.colCEMAIL1.Visible = True
        Me.colCEMAIL1.VisibleIndex = 5
        '
        'colINTERVALDAYS5
        '
        Me.colINTERVALDAYS5.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS5.Name = "colINTERVALDAYS5"
        Me.colINTERVALDAYS5.Visible = True
        Me.colINTERVALDAYS5.VisibleIndex = 6
        '
        'colSTARTDATE6
        '
        Me.colSTARTDATE6.FieldName = "dLstUpdate"
        Me.colSTARTDATE6.Name = "colSTARTDATE6"
        Me.colSTARTDATE6.Visible = True
        Me.colSTARTDATE6.VisibleIndex = 7
        '
        'colkey6
        '
        Me.colkey6.FieldName = "key"
        Me.colkey6.Name = "colkey6"
        Me.colkey6.Visible = True
        Me.colkey6.VisibleIndex = 0
        '
        'GridColumn19
        '
        Me.GridColumn19.FieldName = "CFIRMNUMBER"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 1
        '
        'GridColumn20
        '
        Me.GridColumn20.FieldName = "CCLIENTCODE"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 2
        '
        'GridColumn21
        '
        Me.GridColumn21.FieldName = "CREPORTCODE"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 3
        '
        'colCREPORTNAME2
        '
        Me.colCREPORTNAME2.FieldName = "CREPORTNAME"
        Me.colCREPORTNAME2.Name = "colCREPORTNAME2"
        Me.colCREPORTNAME2.Visible = True
        Me.colCREPORTNAME2.VisibleIndex = 4
        '
        'colCEMAIL2
        '
        Me.colCEMAIL2.FieldName = "CEMAIL"
        Me.colCEMAIL2.Name = "colCEMAIL2"
        Me.colCEMAIL2.Visible = True
        Me.colCEMAIL2.VisibleIndex = 5
        '
        'colINTERVALDAYS6
        '
        Me.colINTERVALDAYS6.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS6.Name = "colINTERVALDAYS6"
        Me.colINTERVALDAYS6.Visible = True
        Me.colINTERVALDAYS6.VisibleIndex = 6
        '
        'colSTARTDATE7
        '
        Me.colSTARTDATE7.FieldName = "dLstUpdate"
        Me.colSTARTDATE7.Name = "colSTARTDATE7"
        Me.colSTARTDATE7.Visible = True
        Me.colSTARTDATE7.VisibleIndex = 7
        '
        'colkey7
        '
        Me.colkey7.FieldName = "key"
        Me.colkey7.Name = "colkey7"
        Me.colkey7.Visible = True
        Me.colkey7.VisibleIndex = 0
        '
        'GridColumn22
        '
        Me.GridColumn22.FieldName = "CFIRMNUMBER"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 1
        '
        'GridColumn23
        '
        Me.GridColumn23.FieldName = "CCLIENTCODE"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 2
        '
        'GridColumn24
        '
        Me.GridColumn24.FieldName = "CREPORTCODE"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 3
        '
        'colCREPORTNAME3
        '
        Me.colCREPORTNAME3.FieldName = "CREPORTNAME"
        Me.colCREPORTNAME3.Name = "colCREPORTNAME3"
        Me.colCREPORTNAME3.Visible = True
        Me.colCREPORTNAME3.VisibleIndex = 4
        '
        'colCEMAIL3
        '
        Me.colCEMAIL3.FieldName = "CEMAIL"
        Me.colCEMAIL3.Name = "colCEMAIL3"
        Me.colCEMAIL3.Visible = True
        Me.colCEMAIL3.VisibleIndex = 5
        '
        'colINTERVALDAYS7
        '
        Me.colINTERVALDAYS7.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS7.Name = "colINTERVALDAYS7"
        Me.colINTERVALDAYS7.Visible = True
        Me.colINTERVALDAYS7.VisibleIndex = 6
        '
        'colSTARTDATE8
        '
        Me.colSTARTDATE8.FieldName = "dLstUpdate"
        Me.colSTARTDATE8.Name = "colSTARTDATE8"
        Me.colSTARTDATE8.Visible = True
        Me.colSTARTDATE8.VisibleIndex = 7
        '
        'colkey8
        '
        Me.colkey8.FieldName = "key"
        Me.colkey8.Name = "colkey8"
        Me.colkey8.Visible = True
        Me.colkey8.VisibleIndex = 0
        '
        'GridColumn25
        '
        Me.GridColumn25.FieldName = "CFIRMNUMBER"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 1
        '
        'GridColumn26
        '
        Me.GridColumn26.FieldName = "CCLIENTCODE"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 2
        '
        'GridColumn27
        '
        Me.GridColumn27.FieldName = "CREPORTCODE"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 3
        '
        'colCREPORTNAME4
        '
        Me.colCREPORTNAME4.FieldName = "CREPORTNAME"
        Me.colCREPORTNAME4.Name = "colCREPORTNAME4"
        Me.colCREPORTNAME4.Visible = True
        Me.colCREPORTNAME4.VisibleIndex = 4
        '
        'colCEMAIL4
        '
        Me.colCEMAIL4.FieldName = "CEMAIL"
        Me.colCEMAIL4.Name = "colCEMAIL4"
        Me.colCEMAIL4.Visible = True
        Me.colCEMAIL4.VisibleIndex = 5
        '
        'colINTERVALDAYS8
        '
        Me.colINTERVALDAYS8.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS8.Name = "colINTERVALDAYS8"
        Me.colINTERVALDAYS8.Visible = True
        Me.colINTERVALDAYS8.VisibleIndex = 6
        '
        'colSTARTDATE9
        '
        Me.colSTARTDATE9.FieldName = "dLstUpdate"
        Me.colSTARTDATE9.Name = "colSTARTDATE9"
        Me.colSTARTDATE9.Visible = True
        Me.colSTARTDATE9.VisibleIndex = 7
        '
        'colkey9
        '
        Me.colkey9.FieldName = "key"
        Me.colkey9.Name = "colkey9"
        Me.colkey9.Visible = True
        Me.colkey9.VisibleIndex = 0
        '
        'GridColumn28
        '
        Me.GridColumn28.FieldName = "CFIRMNUMBER"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 1
        '
        'GridColumn29
        '
        Me.GridColumn29.FieldName = "CCLIENTCODE"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Visible = True
        Me.GridColumn29.VisibleIndex = 2
        '
        'GridColumn30
        '
        Me.GridColumn30.FieldName = "CREPORTCODE"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Visible = True
        Me.GridColumn30.VisibleIndex = 3
        '
        'colCREPORTNAME5
        '
        Me.colCREPORTNAME5.FieldName = "CREPORTNAME"
        Me.colCREPORTNAME5.Name = "colCREPORTNAME5"
        Me.colCREPORTNAME5.Visible = True
        Me.colCREPORTNAME5.VisibleIndex = 4
        '
        'colCEMAIL5
        '
        Me.colCEMAIL5.FieldName = "CEMAIL"
        Me.colCEMAIL5.Name = "colCEMAIL5"
        Me.colCEMAIL5.Visible = True
        Me.colCEMAIL5.VisibleIndex = 5
        '
        'colINTERVALDAYS9
        '
        Me.colINTERVALDAYS9.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS9.Name = "colINTERVALDAYS9"
        Me.colINTERVALDAYS9.Visible = True
        Me.colINTERVALDAYS9.VisibleIndex = 6
        '
        'colSTARTDATE10
        '
        Me.colSTARTDATE10.FieldName = "dLstUpdate"
        Me.colSTARTDATE10.Name = "colSTARTDATE10"
        Me.colSTARTDATE10.Visible = True
        Me.colSTARTDATE10.VisibleIndex = 7
        '
        'colkey10
        '
        Me.colkey10.FieldName = "key"
        Me.colkey10.Name = "colkey10"
        Me.colkey10.Visible = True
        Me.colkey10.VisibleIndex = 0
        '
        'GridColumn31
        '
        Me.GridColumn31.FieldName = "CFIRMNUMBER"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Visible = True
        Me.GridColumn31.VisibleIndex = 1
        '
        'GridColumn32
        '
        Me.GridColumn32.FieldName = "CCLIENTCODE"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Visible = True
        Me.GridColumn32.VisibleIndex = 2
        '
        'GridColumn33
        '
        Me.GridColumn33.FieldName = "CREPORTCODE"
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Visible = True
        Me.GridColumn33.VisibleIndex = 3
        '
        'colCREPORTNAME6
        '
        Me.colCREPORTNAME6.FieldName = "CREPORTNAME"
        Me.colCREPORTNAME6.Name = "colCREPORTNAME6"
        Me.colCREPORTNAME6.Visible = True
        Me.colCREPORTNAME6.VisibleIndex = 4
        '
        'colCEMAIL6
        '
        Me.colCEMAIL6.FieldName = "CEMAIL"
        Me.colCEMAIL6.Name = "colCEMAIL6"
        Me.colCEMAIL6.Visible = True
        Me.colCEMAIL6.VisibleIndex = 5
        '
        'colINTERVALDAYS10
        '
        Me.colINTERVALDAYS10.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS10.Name = "colINTERVALDAYS10"
        Me.colINTERVALDAYS10.Visible = True
        Me.colINTERVALDAYS10.VisibleIndex = 6
        '
        'colSTARTDATE11
        '
        Me.colSTARTDATE11.FieldName = "dLstUpdate"
        Me.colSTARTDATE11.Name = "colSTARTDATE11"
        Me.colSTARTDATE11.Visible = True
        Me.colSTARTDATE11.VisibleIndex = 7
        '
        'colkey11
        '
        Me.colkey11.FieldName = "key"
        Me.colkey11.Name = "colkey11"
        Me.colkey11.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
        Me.colkey11.Visible = True
        Me.colkey11.VisibleIndex = 0
        '
        'GridColumn34
        '
        Me.GridColumn34.FieldName = "CFIRMNUMBER"
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
        Me.GridColumn34.Visible = True
        Me.GridColumn34.VisibleIndex = 1
        Me.GridColumn34.Width = 110
        '
        'GridColumn35
        '
        Me.GridColumn35.FieldName = "CCLIENTCODE"
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
        Me.GridColumn35.Visible = True
        Me.GridColumn35.VisibleIndex = 2
        Me.GridColumn35.Width = 105
        '
        'GridColumn36
        '
        Me.GridColumn36.FieldName = "CREPORTCODE"
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 3
        Me.GridColumn36.Width = 111
        '
        'colCREPORTNAME7
        '
        Me.colCREPORTNAME7.FieldName = "CREPORTNAME"
        Me.colCREPORTNAME7.Name = "colCREPORTNAME7"
        Me.colCREPORTNAME7.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
        Me.colCREPORTNAME7.Visible = True
        Me.colCREPORTNAME7.VisibleIndex = 4
        Me.colCREPORTNAME7.Width = 97
        '
        'colCEMAIL7
        '
        Me.colCEMAIL7.FieldName = "CEMAIL"
        Me.colCEMAIL7.Name = "colCEMAIL7"
        Me.colCEMAIL7.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
        Me.colCEMAIL7.Visible = True
        Me.colCEMAIL7.VisibleIndex = 5
        '
        'colINTERVALDAYS11
        '
        Me.colINTERVALDAYS11.FieldName = "INTERVALDAYS"
        Me.colINTERVALDAYS11.Name = "colINTERVALDAYS11"
        Me.colINTERVALDAYS11.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
        Me.colINTERVALDAYS11.Visible = True
        Me.colINTERVALDAYS11.VisibleIndex = 6
        Me.colINTERVALDAYS11.Width = 97
        '
        'colSTARTDATE12
        '
        Me.colSTARTDATE12.FieldName = "dLstUpdate"
        Me.colSTARTDATE12.Name = "colSTARTDATE12"
        Me.colSTARTDATE12.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
        Me.colSTARTDATE12.Visible = True
        Me.colSTARTDATE12.VisibleIndex = 7
        Me.colSTARTDATE12.Width = 80
        '
        'LayCtrlAutomation
        '
        Me.LayCtrlAutomation.Controls.Add(Me.ctxtClientType)
        Me.LayCtrlAutomation.Controls.Add(Me.ctxtClientCode)
        Me.LayCtrlAutomation.Controls.Add(Me.ctxtClientName)
        Me.LayCtrlAutomation.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlAutomation.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlAutomation.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayCtrlAutomation.Images = Me.imageCollection1
        Me.LayCtrlAutomation.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlAutomation.Name = "LayCtrlAutomation"
        Me.LayCtrlAutomation.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(592, 51, 250, 350))
        Me.LayCtrlAutomation.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlAutomation.Root = Me.LayoutControlGroup1
        Me.LayCtrlAutomation.Size = New System.Drawing.Size(1003, 232)
        Me.LayCtrlAutomation.StyleController = Me.StyleController
        Me.LayCtrlAutomation.TabIndex = 18
        Me.LayCtrlAutomation.Text = "LayoutControl1"
        '
        'ctxtClientType
        '
        Me.ctxtClientType.Enabled = False
        Me.ctxtClientType.Location = New System.Drawing.Point(149, 88)
        Me.ctxtClientType.Name = "ctxtClientType"
        Me.ctxtClientType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientType.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientType.Size = New System.Drawing.Size(469, 22)
        Me.ctxtClientType.StyleController = Me.LayCtrlAutomation
        Me.ctxtClientType.TabIndex = 24
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Enabled = False
        Me.ctxtClientCode.Location = New System.Drawing.Point(149, 62)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Properties.MaxLength = 10
        Me.ctxtClientCode.Size = New System.Drawing.Size(469, 22)
        Me.ctxtClientCode.StyleController = Me.LayCtrlAutomation
        Me.ctxtClientCode.TabIndex = 23
        Me.ctxtClientCode.ToolTip = "Enter Client Code"
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Enabled = False
        Me.ctxtClientName.Location = New System.Drawing.Point(149, 114)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Properties.MaxLength = 45
        Me.ctxtClientName.Size = New System.Drawing.Size(469, 22)
        Me.ctxtClientName.StyleController = Me.LayCtrlAutomation
        Me.ctxtClientName.TabIndex = 19
        Me.ctxtClientName.Tag = ""
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.Location = New System.Drawing.Point(626, 65)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(367, 151)
        Me.grconFirmDetails.TabIndex = 13
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.DetailHeight = 292
        Me.grVwFirmDetails.FixedLineWidth = 3
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = "Select"
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = "colSelect"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 49
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "Y"
        Me.RepChkSelect.ValueGrayed = "N"
        Me.RepChkSelect.ValueUnchecked = "N"
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFirmCode.AppearanceCell.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.Caption = "CFIRMNUMBER"
        Me.colFirmCode.FieldName = "CFIRMNUMBER"
        Me.colFirmCode.Name = "colFirmCode"
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colCFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.colCFIRMNAME.Caption = "Client Name"
        Me.colCFIRMNAME.FieldName = "CFIRMNAME"
        Me.colCFIRMNAME.Name = "colCFIRMNAME"
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 163
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colGrpCode.AppearanceCell.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.Caption = "CGROUPCODE"
        Me.colGrpCode.FieldName = "CGROUPCODE"
        Me.colGrpCode.Name = "colGrpCode"
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(149, 36)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(469, 22)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlAutomation
        Me.chkCboEditFirmNo.TabIndex = 17
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 3, 3)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1003, 232)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem1, Me.ldlCode, Me.SimpleLabelItem3, Me.LayoutControlItem4, Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.LayoutControlItem8, Me.LayoutControlItem3, Me.SimpleLabelItem2, Me.EmptySpaceItem1, Me.EmptySpaceItem2})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 3, 3)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1001, 226)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = "Automation"
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem1.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem1.CustomizationFormText = "Input Type:"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(143, 26)
        Me.SimpleLabelItem1.Text = "Input Type :"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(79, 15)
        '
        'ldlCode
        '
        Me.ldlCode.AllowHotTrack = False
        Me.ldlCode.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.ldlCode.AppearanceItemCaption.Options.UseFont = True
        Me.ldlCode.CustomizationFormText = "Client Code :"
        Me.ldlCode.Location = New System.Drawing.Point(0, 26)
        Me.ldlCode.Name = "ldlCode"
        Me.ldlCode.Size = New System.Drawing.Size(143, 26)
        Me.ldlCode.Text = "Client Code :"
        Me.ldlCode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.ldlCode.TextSize = New System.Drawing.Size(81, 15)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem3.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem3.CustomizationFormText = "Client Name :"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 78)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(143, 19)
        Me.SimpleLabelItem3.Text = "Client Name :"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(88, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtClientName
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(143, 78)
        Me.LayoutControlItem4.Name = "LayoutControlItem5"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(473, 26)
        Me.LayoutControlItem4.Tag = "CCLIENTNAME"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(143, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem3"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(473, 26)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(616, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(379, 190)
        Me.LayoutControlGroup2.Text = "Firm Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem2"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(371, 155)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtClientCode
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(143, 26)
        Me.LayoutControlItem8.Name = "LayoutControlItem1"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(473, 26)
        Me.LayoutControlItem8.Tag = "CCLIENTCODE"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtClientType
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(143, 52)
        Me.LayoutControlItem3.Name = "LayoutControlItem4"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(473, 26)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem2.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem2.CustomizationFormText = "Input Type :"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 52)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(143, 26)
        Me.SimpleLabelItem2.Text = "Input Type :"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(80, 15)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 97)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(143, 93)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(143, 104)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(473, 86)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'grConReportDetail
        '
        Me.grConReportDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConReportDetail.Location = New System.Drawing.Point(2, 234)
        Me.grConReportDetail.MainView = Me.grvwReportDetail
        Me.grConReportDetail.Name = "grConReportDetail"
        Me.grConReportDetail.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepImgCboEmail, Me.RepSpinDays, Me.RepDateStartDt})
        Me.grConReportDetail.Size = New System.Drawing.Size(1003, 254)
        Me.grConReportDetail.TabIndex = 19
        Me.grConReportDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwReportDetail})
        '
        'grvwReportDetail
        '
        Me.grvwReportDetail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colReportCode, Me.colReportName, Me.colEmail, Me.colDays, Me.colStartDate, Me.colNextDue})
        Me.grvwReportDetail.DetailHeight = 292
        Me.grvwReportDetail.FixedLineWidth = 3
        Me.grvwReportDetail.GridControl = Me.grConReportDetail
        Me.grvwReportDetail.Name = "grvwReportDetail"
        Me.grvwReportDetail.OptionsCustomization.AllowColumnMoving = False
        Me.grvwReportDetail.OptionsCustomization.AllowColumnResizing = False
        Me.grvwReportDetail.OptionsCustomization.AllowGroup = False
        Me.grvwReportDetail.OptionsCustomization.AllowSort = False
        Me.grvwReportDetail.OptionsView.ShowGroupPanel = False
        '
        'colReportCode
        '
        Me.colReportCode.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colReportCode.AppearanceCell.Options.UseFont = True
        Me.colReportCode.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colReportCode.AppearanceHeader.Options.UseFont = True
        Me.colReportCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colReportCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReportCode.Caption = "Report Code"
        Me.colReportCode.FieldName = "CREPORTCODE"
        Me.colReportCode.Name = "colReportCode"
        Me.colReportCode.Visible = True
        Me.colReportCode.VisibleIndex = 0
        Me.colReportCode.Width = 189
        '
        'colReportName
        '
        Me.colReportName.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colReportName.AppearanceCell.Options.UseFont = True
        Me.colReportName.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colReportName.AppearanceHeader.Options.UseFont = True
        Me.colReportName.AppearanceHeader.Options.UseTextOptions = True
        Me.colReportName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colReportName.Caption = "Report Name"
        Me.colReportName.FieldName = "CREPORTNAME"
        Me.colReportName.Name = "colReportName"
        Me.colReportName.Visible = True
        Me.colReportName.VisibleIndex = 1
        Me.colReportName.Width = 501
        '
        'colEmail
        '
        Me.colEmail.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colEmail.AppearanceCell.Options.UseFont = True
        Me.colEmail.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colEmail.AppearanceHeader.Options.UseFont = True
        Me.colEmail.AppearanceHeader.Options.UseTextOptions = True
        Me.colEmail.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colEmail.Caption = "Email"
        Me.colEmail.ColumnEdit = Me.RepImgCboEmail
        Me.colEmail.FieldName = "CEMAIL"
        Me.colEmail.Name = "colEmail"
        Me.colEmail.Visible = True
        Me.colEmail.VisibleIndex = 2
        Me.colEmail.Width = 117
        '
        'RepImgCboEmail
        '
        Me.RepImgCboEmail.AutoHeight = False
        Me.RepImgCboEmail.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepImgCboEmail.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", "Y", 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", "N", 0)})
        Me.RepImgCboEmail.Name = "RepImgCboEmail"
        Me.RepImgCboEmail.SmallImages = Me.ImageList1
        '
        'colDays
        '
        Me.colDays.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDays.AppearanceCell.Options.UseFont = True
        Me.colDays.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colDays.AppearanceHeader.Options.UseFont = True
        Me.colDays.AppearanceHeader.Options.UseTextOptions = True
        Me.colDays.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDays.Caption = "Days"
        Me.colDays.ColumnEdit = Me.RepSpinDays
        Me.colDays.FieldName = "INTERVALDAYS"
        Me.colDays.Name = "colDays"
        Me.colDays.Visible = True
        Me.colDays.VisibleIndex = 3
        Me.colDays.Width = 93
        '
        'RepSpinDays
        '
        Me.RepSpinDays.AutoHeight = False
        Me.RepSpinDays.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepSpinDays.MaxValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.RepSpinDays.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepSpinDays.Name = "RepSpinDays"
        '
        'colStartDate
        '
        Me.colStartDate.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colStartDate.AppearanceCell.Options.UseFont = True
        Me.colStartDate.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colStartDate.AppearanceHeader.Options.UseFont = True
        Me.colStartDate.AppearanceHeader.Options.UseTextOptions = True
        Me.colStartDate.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colStartDate.Caption = "Start Date"
        Me.colStartDate.ColumnEdit = Me.RepDateStartDt
        Me.colStartDate.FieldName = "dLstUpdate"
        Me.colStartDate.Name = "colStartDate"
        Me.colStartDate.Visible = True
        Me.colStartDate.VisibleIndex = 4
        Me.colStartDate.Width = 161
        '
        'RepDateStartDt
        '
        Me.RepDateStartDt.AutoHeight = False
        Me.RepDateStartDt.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepDateStartDt.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepDateStartDt.Name = "RepDateStartDt"
        '
        'colNextDue
        '
        Me.colNextDue.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colNextDue.AppearanceCell.Options.UseFont = True
        Me.colNextDue.Caption = "Next Due"
        Me.colNextDue.FieldName = "dLstNextUpdate"
        Me.colNextDue.Name = "colNextDue"
        '
        'FrmLdAutomateEmail
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1007, 626)
        Me.Controls.Add(Me.barDockControlLeft_Email)
        Me.Controls.Add(Me.barDockControlRight_Email)
        Me.Controls.Add(Me.barDockControlBottom_Email)
        Me.Controls.Add(Me.barDockControlTop_Email)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximumSize = New System.Drawing.Size(1017, 661)
        Me.Name = "FrmLdAutomateEmail"
        Me.Text = "Automation Setting"
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.barDockControlTop_Email, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom_Email, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight_Email, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft_Email, 0)
        Me.Controls.SetChildIndex(Me.MainPanel, 0)
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarMgrPopup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopUpmnuGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlAutomation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlAutomation.ResumeLayout(False)
        CType(Me.ctxtClientType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ldlCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConReportDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwReportDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepImgCboEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepSpinDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepDateStartDt.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepDateStartDt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
