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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmauditqueryclient))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.pnlClient = New DevExpress.XtraEditors.PanelControl
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton
        Me.ImgQueryClient = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton
        Me.Pnldate = New DevExpress.XtraEditors.PanelControl
        Me.ddptodt = New DevExpress.XtraEditors.DateEdit
        Me.ddpfromdt = New DevExpress.XtraEditors.DateEdit
        Me.lblfromdt = New DevExpress.XtraEditors.LabelControl
        Me.lbltodt = New DevExpress.XtraEditors.LabelControl
        Me.tabMain = New DevExpress.XtraTab.XtraTabControl
        Me.tbpagFieldList = New DevExpress.XtraTab.XtraTabPage
        Me.grConFieldList = New DevExpress.XtraGrid.GridControl
        Me.grvwFieldList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.tbpagAuditDetails = New DevExpress.XtraTab.XtraTabPage
        Me.grConAuditDetails = New DevExpress.XtraGrid.GridControl
        Me.grvwAuditDetails = New DevExpress.XtraGrid.Views.Grid.GridView
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.pnlClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlClient.SuspendLayout()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.ImgQueryClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnldate.SuspendLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.tbpagFieldList.SuspendLayout()
        CType(Me.grConFieldList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFieldList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagAuditDetails.SuspendLayout()
        CType(Me.grConAuditDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwAuditDetails, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(272, 9)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Size = New System.Drawing.Size(199, 22)
        Me.ctxtClientName.StyleController = Me.stcLabelController
        Me.ctxtClientName.TabIndex = 3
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
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(188, 12)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(76, 16)
        Me.LabelControl2.StyleController = Me.stcLabelController
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Client Name"
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(86, 9)
        Me.ctxtClientCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Size = New System.Drawing.Size(97, 22)
        Me.ctxtClientCode.StyleController = Me.stcLabelController
        Me.ctxtClientCode.TabIndex = 2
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
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.Location = New System.Drawing.Point(5, 11)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(40, 35)
        Me.cmdRefresh.TabIndex = 239
        Me.cmdRefresh.ToolTip = "FIND"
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
        Me.ImgQueryClient.Images.SetKeyName(0, "Find.png")
        Me.ImgQueryClient.Images.SetKeyName(1, "Exe.png")
        Me.ImgQueryClient.Images.SetKeyName(2, "Exit @32.png")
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
        Me.cmdExcel.ToolTip = "EXCEL"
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
        '
        'ddptodt
        '
        Me.ddptodt.AllowDrop = True
        Me.ddptodt.EditValue = New Date(0, CType(0, Long))
        Me.ddptodt.EnterMoveNextControl = True
        Me.ddptodt.Location = New System.Drawing.Point(221, 9)
        Me.ddptodt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddptodt.Name = "ddptodt"
        Me.ddptodt.Properties.AutoHeight = False
        Me.ddptodt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddptodt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddptodt.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.ddptodt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.ddptodt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.ddptodt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.ddptodt.Size = New System.Drawing.Size(96, 23)
        Me.ddptodt.StyleController = Me.stcLabelController
        Me.ddptodt.TabIndex = 306
        '
        'ddpfromdt
        '
        Me.ddpfromdt.AllowDrop = True
        Me.ddpfromdt.EditValue = New Date(0, CType(0, Long))
        Me.ddpfromdt.EnterMoveNextControl = True
        Me.ddpfromdt.Location = New System.Drawing.Point(76, 9)
        Me.ddpfromdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpfromdt.Name = "ddpfromdt"
        Me.ddpfromdt.Properties.AutoHeight = False
        Me.ddpfromdt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpfromdt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpfromdt.Properties.DisplayFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpfromdt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.EditFormat.FormatString = "dd-MMM-yyyy"
        Me.ddpfromdt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.Mask.EditMask = "dd-MMM-yyyy"
        Me.ddpfromdt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.ddpfromdt.Size = New System.Drawing.Size(96, 23)
        Me.ddpfromdt.StyleController = Me.stcLabelController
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
        'lbltodt
        '
        Me.lbltodt.Location = New System.Drawing.Point(176, 13)
        Me.lbltodt.Name = "lbltodt"
        Me.lbltodt.Size = New System.Drawing.Size(40, 16)
        Me.lbltodt.StyleController = Me.stcLabelController
        Me.lbltodt.TabIndex = 304
        Me.lbltodt.Text = "To Date"
        '
        'tabMain
        '
        Me.tabMain.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Appearance.Options.UseFont = True
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(0, 58)
        Me.tabMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedTabPage = Me.tbpagFieldList
        Me.tabMain.Size = New System.Drawing.Size(963, 335)
        Me.tabMain.TabIndex = 2
        Me.tabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagFieldList, Me.tbpagAuditDetails})
        '
        'tbpagFieldList
        '
        Me.tbpagFieldList.Controls.Add(Me.grConFieldList)
        Me.tbpagFieldList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpagFieldList.Name = "tbpagFieldList"
        Me.tbpagFieldList.PageVisible = False
        Me.tbpagFieldList.Size = New System.Drawing.Size(957, 307)
        Me.tbpagFieldList.Text = "Selection Fields"
        '
        'grConFieldList
        '
        Me.grConFieldList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConFieldList.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFieldList.Location = New System.Drawing.Point(0, 0)
        Me.grConFieldList.MainView = Me.grvwFieldList
        Me.grConFieldList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFieldList.Name = "grConFieldList"
        Me.grConFieldList.Size = New System.Drawing.Size(957, 307)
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
        Me.tbpagAuditDetails.Size = New System.Drawing.Size(957, 307)
        Me.tbpagAuditDetails.Text = "Div"
        '
        'grConAuditDetails
        '
        Me.grConAuditDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConAuditDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuditDetails.Location = New System.Drawing.Point(0, 0)
        Me.grConAuditDetails.MainView = Me.grvwAuditDetails
        Me.grConAuditDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuditDetails.Name = "grConAuditDetails"
        Me.grConAuditDetails.Size = New System.Drawing.Size(957, 307)
        Me.grConAuditDetails.TabIndex = 1
        Me.grConAuditDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwAuditDetails})
        '
        'grvwAuditDetails
        '
        Me.grvwAuditDetails.GridControl = Me.grConAuditDetails
        Me.grvwAuditDetails.Name = "grvwAuditDetails"
        Me.grvwAuditDetails.OptionsView.ShowGroupPanel = False
        '
        'frmauditqueryclient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 393)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmauditqueryclient"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Verify Information"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.pnlClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlClient.ResumeLayout(False)
        Me.pnlClient.PerformLayout()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.ImgQueryClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnldate.ResumeLayout(False)
        Me.Pnldate.PerformLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.tbpagFieldList.ResumeLayout(False)
        CType(Me.grConFieldList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFieldList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagAuditDetails.ResumeLayout(False)
        CType(Me.grConAuditDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwAuditDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents tabMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagFieldList As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConFieldList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFieldList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tbpagAuditDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConAuditDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwAuditDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImgQueryClient As DevExpress.Utils.ImageCollection
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Pnldate As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ddptodt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpfromdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblfromdt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlClient As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lbltodt As DevExpress.XtraEditors.LabelControl
End Class
