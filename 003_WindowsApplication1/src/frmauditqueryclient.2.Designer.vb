<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmauditqueryclient
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmauditqueryclient))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.Pnldate = New DevExpress.XtraEditors.PanelControl()
        Me.ddptodt = New DevExpress.XtraEditors.DateEdit()
        Me.ddpfromdt = New DevExpress.XtraEditors.DateEdit()
        Me.lblfromdt = New DevExpress.XtraEditors.LabelControl()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgQueryClient = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.tabMain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagFieldList = New DevExpress.XtraTab.XtraTabPage()
        Me.grConFieldList = New DevExpress.XtraGrid.GridControl()
        Me.grvwFieldList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagAuditDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.grConAuditDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwAuditDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lbltodt = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.pnlClient = New DevExpress.XtraEditors.PanelControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnldate.SuspendLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgQueryClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.tbpagFieldList.SuspendLayout()
        CType(Me.grConFieldList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFieldList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagAuditDetails.SuspendLayout()
        CType(Me.grConAuditDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwAuditDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.pnlClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlClient.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.pnlClient)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.Pnldate)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(963, 58)
        Me.PanelControl1.TabIndex = 1
        '
        'Pnldate
        '
        Me.Pnldate.Controls.Add(Me.ddptodt)
        Me.Pnldate.Controls.Add(Me.ddpfromdt)
        Me.Pnldate.Controls.Add(Me.lblfromdt)
        Me.Pnldate.Controls.Add(Me.lbltodt)
        Me.Pnldate.Location = New System.Drawing.Point(489, 9)
        Me.Pnldate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Pnldate.Name = "Pnldate"
        Me.Pnldate.Size = New System.Drawing.Size(325, 40)
        Me.Pnldate.TabIndex = 309
        Me.Pnldate.Visible = False
        '
        'ddptodt
        '
        Me.ddptodt.AllowDrop = True
        Me.ddptodt.EditValue = New Date(CType(0, Long))
        Me.ddptodt.EnterMoveNextControl = True
        Me.ddptodt.Location = New System.Drawing.Point(221, 9)
        Me.ddptodt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddptodt.Name = "ddptodt"
        Me.ddptodt.Properties.AutoHeight = False
        Me.ddptodt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddptodt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddptodt.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddptodt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddptodt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddptodt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddptodt.Size = New System.Drawing.Size(96, 23)
        Me.ddptodt.StyleController = Me.stcTextController
        Me.ddptodt.TabIndex = 306
        '
        'ddpfromdt
        '
        Me.ddpfromdt.AllowDrop = True
        Me.ddpfromdt.EditValue = New Date(CType(0, Long))
        Me.ddpfromdt.EnterMoveNextControl = True
        Me.ddpfromdt.Location = New System.Drawing.Point(76, 9)
        Me.ddpfromdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpfromdt.Name = "ddpfromdt"
        Me.ddpfromdt.Properties.AutoHeight = False
        Me.ddpfromdt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpfromdt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpfromdt.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpfromdt.Size = New System.Drawing.Size(89, 23)
        Me.ddpfromdt.StyleController = Me.stcTextController
        Me.ddpfromdt.TabIndex = 305
        '
        'lblfromdt
        '
        Me.lblfromdt.Location = New System.Drawing.Point(6, 12)
        Me.lblfromdt.Name = "lblfromdt"
        Me.lblfromdt.Size = New System.Drawing.Size(63, 16)
        Me.lblfromdt.StyleController = Me.stcLabelController
        Me.lblfromdt.TabIndex = 303
        Me.lblfromdt.Text = "From Date"
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.ImageIndex = 3
        Me.cmdExcel.Location = New System.Drawing.Point(51, 11)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(40, 35)
        Me.cmdExcel.TabIndex = 240
        Me.cmdExcel.ToolTip = "Excel (Ctrl+C)"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.Location = New System.Drawing.Point(5, 11)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(40, 35)
        Me.cmdRefresh.TabIndex = 239
        Me.cmdRefresh.ToolTip = "Refresh (Ctrl+R)"
        '
        'btnExit
        '
        Me.btnExit.ImageOptions.Image = CType(resources.GetObject("btnExit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExit.ImageOptions.ImageIndex = 2
        Me.btnExit.ImageOptions.ImageList = Me.ImgQueryClient
        Me.btnExit.Location = New System.Drawing.Point(98, 11)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(40, 35)
        Me.btnExit.TabIndex = 4
        '
        'ImgQueryClient
        '
        Me.ImgQueryClient.ImageSize = New System.Drawing.Size(28, 28)
        Me.ImgQueryClient.ImageStream = CType(resources.GetObject("ImgQueryClient.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgQueryClient.Images.SetKeyName(0, "LD_Browse.png")
        Me.ImgQueryClient.Images.SetKeyName(1, "LD_REFRESH.png")
        Me.ImgQueryClient.Images.SetKeyName(2, "LD_EXIT.png")
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(272, 9)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Size = New System.Drawing.Size(199, 22)
        Me.ctxtClientName.StyleController = Me.stcTextController
        Me.ctxtClientName.TabIndex = 3
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(86, 9)
        Me.ctxtClientCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Size = New System.Drawing.Size(97, 22)
        Me.ctxtClientCode.StyleController = Me.stcTextController
        Me.ctxtClientCode.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(189, 12)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(76, 16)
        Me.LabelControl2.StyleController = Me.stcLabelController
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Client Name"
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(6, 12)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl1.StyleController = Me.stcLabelController
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Client Code"
        '
        'tabMain
        '
        Me.tabMain.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Appearance.Options.UseFont = True
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(0, 58)
        Me.tabMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedTabPage = Me.tbpagFieldList
        Me.tabMain.Size = New System.Drawing.Size(963, 294)
        Me.tabMain.TabIndex = 2
        Me.tabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagFieldList, Me.tbpagAuditDetails})
        '
        'tbpagFieldList
        '
        Me.tbpagFieldList.Controls.Add(Me.grConFieldList)
        Me.tbpagFieldList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpagFieldList.Name = "tbpagFieldList"
        Me.tbpagFieldList.PageVisible = False
        Me.tbpagFieldList.Size = New System.Drawing.Size(925, 274)
        Me.tbpagFieldList.Text = "Field List"
        '
        'grConFieldList
        '
        Me.grConFieldList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConFieldList.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFieldList.Location = New System.Drawing.Point(0, 0)
        Me.grConFieldList.MainView = Me.grvwFieldList
        Me.grConFieldList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFieldList.Name = "grConFieldList"
        Me.grConFieldList.Size = New System.Drawing.Size(925, 274)
        Me.grConFieldList.TabIndex = 2
        Me.grConFieldList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFieldList})
        '
        'grvwFieldList
        '
        Me.grvwFieldList.GridControl = Me.grConFieldList
        Me.grvwFieldList.Name = "grvwFieldList"
        Me.grvwFieldList.OptionsView.ShowGroupPanel = False
        '
        'tbpagAuditDetails
        '
        Me.tbpagAuditDetails.Controls.Add(Me.grConAuditDetails)
        Me.tbpagAuditDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpagAuditDetails.Name = "tbpagAuditDetails"
        Me.tbpagAuditDetails.Size = New System.Drawing.Size(957, 266)
        Me.tbpagAuditDetails.Text = "Audit Details"
        '
        'grConAuditDetails
        '
        Me.grConAuditDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConAuditDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuditDetails.Location = New System.Drawing.Point(0, 0)
        Me.grConAuditDetails.MainView = Me.grvwAuditDetails
        Me.grConAuditDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuditDetails.Name = "grConAuditDetails"
        Me.grConAuditDetails.Size = New System.Drawing.Size(957, 266)
        Me.grConAuditDetails.TabIndex = 1
        Me.grConAuditDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwAuditDetails})
        '
        'grvwAuditDetails
        '
        Me.grvwAuditDetails.GridControl = Me.grConAuditDetails
        Me.grvwAuditDetails.Name = "grvwAuditDetails"
        Me.grvwAuditDetails.OptionsView.ShowGroupPanel = False
        '
        'lbltodt
        '
        Me.lbltodt.Location = New System.Drawing.Point(174, 12)
        Me.lbltodt.Name = "lbltodt"
        Me.lbltodt.Size = New System.Drawing.Size(40, 16)
        Me.lbltodt.StyleController = Me.stcLabelController
        Me.lbltodt.TabIndex = 304
        Me.lbltodt.Text = "To Dte"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Controls.Add(Me.btnExit)
        Me.PanelControl2.Controls.Add(Me.cmdExcel)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(816, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(145, 54)
        Me.PanelControl2.TabIndex = 310
        '
        'pnlClient
        '
        Me.pnlClient.Controls.Add(Me.ctxtClientName)
        Me.pnlClient.Controls.Add(Me.LabelControl1)
        Me.pnlClient.Controls.Add(Me.LabelControl2)
        Me.pnlClient.Controls.Add(Me.ctxtClientCode)
        Me.pnlClient.Location = New System.Drawing.Point(8, 9)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Size = New System.Drawing.Size(477, 40)
        Me.pnlClient.TabIndex = 311
        '
        'frmauditqueryclient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 352)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmauditqueryclient"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Client Audit Details"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnldate.ResumeLayout(False)
        Me.Pnldate.PerformLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgQueryClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.tbpagFieldList.ResumeLayout(False)
        CType(Me.grConFieldList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFieldList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagAuditDetails.ResumeLayout(False)
        CType(Me.grConAuditDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwAuditDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.pnlClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlClient.ResumeLayout(False)
        Me.pnlClient.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
End Class
