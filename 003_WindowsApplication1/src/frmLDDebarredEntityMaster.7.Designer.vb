Partial Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDDebarredEntityMaster))
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.cTxtClientcode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtPanName = New DevExpress.XtraEditors.TextEdit()
        Me.BtnPanVerify = New DevExpress.XtraEditors.SimpleButton()
        Me.cTxtPan = New DevExpress.XtraEditors.TextEdit()
        Me.BtnVerify = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbDebActionBy = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtDebEntryBasis = New DevExpress.XtraEditors.TextEdit()
        Me.DtDOB = New DevExpress.XtraEditors.DateEdit()
        Me.DtOrderDate = New DevExpress.XtraEditors.DateEdit()
        Me.cTxtApprovedBy = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtRaisedBy = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtRemarks = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtBankAcNo = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtPenalty = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtOrderNo = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtOrderSource = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtOtherActionBy = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtRegistrationNo = New DevExpress.XtraEditors.TextEdit()
        Me.LeCity = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPanNumber = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtReason = New DevExpress.XtraEditors.TextEdit()
        Me.DtEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.DtStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.cTxtTelephoneNo2 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmNumber = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cTxtMobileNo = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtLastName = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtFirstName = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtEntityName = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtMiddleName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.CmbFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem49 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem50 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem51 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem52 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem53 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem54 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem55 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem56 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem57 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem58 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem59 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem60 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem12 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem14 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem15 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem18 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem19 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem17 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.grConDebbaredEntity = New DevExpress.XtraGrid.GridControl()
        Me.grVwDebarredEntity = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cTxtClientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPanName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDebActionBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDebEntryBasis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtDOB.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtDOB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtOrderDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtOrderDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtApprovedBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtRaisedBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtRemarks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtBankAcNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPenalty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtOrderNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtOrderSource.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtOtherActionBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtRegistrationNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPanNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtReason.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtEndDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtEndDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtStartDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtStartDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTelephoneNo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtMobileNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtLastName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtFirstName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtEntityName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtMiddleName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CmbFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConDebbaredEntity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDebarredEntity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LDBarManager
        '
        Me.LDBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = False
        Me.LDBarManager.Images = Me.ImageCollectionNew
        Me.LDBarManager.MaxItemId = 0
        Me.LDBarManager.ToolTipController = Me.ToolTipController
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlTop.Size = New System.Drawing.Size(736, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 646)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlBottom.Size = New System.Drawing.Size(736, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 617)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(736, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 617)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "cancel_16x16.png")
        '
        'ToolTipController
        '
        Me.ToolTipController.ImageList = Me.imgReferenceMaster
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgReferenceMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgReferenceMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgReferenceMaster.Images.SetKeyName(3, "SAVE.png")
        Me.imgReferenceMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgReferenceMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgReferenceMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgReferenceMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cTxtClientcode)
        Me.LayoutControl1.Controls.Add(Me.cTxtPanName)
        Me.LayoutControl1.Controls.Add(Me.BtnPanVerify)
        Me.LayoutControl1.Controls.Add(Me.cTxtPan)
        Me.LayoutControl1.Controls.Add(Me.BtnVerify)
        Me.LayoutControl1.Controls.Add(Me.cmbDebActionBy)
        Me.LayoutControl1.Controls.Add(Me.cTxtDebEntryBasis)
        Me.LayoutControl1.Controls.Add(Me.DtDOB)
        Me.LayoutControl1.Controls.Add(Me.DtOrderDate)
        Me.LayoutControl1.Controls.Add(Me.cTxtApprovedBy)
        Me.LayoutControl1.Controls.Add(Me.cTxtRaisedBy)
        Me.LayoutControl1.Controls.Add(Me.cTxtRemarks)
        Me.LayoutControl1.Controls.Add(Me.cTxtBankAcNo)
        Me.LayoutControl1.Controls.Add(Me.cTxtPenalty)
        Me.LayoutControl1.Controls.Add(Me.cTxtOrderNo)
        Me.LayoutControl1.Controls.Add(Me.cTxtOrderSource)
        Me.LayoutControl1.Controls.Add(Me.cTxtOtherActionBy)
        Me.LayoutControl1.Controls.Add(Me.cTxtRegistrationNo)
        Me.LayoutControl1.Controls.Add(Me.LeCity)
        Me.LayoutControl1.Controls.Add(Me.LabelControl27)
        Me.LayoutControl1.Controls.Add(Me.LabelControl26)
        Me.LayoutControl1.Controls.Add(Me.LabelControl25)
        Me.LayoutControl1.Controls.Add(Me.LabelControl24)
        Me.LayoutControl1.Controls.Add(Me.LabelControl23)
        Me.LayoutControl1.Controls.Add(Me.LabelControl22)
        Me.LayoutControl1.Controls.Add(Me.LabelControl21)
        Me.LayoutControl1.Controls.Add(Me.LabelControl20)
        Me.LayoutControl1.Controls.Add(Me.LabelControl19)
        Me.LayoutControl1.Controls.Add(Me.LabelControl18)
        Me.LayoutControl1.Controls.Add(Me.LabelControl17)
        Me.LayoutControl1.Controls.Add(Me.LabelControl16)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.ctxtPanNumber)
        Me.LayoutControl1.Controls.Add(Me.cTxtReason)
        Me.LayoutControl1.Controls.Add(Me.DtEndDate)
        Me.LayoutControl1.Controls.Add(Me.DtStartDate)
        Me.LayoutControl1.Controls.Add(Me.cTxtTelephoneNo2)
        Me.LayoutControl1.Controls.Add(Me.cTxtPinCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress3)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress2)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.cTxtMobileNo)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress)
        Me.LayoutControl1.Controls.Add(Me.cTxtLastName)
        Me.LayoutControl1.Controls.Add(Me.cTxtFirstName)
        Me.LayoutControl1.Controls.Add(Me.cTxtEntityName)
        Me.LayoutControl1.Controls.Add(Me.cTxtMiddleName)
        Me.LayoutControl1.Controls.Add(Me.LabelControl15)
        Me.LayoutControl1.Controls.Add(Me.CmbFirmNumber)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(544, 206, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(736, 403)
        Me.LayoutControl1.StyleController = Me.stccTextController
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cTxtClientcode
        '
        Me.cTxtClientcode.Location = New System.Drawing.Point(566, 205)
        Me.cTxtClientcode.MenuManager = Me.LDBarManager
        Me.cTxtClientcode.Name = "cTxtClientcode"
        Me.cTxtClientcode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientcode.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtClientcode.Size = New System.Drawing.Size(156, 24)
        Me.cTxtClientcode.StyleController = Me.LayoutControl1
        Me.cTxtClientcode.TabIndex = 128
        '
        'cTxtPanName
        '
        Me.cTxtPanName.Location = New System.Drawing.Point(566, 143)
        Me.cTxtPanName.MenuManager = Me.LDBarManager
        Me.cTxtPanName.Name = "cTxtPanName"
        Me.cTxtPanName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPanName.Properties.Appearance.Options.UseFont = True
        Me.cTxtPanName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPanName.Size = New System.Drawing.Size(156, 24)
        Me.cTxtPanName.StyleController = Me.LayoutControl1
        Me.cTxtPanName.TabIndex = 127
        '
        'BtnPanVerify
        '
        Me.BtnPanVerify.Image = My.Resources.Resources.LD_VERIFY
        Me.BtnPanVerify.Location = New System.Drawing.Point(367, 143)
        Me.BtnPanVerify.Name = "BtnPanVerify"
        Me.BtnPanVerify.Size = New System.Drawing.Size(34, 30)
        Me.BtnPanVerify.StyleController = Me.LayoutControl1
        Me.BtnPanVerify.TabIndex = 126
        '
        'cTxtPan
        '
        Me.cTxtPan.Location = New System.Drawing.Point(193, 143)
        Me.cTxtPan.MenuManager = Me.LDBarManager
        Me.cTxtPan.Name = "cTxtPan"
        Me.cTxtPan.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPan.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPan.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPan.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPan.Properties.Appearance.Options.UseFont = True
        Me.cTxtPan.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPan.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPan.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPan.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPan.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPan.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPan.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPan.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtPan.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPan.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPan.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPan.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPan.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPan.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPan.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPan.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPan.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPan.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPan.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPan.Properties.Mask.EditMask = "((\+\10)?[A-Z]{5,5})(\d{4})([A-Z]{1,1})"
        Me.cTxtPan.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtPan.Properties.MaxLength = 12
        Me.cTxtPan.Size = New System.Drawing.Size(170, 24)
        Me.cTxtPan.StyleController = Me.LayoutControl1
        Me.cTxtPan.TabIndex = 125
        '
        'BtnVerify
        '
        Me.BtnVerify.Image = My.Resources.Resources.LD_VERIFY
        Me.BtnVerify.Location = New System.Drawing.Point(671, 349)
        Me.BtnVerify.Name = "BtnVerify"
        Me.BtnVerify.Size = New System.Drawing.Size(51, 30)
        Me.BtnVerify.StyleController = Me.LayoutControl1
        Me.BtnVerify.TabIndex = 122
        Me.BtnVerify.Visible = False
        '
        'cmbDebActionBy
        '
        Me.cmbDebActionBy.Location = New System.Drawing.Point(193, 87)
        Me.cmbDebActionBy.MenuManager = Me.LDBarManager
        Me.cmbDebActionBy.Name = "cmbDebActionBy"
        Me.cmbDebActionBy.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cmbDebActionBy.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDebActionBy.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cmbDebActionBy.Properties.Appearance.Options.UseBackColor = True
        Me.cmbDebActionBy.Properties.Appearance.Options.UseFont = True
        Me.cmbDebActionBy.Properties.Appearance.Options.UseForeColor = True
        Me.cmbDebActionBy.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cmbDebActionBy.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDebActionBy.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cmbDebActionBy.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cmbDebActionBy.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cmbDebActionBy.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cmbDebActionBy.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.cmbDebActionBy.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDebActionBy.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.cmbDebActionBy.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.cmbDebActionBy.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cmbDebActionBy.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.cmbDebActionBy.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cmbDebActionBy.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDebActionBy.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cmbDebActionBy.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cmbDebActionBy.Properties.AppearanceFocused.Options.UseFont = True
        Me.cmbDebActionBy.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cmbDebActionBy.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDebActionBy.Properties.Items.AddRange(New Object() {"Regulatory", "Internal Risk Assessment", "SEBI", "Others"})
        Me.cmbDebActionBy.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDebActionBy.Size = New System.Drawing.Size(161, 24)
        Me.cmbDebActionBy.StyleController = Me.LayoutControl1
        Me.cmbDebActionBy.TabIndex = 120
        '
        'cTxtDebEntryBasis
        '
        Me.cTxtDebEntryBasis.Location = New System.Drawing.Point(193, 115)
        Me.cTxtDebEntryBasis.MenuManager = Me.LDBarManager
        Me.cTxtDebEntryBasis.Name = "cTxtDebEntryBasis"
        Me.cTxtDebEntryBasis.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDebEntryBasis.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDebEntryBasis.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDebEntryBasis.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDebEntryBasis.Properties.Appearance.Options.UseFont = True
        Me.cTxtDebEntryBasis.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDebEntryBasis.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDebEntryBasis.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDebEntryBasis.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDebEntryBasis.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDebEntryBasis.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDebEntryBasis.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDebEntryBasis.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.cTxtDebEntryBasis.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDebEntryBasis.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDebEntryBasis.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDebEntryBasis.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDebEntryBasis.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDebEntryBasis.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDebEntryBasis.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDebEntryBasis.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDebEntryBasis.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDebEntryBasis.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDebEntryBasis.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDebEntryBasis.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDebEntryBasis.Properties.MaxLength = 10
        Me.cTxtDebEntryBasis.Size = New System.Drawing.Size(208, 24)
        Me.cTxtDebEntryBasis.StyleController = Me.LayoutControl1
        Me.cTxtDebEntryBasis.TabIndex = 119
        '
        'DtDOB
        '
        Me.DtDOB.EditValue = " "
        Me.DtDOB.Location = New System.Drawing.Point(193, 261)
        Me.DtDOB.MenuManager = Me.LDBarManager
        Me.DtDOB.Name = "DtDOB"
        Me.DtDOB.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.DtDOB.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDOB.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DtDOB.Properties.Appearance.Options.UseBackColor = True
        Me.DtDOB.Properties.Appearance.Options.UseFont = True
        Me.DtDOB.Properties.Appearance.Options.UseForeColor = True
        Me.DtDOB.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.DtDOB.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDOB.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.DtDOB.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.DtDOB.Properties.AppearanceDisabled.Options.UseFont = True
        Me.DtDOB.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.DtDOB.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.DtDOB.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDOB.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.DtDOB.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.DtDOB.Properties.AppearanceDropDown.Options.UseFont = True
        Me.DtDOB.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.DtDOB.Properties.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.DtDOB.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtDOB.Properties.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.DtDOB.Properties.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.DtDOB.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.DtDOB.Properties.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
        Me.InitializeComponentPart6()
    End Sub
End Class
