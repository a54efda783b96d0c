<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClientViewImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientViewImport))
        Me.chkSelectAll = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.chkTransmit = New DevExpress.XtraEditors.CheckEdit()
        Me.cmboption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblFirm = New DevExpress.XtraEditors.LabelControl()
        Me.leFirmNumber = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblAccountType = New DevExpress.XtraEditors.LabelControl()
        Me.leAcctType = New DevExpress.XtraEditors.LookUpEdit()
        Me.grconClientViewImport = New DevExpress.XtraGrid.GridControl()
        Me.grvwClientViewImport = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grconImportStats = New DevExpress.XtraGrid.GridControl()
        Me.grVwImportStats = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.col_TransId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_FileName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Date = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_ClientCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Firmnumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Holder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_UserName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Status = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.col_Info = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repMemedit_Info = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.chkTransmit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmboption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcctType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconClientViewImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwClientViewImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconImportStats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwImportStats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repMemedit_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Location = New System.Drawing.Point(672, 15)
        Me.chkSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.chkSelectAll.Properties.Appearance.Options.UseFont = True
        Me.chkSelectAll.Properties.Caption = "Select All"
        Me.chkSelectAll.Size = New System.Drawing.Size(87, 20)
        Me.chkSelectAll.TabIndex = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.chkTransmit)
        Me.PanelControl1.Controls.Add(Me.cmboption)
        Me.PanelControl1.Controls.Add(Me.lblFirm)
        Me.PanelControl1.Controls.Add(Me.leFirmNumber)
        Me.PanelControl1.Controls.Add(Me.lblAccountType)
        Me.PanelControl1.Controls.Add(Me.leAcctType)
        Me.PanelControl1.Controls.Add(Me.chkSelectAll)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(903, 47)
        Me.PanelControl1.TabIndex = 2
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Controls.Add(Me.cmdSave)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(768, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(133, 43)
        Me.PanelControl2.TabIndex = 285
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = My.Resources.Resources.LD_EXIT
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(90, 5)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(38, 32)
        Me.cmdExit.TabIndex = 1
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(48, 5)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(38, 32)
        Me.cmdRefresh.TabIndex = 266
        Me.cmdRefresh.ToolTip = "Ctrl + R - Click to Refresh"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 6
        Me.cmdSave.Location = New System.Drawing.Point(6, 5)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(38, 32)
        Me.cmdSave.TabIndex = 280
        Me.cmdSave.ToolTip = "Ctrl + S - Click to Save"
        '
        'chkTransmit
        '
        Me.chkTransmit.Location = New System.Drawing.Point(580, 15)
        Me.chkTransmit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkTransmit.Name = "chkTransmit"
        Me.chkTransmit.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.chkTransmit.Properties.Appearance.Options.UseFont = True
        Me.chkTransmit.Properties.Caption = "Transmit"
        Me.chkTransmit.Size = New System.Drawing.Size(86, 20)
        Me.chkTransmit.TabIndex = 284
        '
        'cmboption
        '
        Me.cmboption.Location = New System.Drawing.Point(12, 14)
        Me.cmboption.Name = "cmboption"
        Me.cmboption.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.cmboption.Properties.Appearance.Options.UseFont = True
        Me.cmboption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmboption.Properties.Items.AddRange(New Object() {"New", "Modified"})
        Me.cmboption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmboption.Size = New System.Drawing.Size(92, 22)
        Me.cmboption.TabIndex = 283
        '
        'lblFirm
        '
        Me.lblFirm.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirm.Appearance.Options.UseFont = True
        Me.lblFirm.Location = New System.Drawing.Point(110, 17)
        Me.lblFirm.Name = "lblFirm"
        Me.lblFirm.Size = New System.Drawing.Size(58, 16)
        Me.lblFirm.TabIndex = 281
        Me.lblFirm.Text = "Firm Type"
        '
        'leFirmNumber
        '
        Me.leFirmNumber.EnterMoveNextControl = True
        Me.leFirmNumber.Location = New System.Drawing.Point(174, 14)
        Me.leFirmNumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leFirmNumber.Name = "leFirmNumber"
        Me.leFirmNumber.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.leFirmNumber.Properties.Appearance.Options.UseFont = True
        Me.leFirmNumber.Properties.AutoHeight = False
        Me.leFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirmNumber.Properties.NullText = " "
        Me.leFirmNumber.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leFirmNumber.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leFirmNumber.Properties.ValueMember = "NACCOUNTTYPE"
        Me.leFirmNumber.Size = New System.Drawing.Size(145, 23)
        Me.leFirmNumber.TabIndex = 282
        '
        'lblAccountType
        '
        Me.lblAccountType.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.lblAccountType.Appearance.Options.UseFont = True
        Me.lblAccountType.Location = New System.Drawing.Point(325, 17)
        Me.lblAccountType.Name = "lblAccountType"
        Me.lblAccountType.Size = New System.Drawing.Size(79, 16)
        Me.lblAccountType.TabIndex = 278
        Me.lblAccountType.Text = "Account Type"
        '
        'leAcctType
        '
        Me.leAcctType.EnterMoveNextControl = True
        Me.leAcctType.Location = New System.Drawing.Point(410, 14)
        Me.leAcctType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leAcctType.Name = "leAcctType"
        Me.leAcctType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.leAcctType.Properties.Appearance.Options.UseFont = True
        Me.leAcctType.Properties.AutoHeight = False
        Me.leAcctType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcctType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", "Account Type", 200, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", "AcType")})
        Me.leAcctType.Properties.DisplayMember = "CACCOUNTDESC"
        Me.leAcctType.Properties.NullText = " "
        Me.leAcctType.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leAcctType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leAcctType.Properties.ValueMember = "NACCOUNTTYPE"
        Me.leAcctType.Size = New System.Drawing.Size(164, 23)
        Me.leAcctType.TabIndex = 279
        '
        'grconClientViewImport
        '
        Me.grconClientViewImport.Dock = System.Windows.Forms.DockStyle.Top
        Me.grconClientViewImport.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconClientViewImport.Location = New System.Drawing.Point(0, 47)
        Me.grconClientViewImport.MainView = Me.grvwClientViewImport
        Me.grconClientViewImport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconClientViewImport.Name = "grconClientViewImport"
        Me.grconClientViewImport.Size = New System.Drawing.Size(903, 235)
        Me.grconClientViewImport.TabIndex = 3
        Me.grconClientViewImport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwClientViewImport})
        '
        'grvwClientViewImport
        '
        Me.grvwClientViewImport.GridControl = Me.grconClientViewImport
        Me.grvwClientViewImport.Name = "grvwClientViewImport"
        Me.grvwClientViewImport.OptionsView.ShowAutoFilterRow = True
        '
        'grconImportStats
        '
        Me.grconImportStats.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconImportStats.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconImportStats.Location = New System.Drawing.Point(0, 282)
        Me.grconImportStats.MainView = Me.grVwImportStats
        Me.grconImportStats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconImportStats.Name = "grconImportStats"
        Me.grconImportStats.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repMemedit_Info})
        Me.grconImportStats.Size = New System.Drawing.Size(903, 186)
        Me.grconImportStats.TabIndex = 4
        Me.grconImportStats.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwImportStats})
        '
        'grVwImportStats
        '
        Me.grVwImportStats.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.col_TransId, Me.col_FileName, Me.col_Date, Me.col_ClientCode, Me.col_Firmnumber, Me.col_Holder, Me.col_UserName, Me.col_Status, Me.col_Info})
        Me.grVwImportStats.GridControl = Me.grconImportStats
        Me.grVwImportStats.Name = "grVwImportStats"
        Me.grVwImportStats.OptionsView.ColumnAutoWidth = False
        Me.grVwImportStats.OptionsView.EnableAppearanceEvenRow = True
        Me.grVwImportStats.OptionsView.EnableAppearanceOddRow = True
        '
        'col_TransId
        '
        Me.col_TransId.AppearanceHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_TransId.AppearanceHeader.Options.UseFont = True
        Me.col_TransId.AppearanceHeader.Options.UseTextOptions = True
        Me.col_TransId.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_TransId.Caption = "Transaction"
        Me.col_TransId.FieldName = "TRANSACTIONID"
        Me.col_TransId.Name = "col_TransId"
        Me.col_TransId.Visible = True
        Me.col_TransId.VisibleIndex = 0
        '
        'col_FileName
        '
        Me.col_FileName.AppearanceHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_FileName.AppearanceHeader.Options.UseFont = True
        Me.col_FileName.AppearanceHeader.Options.UseTextOptions = True
        Me.col_FileName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_FileName.Caption = "FileName"
        Me.col_FileName.FieldName = "FILENAME"
        Me.col_FileName.Name = "col_FileName"
        Me.col_FileName.OptionsColumn.AllowEdit = False
        Me.col_FileName.Visible = True
        Me.col_FileName.VisibleIndex = 1
        Me.col_FileName.Width = 107
        '
        'col_Date
        '
        Me.col_Date.AppearanceHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.col_Date.AppearanceHeader.Options.UseFont = True
        Me.col_Date.Caption = "Trans Date"
        Me.col_Date.FieldName = "TRANDATE"
        Me.col_Date.Name = "col_Date"
        Me.col_Date.Visible = True
        Me.col_Date.VisibleIndex = 2
        '
        'col_ClientCode
        '
        Me.col_ClientCode.AppearanceHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_ClientCode.AppearanceHeader.Options.UseFont = True
        Me.col_ClientCode.AppearanceHeader.Options.UseTextOptions = True
        Me.col_ClientCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_ClientCode.Caption = "Client Code"
        Me.col_ClientCode.FieldName = "CLIENTCODE"
        Me.col_ClientCode.Name = "col_ClientCode"
        Me.col_ClientCode.OptionsColumn.AllowEdit = False
        Me.col_ClientCode.Visible = True
        Me.col_ClientCode.VisibleIndex = 3
        Me.col_ClientCode.Width = 87
        '
        'col_Firmnumber
        '
        Me.col_Firmnumber.AppearanceHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Firmnumber.AppearanceHeader.Options.UseFont = True
        Me.col_Firmnumber.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Firmnumber.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Firmnumber.Caption = "FirmNumber"
        Me.col_Firmnumber.FieldName = "FIRMNUMBER"
        Me.col_Firmnumber.Name = "col_Firmnumber"
        Me.col_Firmnumber.OptionsColumn.AllowEdit = False
        Me.col_Firmnumber.Visible = True
        Me.col_Firmnumber.VisibleIndex = 4
        Me.col_Firmnumber.Width = 108
        '
        'col_Holder
        '
        Me.col_Holder.AppearanceHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Holder.AppearanceHeader.Options.UseFont = True
        Me.col_Holder.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Holder.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Holder.Caption = "Holder"
        Me.col_Holder.FieldName = "HOLDER"
        Me.col_Holder.Name = "col_Holder"
        Me.col_Holder.OptionsColumn.AllowEdit = False
        Me.col_Holder.Visible = True
        Me.col_Holder.VisibleIndex = 5
        Me.col_Holder.Width = 82
        '
        'col_UserName
        '
        Me.col_UserName.AppearanceHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_UserName.AppearanceHeader.Options.UseFont = True
        Me.col_UserName.AppearanceHeader.Options.UseTextOptions = True
        Me.col_UserName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_UserName.Caption = "UserName"
        Me.col_UserName.FieldName = "USERNAME"
        Me.col_UserName.Name = "col_UserName"
        Me.col_UserName.OptionsColumn.AllowEdit = False
        Me.col_UserName.Visible = True
        Me.col_UserName.VisibleIndex = 6
        Me.col_UserName.Width = 82
        '
        'col_Status
        '
        Me.col_Status.AppearanceHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Status.AppearanceHeader.Options.UseFont = True
        Me.col_Status.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Status.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Status.Caption = "Status"
        Me.col_Status.FieldName = "STATUS"
        Me.col_Status.Name = "col_Status"
        Me.col_Status.OptionsColumn.AllowEdit = False
        Me.col_Status.Visible = True
        Me.col_Status.VisibleIndex = 7
        Me.col_Status.Width = 82
        '
        'col_Info
        '
        Me.col_Info.AppearanceHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.col_Info.AppearanceHeader.Options.UseFont = True
        Me.col_Info.AppearanceHeader.Options.UseTextOptions = True
        Me.col_Info.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.col_Info.Caption = "Info"
        Me.col_Info.ColumnEdit = Me.repMemedit_Info
        Me.col_Info.FieldName = "INFO"
        Me.col_Info.Name = "col_Info"
        Me.col_Info.Visible = True
        Me.col_Info.VisibleIndex = 8
        Me.col_Info.Width = 73
        '
        'repMemedit_Info
        '
        Me.repMemedit_Info.AutoHeight = False
        Me.repMemedit_Info.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repMemedit_Info.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repMemedit_Info.Name = "repMemedit_Info"
        Me.repMemedit_Info.ReadOnly = True
        '
        'frmClientViewImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 468)
        Me.Controls.Add(Me.grconImportStats)
        Me.Controls.Add(Me.grconClientViewImport)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmClientViewImport"
        Me.Text = "Client View Import"
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.chkTransmit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmboption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcctType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconClientViewImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwClientViewImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconImportStats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwImportStats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repMemedit_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents chkSelectAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grconClientViewImport As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwClientViewImport As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblAccountType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leAcctType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grconImportStats As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwImportStats As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents col_TransId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_FileName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Date As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_ClientCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Firmnumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Holder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_UserName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Status As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Info As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repMemedit_Info As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents lblFirm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leFirmNumber As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmboption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents chkTransmit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
End Class
