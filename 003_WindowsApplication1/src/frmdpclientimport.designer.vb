<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDPClientImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDPClientImport))
        Me.chkselectall = New DevExpress.XtraEditors.CheckEdit()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.btnexit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnexcel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnimport = New DevExpress.XtraEditors.SimpleButton()
        Me.btnrefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbDPOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lbldepository = New DevExpress.XtraEditors.LabelControl()
        Me.grvConClientImport = New DevExpress.XtraGrid.GridControl()
        Me.grvwClientImport = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ClientBOID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ClientName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SelectClient = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SelectClientChecks = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.pcdpclientimport = New DevExpress.XtraEditors.PanelControl()
        Me.btnNSDLCorporateSign = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDPOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvConClientImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwClientImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectClientChecks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcdpclientimport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pcdpclientimport.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkselectall
        '
        Me.chkselectall.Location = New System.Drawing.Point(207, 21)
        Me.chkselectall.Name = "chkselectall"
        Me.chkselectall.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkselectall.Properties.Appearance.Options.UseFont = True
        Me.chkselectall.Properties.Caption = "Select All"
        Me.chkselectall.Size = New System.Drawing.Size(86, 20)
        Me.chkselectall.TabIndex = 11
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 3"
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
        Me.Bar1.Text = "Custom 3"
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
        'Bar3
        '
        Me.Bar3.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Normal.Options.UseFont = True
        Me.Bar3.BarName = "Custom 3"
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableClose = True
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.MultiLine = True
        Me.Bar3.OptionsBar.RotateWhenVertical = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Custom 3"
        '
        'btnexit
        '
        Me.btnexit.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.Appearance.Options.UseFont = True
        Me.btnexit.ImageOptions.Image = CType(resources.GetObject("btnexit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnexit.Location = New System.Drawing.Point(272, 8)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(84, 43)
        Me.btnexit.TabIndex = 8
        Me.btnexit.Text = "Exit"
        '
        'btnexcel
        '
        Me.btnexcel.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexcel.Appearance.Options.UseFont = True
        Me.btnexcel.ImageOptions.Image = CType(resources.GetObject("btnexcel.ImageOptions.Image"), System.Drawing.Image)
        Me.btnexcel.Location = New System.Drawing.Point(183, 8)
        Me.btnexcel.Name = "btnexcel"
        Me.btnexcel.Size = New System.Drawing.Size(84, 43)
        Me.btnexcel.TabIndex = 6
        Me.btnexcel.Text = "Excel"
        Me.btnexcel.ToolTip = "Excel"
        '
        'btnimport
        '
        Me.btnimport.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnimport.Appearance.Options.UseFont = True
        Me.btnimport.ImageOptions.Image = CType(resources.GetObject("btnimport.ImageOptions.Image"), System.Drawing.Image)
        Me.btnimport.Location = New System.Drawing.Point(95, 8)
        Me.btnimport.Name = "btnimport"
        Me.btnimport.Size = New System.Drawing.Size(84, 43)
        Me.btnimport.TabIndex = 7
        Me.btnimport.Text = "Execute"
        Me.btnimport.ToolTip = "Execute"
        '
        'btnrefresh
        '
        Me.btnrefresh.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnrefresh.Appearance.Options.UseFont = True
        Me.btnrefresh.ImageOptions.Image = CType(resources.GetObject("btnrefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.btnrefresh.Location = New System.Drawing.Point(6, 8)
        Me.btnrefresh.Name = "btnrefresh"
        Me.btnrefresh.Size = New System.Drawing.Size(84, 43)
        Me.btnrefresh.TabIndex = 5
        Me.btnrefresh.Text = "Refresh"
        Me.btnrefresh.ToolTip = "Refresh"
        '
        'cmbDPOption
        '
        Me.cmbDPOption.Location = New System.Drawing.Point(53, 20)
        Me.cmbDPOption.Name = "cmbDPOption"
        Me.cmbDPOption.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDPOption.Properties.Appearance.Options.UseFont = True
        Me.cmbDPOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDPOption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDPOption.Size = New System.Drawing.Size(146, 22)
        Me.cmbDPOption.TabIndex = 1
        '
        'lbldepository
        '
        Me.lbldepository.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepository.Appearance.Options.UseFont = True
        Me.lbldepository.Location = New System.Drawing.Point(8, 23)
        Me.lbldepository.Name = "lbldepository"
        Me.lbldepository.Size = New System.Drawing.Size(37, 16)
        Me.lbldepository.TabIndex = 9
        Me.lbldepository.Text = "Option"
        '
        'grvConClientImport
        '
        Me.grvConClientImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grvConClientImport.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvConClientImport.Location = New System.Drawing.Point(0, 62)
        Me.grvConClientImport.MainView = Me.grvwClientImport
        Me.grvConClientImport.Name = "grvConClientImport"
        Me.grvConClientImport.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2, Me.RepositoryItemCheckEdit3, Me.RepositoryItemCheckEdit4, Me.SelectClientChecks})
        Me.grvConClientImport.Size = New System.Drawing.Size(805, 500)
        Me.grvConClientImport.TabIndex = 12
        Me.grvConClientImport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwClientImport, Me.GridView1})
        '
        'grvwClientImport
        '
        Me.grvwClientImport.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.grvwClientImport.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvwClientImport.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grvwClientImport.Appearance.Row.Options.UseFont = True
        Me.grvwClientImport.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ClientBOID, Me.ClientName, Me.SelectClient})
        Me.grvwClientImport.GridControl = Me.grvConClientImport
        Me.grvwClientImport.Name = "grvwClientImport"
        Me.grvwClientImport.OptionsCustomization.AllowColumnMoving = False
        Me.grvwClientImport.OptionsView.AutoCalcPreviewLineCount = True
        Me.grvwClientImport.OptionsView.RowAutoHeight = True
        Me.grvwClientImport.OptionsView.ShowAutoFilterRow = True
        Me.grvwClientImport.OptionsView.ShowGroupPanel = False
        '
        'ClientBOID
        '
        Me.ClientBOID.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientBOID.AppearanceCell.Options.UseFont = True
        Me.ClientBOID.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientBOID.AppearanceHeader.Options.UseFont = True
        Me.ClientBOID.Caption = "Client BO ID"
        Me.ClientBOID.FieldName = "Client BO ID"
        Me.ClientBOID.Name = "ClientBOID"
        Me.ClientBOID.OptionsColumn.AllowEdit = False
        Me.ClientBOID.Visible = True
        Me.ClientBOID.VisibleIndex = 0
        Me.ClientBOID.Width = 220
        '
        'ClientName
        '
        Me.ClientName.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientName.AppearanceCell.Options.UseFont = True
        Me.ClientName.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientName.AppearanceHeader.Options.UseFont = True
        Me.ClientName.Caption = "Client Name"
        Me.ClientName.FieldName = "Client Name"
        Me.ClientName.Name = "ClientName"
        Me.ClientName.OptionsColumn.AllowEdit = False
        Me.ClientName.Visible = True
        Me.ClientName.VisibleIndex = 1
        Me.ClientName.Width = 293
        '
        'SelectClient
        '
        Me.SelectClient.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectClient.AppearanceCell.Options.UseFont = True
        Me.SelectClient.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectClient.AppearanceHeader.Options.UseFont = True
        Me.SelectClient.Caption = "Option"
        Me.SelectClient.FieldName = "Select"
        Me.SelectClient.Name = "SelectClient"
        Me.SelectClient.OptionsColumn.ShowInCustomizationForm = False
        Me.SelectClient.Visible = True
        Me.SelectClient.VisibleIndex = 2
        Me.SelectClient.Width = 126
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.Caption = "Check"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemCheckEdit2.ValueChecked = "1"
        Me.RepositoryItemCheckEdit2.ValueGrayed = "0"
        Me.RepositoryItemCheckEdit2.ValueUnchecked = "0"
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.Caption = "Check"
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        '
        'RepositoryItemCheckEdit4
        '
        Me.RepositoryItemCheckEdit4.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepositoryItemCheckEdit4.AppearanceFocused.Options.UseFont = True
        Me.RepositoryItemCheckEdit4.AutoHeight = False
        Me.RepositoryItemCheckEdit4.Caption = "Check"
        Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
        '
        'SelectClientChecks
        '
        Me.SelectClientChecks.AutoHeight = False
        Me.SelectClientChecks.Caption = "Check"
        Me.SelectClientChecks.Name = "SelectClientChecks"
        Me.SelectClientChecks.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.SelectClientChecks.NullText = ""
        Me.SelectClientChecks.ValueChecked = CType(1, Short)
        Me.SelectClientChecks.ValueGrayed = ""
        Me.SelectClientChecks.ValueUnchecked = CType(0, Short)
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grvConClientImport
        Me.GridView1.Name = "GridView1"
        '
        'pcdpclientimport
        '
        Me.pcdpclientimport.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pcdpclientimport.Appearance.Options.UseFont = True
        Me.pcdpclientimport.Controls.Add(Me.PanelControl1)
        Me.pcdpclientimport.Controls.Add(Me.btnNSDLCorporateSign)
        Me.pcdpclientimport.Controls.Add(Me.cmbDPOption)
        Me.pcdpclientimport.Controls.Add(Me.lbldepository)
        Me.pcdpclientimport.Controls.Add(Me.chkselectall)
        Me.pcdpclientimport.Dock = System.Windows.Forms.DockStyle.Top
        Me.pcdpclientimport.Location = New System.Drawing.Point(0, 0)
        Me.pcdpclientimport.Name = "pcdpclientimport"
        Me.pcdpclientimport.Size = New System.Drawing.Size(805, 62)
        Me.pcdpclientimport.TabIndex = 14
        '
        'btnNSDLCorporateSign
        '
        Me.btnNSDLCorporateSign.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNSDLCorporateSign.Appearance.Options.UseFont = True
        Me.btnNSDLCorporateSign.Appearance.Options.UseTextOptions = True
        Me.btnNSDLCorporateSign.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.btnNSDLCorporateSign.Location = New System.Drawing.Point(304, 8)
        Me.btnNSDLCorporateSign.Name = "btnNSDLCorporateSign"
        Me.btnNSDLCorporateSign.Size = New System.Drawing.Size(130, 45)
        Me.btnNSDLCorporateSign.TabIndex = 14
        Me.btnNSDLCorporateSign.Text = "Upload Corporate Acknowldgement file"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnexit)
        Me.PanelControl1.Controls.Add(Me.btnrefresh)
        Me.PanelControl1.Controls.Add(Me.btnimport)
        Me.PanelControl1.Controls.Add(Me.btnexcel)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl1.Location = New System.Drawing.Point(440, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(363, 58)
        Me.PanelControl1.TabIndex = 15
        '
        'frmDPClientImport
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(805, 562)
        Me.Controls.Add(Me.grvConClientImport)
        Me.Controls.Add(Me.pcdpclientimport)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmDPClientImport"
        Me.Text = "Client Setup Holdings Import"
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDPOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvConClientImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwClientImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectClientChecks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcdpclientimport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pcdpclientimport.ResumeLayout(False)
        Me.pcdpclientimport.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents btnexit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnexcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnimport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnrefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmbDPOption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lbldepository As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkselectall As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grvConClientImport As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwClientImport As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ClientBOID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ClientName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SelectClient As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents SelectClientChecks As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents pcdpclientimport As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnNSDLCorporateSign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
End Class
