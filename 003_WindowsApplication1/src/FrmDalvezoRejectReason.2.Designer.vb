<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmDalvezoRejectReason
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDalvezoRejectReason))
        Me.grConRejComment = New DevExpress.XtraGrid.GridControl()
        Me.grVwRejComment = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colRequestType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repImgCboReqType = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.colRejReason = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckedComboBoxEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit()
        Me.colStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repImgCboStatus = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.colRequestTransNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colClientCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColFirmNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCommonClientNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colErrorInfo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRejectRemark = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rep = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.reptxtRejReason = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repLookUpReason = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemGridLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.brMgr_RejReason = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barbutSave = New DevExpress.XtraBars.BarButtonItem()
        Me.barbut_Excel = New DevExpress.XtraBars.BarButtonItem()
        Me.barbut_Exit = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.barbut_AddRw = New DevExpress.XtraBars.BarButtonItem()
        Me.barbut_DelRw = New DevExpress.XtraBars.BarButtonItem()
        Me.lblMsg = New DevExpress.XtraBars.BarButtonItem()
        Me.popMnu_Rejection = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.moCcmTooltip = New CCMToolTipCtrl()
        CType(Me.grConRejComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwRejComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repImgCboReqType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckedComboBoxEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repImgCboStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtRejReason, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookUpReason, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMgr_RejReason, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popMnu_Rejection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grConRejComment
        '
        Me.grConRejComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.grConRejComment.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConRejComment.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grConRejComment.Location = New System.Drawing.Point(0, 31)
        Me.grConRejComment.MainView = Me.grVwRejComment
        Me.grConRejComment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConRejComment.Name = "grConRejComment"
        Me.grConRejComment.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repImgCboReqType, Me.rep, Me.reptxtRejReason, Me.repImgCboStatus, Me.repLookUpReason, Me.RepositoryItemCheckEdit1, Me.RepositoryItemGridLookUpEdit1, Me.RepositoryItemCheckedComboBoxEdit1, Me.RepositoryItemTextEdit1})
        Me.grConRejComment.Size = New System.Drawing.Size(1055, 370)
        Me.grConRejComment.TabIndex = 0
        Me.grConRejComment.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwRejComment})
        '
        'grVwRejComment
        '
        Me.grVwRejComment.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colRequestType, Me.colRejReason, Me.colStatus, Me.colRequestTransNo, Me.colClientCode, Me.ColFirmNumber, Me.colCommonClientNumber, Me.colErrorInfo, Me.colRejectRemark})
        Me.grVwRejComment.GridControl = Me.grConRejComment
        Me.grVwRejComment.Name = "grVwRejComment"
        Me.grVwRejComment.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grVwRejComment.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grVwRejComment.OptionsView.ShowGroupPanel = False
        Me.grVwRejComment.RowHeight = 30
        '
        'colRequestType
        '
        Me.colRequestType.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRequestType.AppearanceCell.Options.UseFont = True
        Me.colRequestType.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRequestType.AppearanceHeader.Options.UseFont = True
        Me.colRequestType.AppearanceHeader.Options.UseTextOptions = True
        Me.colRequestType.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRequestType.Caption = "Request Type"
        Me.colRequestType.ColumnEdit = Me.repImgCboReqType
        Me.colRequestType.FieldName = "RequestType"
        Me.colRequestType.Name = "colRequestType"
        Me.colRequestType.Width = 144
        '
        'repImgCboReqType
        '
        Me.repImgCboReqType.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.repImgCboReqType.AppearanceDropDown.Options.UseFont = True
        Me.repImgCboReqType.AutoHeight = False
        Me.repImgCboReqType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repImgCboReqType.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repImgCboReqType.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Bank Detail", "1", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("DP Detail", "2", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Address", "3", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Contact", "4", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("POA", "5", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Third Party", "6", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Trading Account Closure", "7", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Segment", "8", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Dormant A/C Closure", "9", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Exposure Scheme", "10", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("SMS", "11", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Nomination", "12", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Signature", "13", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("E-Contract", "14", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Name", "15", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Online Diet", "16", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Pan Change", "17", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Demat A/C closure", "18", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("ID Proof", "19", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Dp Nomination", "20", -1)})
        Me.repImgCboReqType.Name = "repImgCboReqType"
        '
        'colRejReason
        '
        Me.colRejReason.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRejReason.AppearanceCell.Options.UseFont = True
        Me.colRejReason.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRejReason.AppearanceHeader.Options.UseFont = True
        Me.colRejReason.AppearanceHeader.Options.UseTextOptions = True
        Me.colRejReason.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRejReason.Caption = "Rejection Reason"
        Me.colRejReason.ColumnEdit = Me.RepositoryItemCheckedComboBoxEdit1
        Me.colRejReason.FieldName = "RejReason"
        Me.colRejReason.Name = "colRejReason"
        Me.colRejReason.Visible = True
        Me.colRejReason.VisibleIndex = 4
        Me.colRejReason.Width = 271
        '
        'RepositoryItemCheckedComboBoxEdit1
        '
        Me.RepositoryItemCheckedComboBoxEdit1.AllowMultiSelect = True
        Me.RepositoryItemCheckedComboBoxEdit1.AutoHeight = False
        Me.RepositoryItemCheckedComboBoxEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCheckedComboBoxEdit1.Name = "RepositoryItemCheckedComboBoxEdit1"
        '
        'colStatus
        '
        Me.colStatus.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colStatus.AppearanceCell.Options.UseFont = True
        Me.colStatus.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colStatus.AppearanceHeader.Options.UseFont = True
        Me.colStatus.AppearanceHeader.Options.UseTextOptions = True
        Me.colStatus.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colStatus.Caption = "Status"
        Me.colStatus.ColumnEdit = Me.repImgCboStatus
        Me.colStatus.FieldName = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.Visible = True
        Me.colStatus.VisibleIndex = 3
        Me.colStatus.Width = 134
        '
        'repImgCboStatus
        '
        Me.repImgCboStatus.AutoHeight = False
        Me.repImgCboStatus.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repImgCboStatus.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Punched", "A", 2), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Scan Doc Reject", "R", 0), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Scan Verify Ok", "S", 1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Dispatch From Branch", "D", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Received Phy Doc At HO", "U", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Phyical Document Received Rejected", "E", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Verify recieved physical Document", "V", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Update in LD / DP", "T", -1)})
        Me.repImgCboStatus.Name = "repImgCboStatus"
        Me.repImgCboStatus.ReadOnly = True
        Me.repImgCboStatus.SmallImages = Me.ImageList1
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "No.png")
        Me.ImageList1.Images.SetKeyName(1, "Yes.png")
        Me.ImageList1.Images.SetKeyName(2, "images (1).jpg")
        '
        'colRequestTransNo
        '
        Me.colRequestTransNo.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRequestTransNo.AppearanceCell.Options.UseFont = True
        Me.colRequestTransNo.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRequestTransNo.AppearanceHeader.Options.UseFont = True
        Me.colRequestTransNo.AppearanceHeader.Options.UseTextOptions = True
        Me.colRequestTransNo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRequestTransNo.Caption = "RequestTransNo"
        Me.colRequestTransNo.FieldName = "RequestTransNo"
        Me.colRequestTransNo.Name = "colRequestTransNo"
        Me.colRequestTransNo.Width = 116
        '
        'colClientCode
        '
        Me.colClientCode.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colClientCode.AppearanceCell.Options.UseFont = True
        Me.colClientCode.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colClientCode.AppearanceHeader.Options.UseFont = True
        Me.colClientCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colClientCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colClientCode.Caption = "ClientCode"
        Me.colClientCode.FieldName = "ClientCode"
        Me.colClientCode.Name = "colClientCode"
        Me.colClientCode.Visible = True
        Me.colClientCode.VisibleIndex = 0
        Me.colClientCode.Width = 87
        '
        'ColFirmNumber
        '
        Me.ColFirmNumber.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFirmNumber.AppearanceCell.Options.UseFont = True
        Me.ColFirmNumber.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFirmNumber.AppearanceHeader.Options.UseFont = True
        Me.ColFirmNumber.AppearanceHeader.Options.UseTextOptions = True
        Me.ColFirmNumber.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColFirmNumber.Caption = "FirmNumber"
        Me.ColFirmNumber.FieldName = "FirmNumber"
        Me.ColFirmNumber.Name = "ColFirmNumber"
        Me.ColFirmNumber.Visible = True
        Me.ColFirmNumber.VisibleIndex = 1
        Me.ColFirmNumber.Width = 87
        '
        'colCommonClientNumber
        '
        Me.colCommonClientNumber.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCommonClientNumber.AppearanceCell.Options.UseFont = True
        Me.colCommonClientNumber.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCommonClientNumber.AppearanceHeader.Options.UseFont = True
        Me.colCommonClientNumber.AppearanceHeader.Options.UseTextOptions = True
        Me.colCommonClientNumber.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCommonClientNumber.Caption = "CommonClientNo"
        Me.colCommonClientNumber.FieldName = "CommonClientNumber"
        Me.colCommonClientNumber.Name = "colCommonClientNumber"
        Me.colCommonClientNumber.Visible = True
        Me.colCommonClientNumber.VisibleIndex = 2
        Me.colCommonClientNumber.Width = 129
        '
        'colErrorInfo
        '
        Me.colErrorInfo.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colErrorInfo.AppearanceCell.Options.UseFont = True
        Me.colErrorInfo.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colErrorInfo.AppearanceHeader.Options.UseFont = True
        Me.colErrorInfo.AppearanceHeader.Options.UseTextOptions = True
        Me.colErrorInfo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colErrorInfo.Caption = "Info"
        Me.colErrorInfo.FieldName = "ErrorInfo"
        Me.colErrorInfo.Name = "colErrorInfo"
        Me.colErrorInfo.Width = 185
        '
        'colRejectRemark
        '
        Me.colRejectRemark.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRejectRemark.AppearanceCell.Options.UseFont = True
        Me.colRejectRemark.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRejectRemark.AppearanceHeader.Options.UseFont = True
        Me.colRejectRemark.AppearanceHeader.Options.UseTextOptions = True
        Me.colRejectRemark.Caption = "Reject Remark"
        Me.colRejectRemark.FieldName = "CRejectRemark"
        Me.colRejectRemark.Name = "colRejectRemark"
        Me.colRejectRemark.Visible = True
        Me.colRejectRemark.VisibleIndex = 5
        Me.colRejectRemark.Width = 200
        '
        'rep
        '
        Me.rep.AutoHeight = False
        Me.rep.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.rep.Name = "rep"
        Me.rep.PopupFormSize = New System.Drawing.Size(421, 100)
        '
        'reptxtRejReason
        '
        Me.reptxtRejReason.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.reptxtRejReason.Appearance.Options.UseFont = True
        Me.reptxtRejReason.AutoHeight = False
        Me.reptxtRejReason.MaxLength = 2000
        Me.reptxtRejReason.Name = "reptxtRejReason"
        '
        'repLookUpReason
        '
        Me.repLookUpReason.AutoHeight = False
        Me.repLookUpReason.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repLookUpReason.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repLookUpReason.Name = "repLookUpReason"
        Me.repLookUpReason.NullText = ""
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RepositoryItemGridLookUpEdit1
        '
        Me.RepositoryItemGridLookUpEdit1.AutoHeight = False
        Me.RepositoryItemGridLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemGridLookUpEdit1.Name = "RepositoryItemGridLookUpEdit1"
        Me.RepositoryItemGridLookUpEdit1.View = Me.RepositoryItemGridLookUpEdit1View
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'brMgr_RejReason
        '
        Me.brMgr_RejReason.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMgr_RejReason.DockControls.Add(Me.barDockControlTop)
        Me.brMgr_RejReason.DockControls.Add(Me.barDockControlBottom)
        Me.brMgr_RejReason.DockControls.Add(Me.barDockControlLeft)
        Me.brMgr_RejReason.DockControls.Add(Me.barDockControlRight)
        Me.brMgr_RejReason.Form = Me
        Me.brMgr_RejReason.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.barbut_Excel, Me.barbut_Exit, Me.barbutSave, Me.barbut_AddRw, Me.barbut_DelRw, Me.lblMsg})
        Me.brMgr_RejReason.MaxItemId = 8
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbutSave), New DevExpress.XtraBars.LinkPersistInfo(Me.barbut_Excel, True), New DevExpress.XtraBars.LinkPersistInfo(Me.barbut_Exit, True)})
        Me.Bar1.Text = "Tools"
        '
        'barbutSave
        '
        Me.barbutSave.Caption = "&Save"
        Me.barbutSave.Glyph = CType(resources.GetObject("barbutSave.Glyph"), System.Drawing.Image)
        Me.barbutSave.Id = 2
        Me.barbutSave.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.barbutSave.ItemAppearance.Hovered.Options.UseFont = True
        Me.barbutSave.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barbutSave.ItemAppearance.Normal.Options.UseFont = True
        Me.barbutSave.LargeGlyph = CType(resources.GetObject("barbutSave.LargeGlyph"), System.Drawing.Image)
        Me.barbutSave.Name = "barbutSave"
        Me.barbutSave.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barbut_Excel
        '
        Me.barbut_Excel.Caption = "Exce&l"
        Me.barbut_Excel.Glyph = CType(resources.GetObject("barbut_Excel.Glyph"), System.Drawing.Image)
        Me.barbut_Excel.Id = 0
        Me.barbut_Excel.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.barbut_Excel.ItemAppearance.Hovered.Options.UseFont = True
        Me.barbut_Excel.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barbut_Excel.ItemAppearance.Normal.Options.UseFont = True
        Me.barbut_Excel.LargeGlyph = CType(resources.GetObject("barbut_Excel.LargeGlyph"), System.Drawing.Image)
        Me.barbut_Excel.Name = "barbut_Excel"
        Me.barbut_Excel.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barbut_Exit
        '
        Me.barbut_Exit.Caption = "&Exit"
        Me.barbut_Exit.Glyph = CType(resources.GetObject("barbut_Exit.Glyph"), System.Drawing.Image)
        Me.barbut_Exit.Id = 1
        Me.barbut_Exit.ItemAppearance.Hovered.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.barbut_Exit.ItemAppearance.Hovered.Options.UseFont = True
        Me.barbut_Exit.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.barbut_Exit.ItemAppearance.Normal.Options.UseFont = True
        Me.barbut_Exit.LargeGlyph = CType(resources.GetObject("barbut_Exit.LargeGlyph"), System.Drawing.Image)
        Me.barbut_Exit.Name = "barbut_Exit"
        Me.barbut_Exit.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1055, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 404)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1055, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 373)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1055, 31)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 373)
        '
        'barbut_AddRw
        '
        Me.barbut_AddRw.Caption = "Add Row"
        Me.barbut_AddRw.Glyph = CType(resources.GetObject("barbut_AddRw.Glyph"), System.Drawing.Image)
        Me.barbut_AddRw.Id = 4
        Me.barbut_AddRw.LargeGlyph = CType(resources.GetObject("barbut_AddRw.LargeGlyph"), System.Drawing.Image)
        Me.barbut_AddRw.Name = "barbut_AddRw"
        '
        'barbut_DelRw
        '
        Me.barbut_DelRw.Caption = "Delete Row"
        Me.barbut_DelRw.Glyph = CType(resources.GetObject("barbut_DelRw.Glyph"), System.Drawing.Image)
        Me.barbut_DelRw.Id = 5
        Me.barbut_DelRw.LargeGlyph = CType(resources.GetObject("barbut_DelRw.LargeGlyph"), System.Drawing.Image)
        Me.barbut_DelRw.Name = "barbut_DelRw"
        '
        'lblMsg
        '
        Me.lblMsg.Id = 6
        Me.lblMsg.ItemAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.lblMsg.ItemAppearance.Normal.Options.UseFont = True
        Me.lblMsg.Name = "lblMsg"
        '
        'popMnu_Rejection
        '
        Me.popMnu_Rejection.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.barbut_AddRw), New DevExpress.XtraBars.LinkPersistInfo(Me.barbut_DelRw)})
        Me.popMnu_Rejection.Manager = Me.brMgr_RejReason
        Me.popMnu_Rejection.Name = "popMnu_Rejection"
        '
        'moCcmTooltip
        '
        Me.moCcmTooltip.Auto_PopupDisplayTime = 2000
        Me.moCcmTooltip.AutoPopDelay = 2000
        Me.moCcmTooltip.Close_OnClick = DevExpress.Utils.DefaultBoolean.[True]
        Me.moCcmTooltip.CloseOnClick = DevExpress.Utils.DefaultBoolean.[True]
        Me.moCcmTooltip.ImageIndex = 0
        Me.moCcmTooltip.Show_Beak = True
        Me.moCcmTooltip.ShowBeak = True
        Me.moCcmTooltip.ToolTipFont = New System.Drawing.Font("Bookman Old Style", 7.8!)
        '
        'FrmDalvezoRejectReason
        '
        Me.ActiveGlowColor = System.Drawing.Color.Empty
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1055, 404)
        Me.Controls.Add(Me.grConRejComment)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Glow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.InactiveGlowColor = System.Drawing.Color.Empty
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmDalvezoRejectReason"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reason For Rejection"
        CType(Me.grConRejComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwRejComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repImgCboReqType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckedComboBoxEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repImgCboStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtRejReason, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookUpReason, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMgr_RejReason, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popMnu_Rejection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
