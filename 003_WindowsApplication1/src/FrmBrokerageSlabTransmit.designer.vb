<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmBrokerageSlabTransmit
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBrokerageSlabTransmit))
        Me.lblRecordsTransmitted = New DevExpress.XtraEditors.LabelControl()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.nchkTransmitAll = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgTransmitClient = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.lblTotalRecords = New DevExpress.XtraEditors.LabelControl()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.lblbroktype = New DevExpress.XtraEditors.LabelControl()
        Me.lecytevo = New DevExpress.XtraEditors.LookUpEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.grConTransmit = New DevExpress.XtraGrid.GridControl()
        Me.grVwTransmit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CBROKCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBROKNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCHK1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryTransmit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Status = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NBROKMIN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBROKDEFAULT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCONTRACTBROK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CMINBOTHSIDE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CFIRMNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkTransmitAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgTransmitClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecytevo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.grConTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRecordsTransmitted
        '
        Me.lblRecordsTransmitted.Location = New System.Drawing.Point(536, 15)
        Me.lblRecordsTransmitted.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRecordsTransmitted.Name = "lblRecordsTransmitted"
        Me.lblRecordsTransmitted.Size = New System.Drawing.Size(125, 16)
        Me.lblRecordsTransmitted.StyleController = Me.stccTextController
        Me.lblRecordsTransmitted.TabIndex = 285
        Me.lblRecordsTransmitted.Text = "Records Transmitted"
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'nchkTransmitAll
        '
        Me.nchkTransmitAll.Location = New System.Drawing.Point(297, 13)
        Me.nchkTransmitAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkTransmitAll.Name = "nchkTransmitAll"
        Me.nchkTransmitAll.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkTransmitAll.Properties.Appearance.Options.UseBackColor = True
        Me.nchkTransmitAll.Properties.Caption = "Transmit All"
        Me.nchkTransmitAll.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkTransmitAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkTransmitAll.Size = New System.Drawing.Size(99, 20)
        Me.nchkTransmitAll.StyleController = Me.stccTextController
        Me.nchkTransmitAll.TabIndex = 283
        Me.nchkTransmitAll.TabStop = False
        Me.nchkTransmitAll.Tag = ""
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 4
        Me.cmdExit.ImageOptions.ImageList = Me.ImgTransmitClient
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdExit.Location = New System.Drawing.Point(131, 2)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(38, 38)
        Me.cmdExit.TabIndex = 6
        Me.cmdExit.ToolTip = "Exit"
        '
        'ImgTransmitClient
        '
        Me.ImgTransmitClient.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImgTransmitClient.ImageStream = CType(resources.GetObject("ImgTransmitClient.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgTransmitClient.Images.SetKeyName(0, "refresh_16x16.png")
        Me.ImgTransmitClient.Images.SetKeyName(1, "Save_16x16.png")
        Me.ImgTransmitClient.Images.SetKeyName(2, "print_16x16.png")
        Me.ImgTransmitClient.Images.SetKeyName(3, "ExportToXLSX_16x16.png")
        Me.ImgTransmitClient.Images.SetKeyName(4, "exit_16x16.png")
        Me.ImgTransmitClient.Images.SetKeyName(5, "Key_Symbol_Good_16x16.png")
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.ImageIndex = 3
        Me.cmdExcel.ImageOptions.ImageList = Me.ImgTransmitClient
        Me.cmdExcel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdExcel.Location = New System.Drawing.Point(90, 2)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(38, 38)
        Me.cmdExcel.TabIndex = 5
        Me.cmdExcel.ToolTip = "Excel"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.ImageOptions.ImageList = Me.ImgTransmitClient
        Me.cmdSave.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdSave.Location = New System.Drawing.Point(47, 2)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(38, 38)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.ToolTip = "Save"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.ImgTransmitClient
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdRefresh.Location = New System.Drawing.Point(5, 2)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(38, 38)
        Me.cmdRefresh.TabIndex = 3
        Me.cmdRefresh.ToolTip = "Refresh"
        '
        'lblTotalRecords
        '
        Me.lblTotalRecords.Location = New System.Drawing.Point(409, 15)
        Me.lblTotalRecords.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTotalRecords.Name = "lblTotalRecords"
        Me.lblTotalRecords.Size = New System.Drawing.Size(82, 16)
        Me.lblTotalRecords.StyleController = Me.stccTextController
        Me.lblTotalRecords.TabIndex = 286
        Me.lblTotalRecords.Text = "Total Records"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'lblbroktype
        '
        Me.lblbroktype.Location = New System.Drawing.Point(9, 17)
        Me.lblbroktype.Name = "lblbroktype"
        Me.lblbroktype.Size = New System.Drawing.Size(94, 16)
        Me.lblbroktype.StyleController = Me.stccTextController
        Me.lblbroktype.TabIndex = 293
        Me.lblbroktype.Text = "Broker Type"
        '
        'lecytevo
        '
        Me.lecytevo.EnterMoveNextControl = True
        Me.lecytevo.Location = New System.Drawing.Point(109, 14)
        Me.lecytevo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lecytevo.Name = "lecytevo"
        Me.lecytevo.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.lecytevo.Properties.Appearance.Options.UseFont = True
        Me.lecytevo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.lecytevo.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Control)
        Me.lecytevo.Properties.NullText = "[Choose]"
        Me.lecytevo.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.lecytevo.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        Me.lecytevo.Size = New System.Drawing.Size(182, 22)
        Me.lecytevo.StyleController = Me.stccTextController
        Me.lecytevo.TabIndex = 2
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.lblbroktype)
        Me.PanelControl1.Controls.Add(Me.lblRecordsTransmitted)
        Me.PanelControl1.Controls.Add(Me.lecytevo)
        Me.PanelControl1.Controls.Add(Me.nchkTransmitAll)
        Me.PanelControl1.Controls.Add(Me.lblTotalRecords)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(889, 48)
        Me.PanelControl1.TabIndex = 294
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdExcel)
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Controls.Add(Me.cmdSave)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(711, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(176, 44)
        Me.PanelControl2.TabIndex = 294
        '
        'grConTransmit
        '
        Me.grConTransmit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConTransmit.Location = New System.Drawing.Point(0, 48)
        Me.grConTransmit.MainView = Me.grVwTransmit
        Me.grConTransmit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConTransmit.Name = "grConTransmit"
        Me.grConTransmit.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryTransmit})
        Me.grConTransmit.Size = New System.Drawing.Size(889, 326)
        Me.grConTransmit.TabIndex = 296
        Me.grConTransmit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTransmit, Me.GridView2})
        '
        'grVwTransmit
        '
        Me.grVwTransmit.ColumnPanelRowHeight = 30
        Me.grVwTransmit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CBROKCODE, Me.CBROKNAME, Me.CCHK1, Me.Status, Me.NBROKMIN, Me.CBROKDEFAULT, Me.NCONTRACTBROK, Me.CMINBOTHSIDE, Me.CFIRMNUMBER})
        Me.grVwTransmit.GridControl = Me.grConTransmit
        Me.grVwTransmit.Name = "grVwTransmit"
        Me.grVwTransmit.OptionsBehavior.AllowIncrementalSearch = True
        Me.grVwTransmit.OptionsDetail.AutoZoomDetail = True
        Me.grVwTransmit.OptionsPrint.AutoWidth = False
        Me.grVwTransmit.OptionsView.ColumnAutoWidth = False
        Me.grVwTransmit.OptionsView.ShowGroupPanel = False
        '
        'CBROKCODE
        '
        Me.CBROKCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CBROKCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CBROKCODE.Caption = "BrokCode"
        Me.CBROKCODE.FieldName = "CBROKCODE"
        Me.CBROKCODE.Name = "CBROKCODE"
        Me.CBROKCODE.OptionsColumn.AllowEdit = False
        Me.CBROKCODE.Visible = True
        Me.CBROKCODE.VisibleIndex = 0
        Me.CBROKCODE.Width = 80
        '
        'CBROKNAME
        '
        Me.CBROKNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CBROKNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CBROKNAME.Caption = "BrokName"
        Me.CBROKNAME.FieldName = "CBROKNAME"
        Me.CBROKNAME.Name = "CBROKNAME"
        Me.CBROKNAME.OptionsColumn.AllowEdit = False
        Me.CBROKNAME.Visible = True
        Me.CBROKNAME.VisibleIndex = 1
        Me.CBROKNAME.Width = 170
        '
        'CCHK1
        '
        Me.CCHK1.AppearanceHeader.Options.UseTextOptions = True
        Me.CCHK1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCHK1.Caption = "Select"
        Me.CCHK1.ColumnEdit = Me.RepositoryTransmit
        Me.CCHK1.FieldName = "CCHK1"
        Me.CCHK1.Name = "CCHK1"
        Me.CCHK1.Visible = True
        Me.CCHK1.VisibleIndex = 3
        Me.CCHK1.Width = 50
        '
        'RepositoryTransmit
        '
        Me.RepositoryTransmit.AutoHeight = False
        Me.RepositoryTransmit.Caption = "Check"
        Me.RepositoryTransmit.Name = "RepositoryTransmit"
        '
        'Status
        '
        Me.Status.Caption = "Status"
        Me.Status.FieldName = "Status"
        Me.Status.Name = "Status"
        '
        'NBROKMIN
        '
        Me.NBROKMIN.Caption = "NBroKMin"
        Me.NBROKMIN.Name = "NBROKMIN"
        '
        'CBROKDEFAULT
        '
        Me.CBROKDEFAULT.Caption = "CBROKDEFAULT"
        Me.CBROKDEFAULT.FieldName = "CBROKDEFAULT"
        Me.CBROKDEFAULT.Name = "CBROKDEFAULT"
        '
        'NCONTRACTBROK
        '
        Me.NCONTRACTBROK.Caption = "NCONTRACTBROK"
        Me.NCONTRACTBROK.FieldName = "NCONTRACTBROK"
        Me.NCONTRACTBROK.Name = "NCONTRACTBROK"
        '
        'CMINBOTHSIDE
        '
        Me.CMINBOTHSIDE.Caption = "CMINBOTHSIDE"
        Me.CMINBOTHSIDE.FieldName = "CMINBOTHSIDE"
        Me.CMINBOTHSIDE.Name = "CMINBOTHSIDE"
        '
        'CFIRMNUMBER
        '
        Me.CFIRMNUMBER.Caption = "FirmNo"
        Me.CFIRMNUMBER.FieldName = "CFIRMNUMBER"
        Me.CFIRMNUMBER.Name = "CFIRMNUMBER"
        Me.CFIRMNUMBER.OptionsColumn.AllowEdit = False
        Me.CFIRMNUMBER.Visible = True
        Me.CFIRMNUMBER.VisibleIndex = 2
        Me.CFIRMNUMBER.Width = 100
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConTransmit
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'FrmBrokerageSlabTransmit
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 374)
        Me.Controls.Add(Me.grConTransmit)
        Me.Controls.Add(Me.PanelControl1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmBrokerageSlabTransmit"
        Me.Text = "Transmit Form"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkTransmitAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgTransmitClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecytevo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.grConTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRecordsTransmitted As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkTransmitAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblTotalRecords As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImgTransmitClient As DevExpress.Utils.ImageCollection
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents lblbroktype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lecytevo As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConTransmit As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwTransmit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CBROKCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CBROKNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCHK1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryTransmit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Status As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NBROKMIN As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CBROKDEFAULT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NCONTRACTBROK As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CMINBOTHSIDE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CFIRMNUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
