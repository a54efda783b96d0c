Partial Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ConditionValidationRule2 As DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule = New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule
        Dim ConditionValidationRule4 As DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule = New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim Resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLdFamilysetting))
        Me.RepospneditBrok = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.grpFamilydetails = New DevExpress.XtraEditors.GroupControl
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.grConexchbase = New DevExpress.XtraGrid.GridControl
        Me.grVwexchbase = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoLDSBASEORFLOOR = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoLDSDBASEORFLOOR = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoLDSDOBASEORFLOOR = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoldNiftyRule = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepoBankRule = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepoStockRule = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl
        Me.pnlbranchname = New DevExpress.XtraEditors.PanelControl
        Me.lblbranchname = New DevExpress.XtraEditors.LabelControl
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.pnlregionalname = New DevExpress.XtraEditors.PanelControl
        Me.lblregionname = New DevExpress.XtraEditors.LabelControl
        Me.pnlfamilyname = New DevExpress.XtraEditors.PanelControl
        Me.lblfamilyname = New DevExpress.XtraEditors.LabelControl
        Me.pnltlname = New DevExpress.XtraEditors.PanelControl
        Me.lbltlname = New DevExpress.XtraEditors.LabelControl
        Me.pnldealername = New DevExpress.XtraEditors.PanelControl
        Me.lbldealername = New DevExpress.XtraEditors.LabelControl
        Me.pnlintroducername = New DevExpress.XtraEditors.PanelControl
        Me.lblintroducername = New DevExpress.XtraEditors.LabelControl
        Me.pnlzonalname = New DevExpress.XtraEditors.PanelControl
        Me.lblzonalname = New DevExpress.XtraEditors.LabelControl
        Me.ctxtbranchcode = New DevExpress.XtraEditors.TextEdit
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblfamilycode = New DevExpress.XtraEditors.LabelControl
        Me.ctxtzonalcode = New DevExpress.XtraEditors.TextEdit
        Me.ctxtfamilycode = New DevExpress.XtraEditors.TextEdit
        Me.lblzonalcode = New DevExpress.XtraEditors.LabelControl
        Me.lblbranchcode = New DevExpress.XtraEditors.LabelControl
        Me.ctxtdealercode = New DevExpress.XtraEditors.TextEdit
        Me.lbldealercode = New DevExpress.XtraEditors.LabelControl
        Me.lblintroducercode = New DevExpress.XtraEditors.LabelControl
        Me.ctxtintroducercode = New DevExpress.XtraEditors.TextEdit
        Me.ctxtregionalcode = New DevExpress.XtraEditors.TextEdit
        Me.lblregionalcode = New DevExpress.XtraEditors.LabelControl
        Me.lbltlcode = New DevExpress.XtraEditors.LabelControl
        Me.ctxttlcode = New DevExpress.XtraEditors.TextEdit
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.lblexchwisebrokperc = New DevExpress.XtraEditors.LabelControl
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.pnlldfirmname = New DevExpress.XtraEditors.PanelControl
        Me.lblldfirmname = New DevExpress.XtraEditors.LabelControl
        Me.leldfirmname = New DevExpress.XtraEditors.LookUpEdit
        Me.tabsubbrokdetails = New DevExpress.XtraTab.XtraTabControl
        Me.tbpagesubbrok3and4 = New DevExpress.XtraTab.XtraTabPage
        Me.grConldsubbrk3and4 = New DevExpress.XtraGrid.GridControl
        Me.grVwldsubbrk3and4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn192 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn211 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoldSubbrokcode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn201 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoLdspneditBrok2 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.GridColumn193 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repoldsubbrk = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.GridColumn202 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn194 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn203 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn195 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn204 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn196 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoVolBrok3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn212 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn205 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn197 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn206 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn198 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn207 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn199 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn208 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn200 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoVolBrok4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.tbpagesubbrok1and2 = New DevExpress.XtraTab.XtraTabPage
        Me.grconldsubbrk1and2 = New DevExpress.XtraGrid.GridControl
        Me.grVwldsubbrk1and2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn175 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn209 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repoldsubbrk1and2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn176 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoLdspneditBrok1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.GridColumn184 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repobroktype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.GridColumn177 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn185 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn178 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn186 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn179 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn187 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoVolBrok1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn210 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn180 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn188 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn181 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn189 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn182 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn190 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn183 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn191 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepoVolBrok2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.Repotxtsubcode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.RepoSubbrokspn = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.DxErroprov = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.RepospneditBrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpFamilydetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFamilydetails.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.grConexchbase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwexchbase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoLDSBASEORFLOOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoLDSDBASEORFLOOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoLDSDOBASEORFLOOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoldNiftyRule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoBankRule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoStockRule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.pnlbranchname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlbranchname.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlregionalname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlregionalname.SuspendLayout()
        CType(Me.pnlfamilyname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlfamilyname.SuspendLayout()
        CType(Me.pnltlname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnltlname.SuspendLayout()
        CType(Me.pnldealername, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnldealername.SuspendLayout()
        CType(Me.pnlintroducername, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlintroducername.SuspendLayout()
        CType(Me.pnlzonalname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlzonalname.SuspendLayout()
        CType(Me.ctxtbranchcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtzonalcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfamilycode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtdealercode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtintroducercode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtregionalcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxttlcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlldfirmname, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlldfirmname.SuspendLayout()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabsubbrokdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabsubbrokdetails.SuspendLayout()
        Me.tbpagesubbrok3and4.SuspendLayout()
        CType(Me.grConldsubbrk3and4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwldsubbrk3and4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoldSubbrokcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoLdspneditBrok2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldsubbrk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoVolBrok3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoVolBrok4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagesubbrok1and2.SuspendLayout()
        CType(Me.grconldsubbrk1and2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwldsubbrk1and2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldsubbrk1and2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoLdspneditBrok1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repobroktype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoVolBrok1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoVolBrok2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repotxtsubcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoSubbrokspn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.DxErroprov, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepospneditBrok
        '
        Me.RepospneditBrok.AutoHeight = False
        Me.RepospneditBrok.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepospneditBrok.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepospneditBrok.MaxLength = 5
        Me.RepospneditBrok.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.RepospneditBrok.Name = "RepospneditBrok"
        '
        'grpFamilydetails
        '
        Me.grpFamilydetails.AppearanceCaption.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.grpFamilydetails.AppearanceCaption.Options.UseFont = True
        Me.grpFamilydetails.Controls.Add(Me.PanelControl3)
        Me.grpFamilydetails.Controls.Add(Me.PanelControl2)
        Me.grpFamilydetails.Controls.Add(Me.DNFillDisplay)
        Me.grpFamilydetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpFamilydetails.Location = New System.Drawing.Point(0, 20)
        Me.grpFamilydetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grpFamilydetails.Name = "grpFamilydetails"
        Me.grpFamilydetails.Size = New System.Drawing.Size(1034, 212)
        Me.grpFamilydetails.TabIndex = 0
        Me.grpFamilydetails.Text = "Entry Details"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.grConexchbase)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(730, 23)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(302, 187)
        Me.PanelControl3.TabIndex = 7793
        '
        'grConexchbase
        '
        Me.grConexchbase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConexchbase.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConexchbase.Location = New System.Drawing.Point(2, 2)
        Me.grConexchbase.MainView = Me.grVwexchbase
        Me.grConexchbase.Margin = New System.Windows.Forms.Padding(2)
        Me.grConexchbase.Name = "grConexchbase"
        Me.grConexchbase.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepoLDSBASEORFLOOR, Me.RepoLDSDBASEORFLOOR, Me.RepoLDSDOBASEORFLOOR, Me.RepoldNiftyRule, Me.RepoBankRule, Me.RepoStockRule})
        Me.grConexchbase.Size = New System.Drawing.Size(298, 183)
        Me.grConexchbase.TabIndex = 8
        Me.grConexchbase.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwexchbase})
        '
        'grVwexchbase
        '
        Me.grVwexchbase.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.grVwexchbase.ColumnPanelRowHeight = 40
        Me.grVwexchbase.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn3, Me.GridColumn4, Me.GridColumn21, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn23})
        Me.grVwexchbase.GridControl = Me.grConexchbase
        Me.grVwexchbase.Name = "grVwexchbase"
        Me.grVwexchbase.OptionsView.ShowGroupPanel = False
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Serial No"
        Me.GridColumn6.FieldName = "SERIALNO"
        Me.GridColumn6.Name = "colExname"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Base/Floor"
        Me.GridColumn3.ColumnEdit = Me.RepoLDSBASEORFLOOR
        Me.GridColumn3.FieldName = "BASEORFLOOR"
        Me.GridColumn3.Name = "colBASEORFLOOR"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'RepoLDSBASEORFLOOR
        '
        Me.RepoLDSBASEORFLOOR.AutoHeight = False
        Me.RepoLDSBASEORFLOOR.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepoLDSBASEORFLOOR.MaxLength = 10
        Me.RepoLDSBASEORFLOOR.Name = "RepoLDSBASEORFLOOR"
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.Caption = "Deliv Base/Floor"
        Me.GridColumn4.ColumnEdit = Me.RepoLDSDBASEORFLOOR
        Me.GridColumn4.FieldName = "DBASEORFLOOR"
        Me.GridColumn4.Name = "colDBASEORFLOOR"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        '
        'RepoLDSDBASEORFLOOR
        '
        Me.RepoLDSDBASEORFLOOR.AutoHeight = False
        Me.RepoLDSDBASEORFLOOR.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepoLDSDBASEORFLOOR.MaxLength = 10
        Me.RepoLDSDBASEORFLOOR.Name = "RepoLDSDBASEORFLOOR"
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn21.AppearanceCell.Options.UseFont = True
        Me.GridColumn21.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn21.AppearanceHeader.Options.UseFont = True
        Me.GridColumn21.Caption = "Do Base/Floor"
        Me.GridColumn21.ColumnEdit = Me.RepoLDSDOBASEORFLOOR
        Me.GridColumn21.FieldName = "DOBASEORFLOOR"
        Me.GridColumn21.Name = "colDOBASEORFLOOR"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 3
        '
        'RepoLDSDOBASEORFLOOR
        '
        Me.RepoLDSDOBASEORFLOOR.AutoHeight = False
        Me.RepoLDSDOBASEORFLOOR.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepoLDSDOBASEORFLOOR.MaxLength = 10
        Me.RepoLDSDOBASEORFLOOR.Name = "RepoLDSDOBASEORFLOOR"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Weekend"
        Me.GridColumn7.FieldName = "WEEKEND"
        Me.GridColumn7.Name = "colWEEKEND"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 4
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Exp Prod"
        Me.GridColumn8.FieldName = "EXPPROD"
        Me.GridColumn8.Name = "colExpProd"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 5
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Trf Charge"
        Me.GridColumn9.FieldName = "TRFCHARGE"
        Me.GridColumn9.Name = "colTrfCharge"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 6
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn23.AppearanceCell.Options.UseFont = True
        Me.GridColumn23.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn23.AppearanceHeader.Options.UseFont = True
        Me.GridColumn23.Caption = "Trf Charge"
        Me.GridColumn23.FieldName = "TraanCharge"
        Me.GridColumn23.Name = "colTraanCharge"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 7
        '
        'RepoldNiftyRule
        '
        Me.RepoldNiftyRule.AutoHeight = False
        Me.RepoldNiftyRule.Name = "RepoldNiftyRule"
        '
        'RepoBankRule
        '
        Me.RepoBankRule.AutoHeight = False
        Me.RepoBankRule.Name = "RepoBankRule"
        '
        'RepoStockRule
        '
        Me.RepoStockRule.AutoHeight = False
        Me.RepoStockRule.Name = "RepoStockRule"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.PanelControl4)
        Me.PanelControl2.Controls.Add(Me.ctxtbranchcode)
        Me.PanelControl2.Controls.Add(Me.lblfamilycode)
        Me.PanelControl2.Controls.Add(Me.ctxtzonalcode)
        Me.PanelControl2.Controls.Add(Me.ctxtfamilycode)
        Me.PanelControl2.Controls.Add(Me.lblzonalcode)
        Me.PanelControl2.Controls.Add(Me.lblbranchcode)
        Me.PanelControl2.Controls.Add(Me.ctxtdealercode)
        Me.PanelControl2.Controls.Add(Me.lbldealercode)
        Me.PanelControl2.Controls.Add(Me.lblintroducercode)
        Me.PanelControl2.Controls.Add(Me.ctxtintroducercode)
        Me.PanelControl2.Controls.Add(Me.ctxtregionalcode)
        Me.PanelControl2.Controls.Add(Me.lblregionalcode)
        Me.PanelControl2.Controls.Add(Me.lbltlcode)
        Me.PanelControl2.Controls.Add(Me.ctxttlcode)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl2.Location = New System.Drawing.Point(2, 23)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(728, 187)
        Me.PanelControl2.TabIndex = 7792
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.pnlbranchname)
        Me.PanelControl4.Controls.Add(Me.pnlregionalname)
        Me.PanelControl4.Controls.Add(Me.pnlfamilyname)
        Me.PanelControl4.Controls.Add(Me.pnltlname)
        Me.PanelControl4.Controls.Add(Me.pnldealername)
        Me.PanelControl4.Controls.Add(Me.pnlintroducername)
        Me.PanelControl4.Controls.Add(Me.pnlzonalname)
        Me.PanelControl4.Location = New System.Drawing.Point(270, 13)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(452, 171)
        Me.PanelControl4.TabIndex = 7781
        '
        'pnlbranchname
        '
        Me.pnlbranchname.Controls.Add(Me.lblbranchname)
        Me.pnlbranchname.Location = New System.Drawing.Point(0, 3)
        Me.pnlbranchname.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlbranchname.Name = "pnlbranchname"
        Me.pnlbranchname.Size = New System.Drawing.Size(448, 22)
        Me.pnlbranchname.TabIndex = 4444
        '
        'lblbranchname
        '
        Me.lblbranchname.Location = New System.Drawing.Point(7, 1)
        Me.lblbranchname.Margin = New System.Windows.Forms.Padding(2)
        Me.lblbranchname.Name = "lblbranchname"
        Me.lblbranchname.Size = New System.Drawing.Size(0, 15)
        Me.lblbranchname.StyleController = Me.stccLabelController
        Me.lblbranchname.TabIndex = 444
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'pnlregionalname
        '
        Me.pnlregionalname.Controls.Add(Me.lblregionname)
        Me.pnlregionalname.Location = New System.Drawing.Point(0, 123)
        Me.pnlregionalname.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlregionalname.Name = "pnlregionalname"
        Me.pnlregionalname.Size = New System.Drawing.Size(448, 22)
        Me.pnlregionalname.TabIndex = 12
        '
        'lblregionname
        '
        Me.lblregionname.Location = New System.Drawing.Point(7, 2)
        Me.lblregionname.Margin = New System.Windows.Forms.Padding(2)
        Me.lblregionname.Name = "lblregionname"
        Me.lblregionname.Size = New System.Drawing.Size(0, 15)
        Me.lblregionname.StyleController = Me.stccLabelController
        Me.lblregionname.TabIndex = 2
        '
        'pnlfamilyname
        '
        Me.pnlfamilyname.Controls.Add(Me.lblfamilyname)
        Me.pnlfamilyname.Location = New System.Drawing.Point(0, 27)
        Me.pnlfamilyname.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlfamilyname.Name = "pnlfamilyname"
        Me.pnlfamilyname.Size = New System.Drawing.Size(448, 22)
        Me.pnlfamilyname.TabIndex = 1111
        '
        'lblfamilyname
        '
        Me.lblfamilyname.Location = New System.Drawing.Point(7, 3)
        Me.lblfamilyname.Margin = New System.Windows.Forms.Padding(2)
        Me.lblfamilyname.Name = "lblfamilyname"
        Me.lblfamilyname.Size = New System.Drawing.Size(0, 15)
        Me.lblfamilyname.StyleController = Me.stccLabelController
        Me.lblfamilyname.TabIndex = 111
        '
        'pnltlname
        '
        Me.pnltlname.Controls.Add(Me.lbltlname)
        Me.pnltlname.Location = New System.Drawing.Point(0, 75)
        Me.pnltlname.Margin = New System.Windows.Forms.Padding(2)
        Me.pnltlname.Name = "pnltlname"
        Me.pnltlname.Size = New System.Drawing.Size(448, 22)
        Me.pnltlname.TabIndex = 99
        '
        'lbltlname
        '
        Me.lbltlname.Location = New System.Drawing.Point(7, 3)
        Me.lbltlname.Margin = New System.Windows.Forms.Padding(2)
        Me.lbltlname.Name = "lbltlname"
        Me.lbltlname.Size = New System.Drawing.Size(0, 15)
        Me.lbltlname.StyleController = Me.stccLabelController
        Me.lbltlname.TabIndex = 2
        '
        'pnldealername
        '
        Me.pnldealername.Controls.Add(Me.lbldealername)
        Me.pnldealername.Location = New System.Drawing.Point(0, 147)
        Me.pnldealername.Margin = New System.Windows.Forms.Padding(2)
        Me.pnldealername.Name = "pnldealername"
        Me.pnldealername.Size = New System.Drawing.Size(448, 22)
        Me.pnldealername.TabIndex = 18
        '
        'lbldealername
        '
        Me.lbldealername.Location = New System.Drawing.Point(7, 3)
        Me.lbldealername.Margin = New System.Windows.Forms.Padding(2)
        Me.lbldealername.Name = "lbldealername"
        Me.lbldealername.Size = New System.Drawing.Size(0, 15)
        Me.lbldealername.StyleController = Me.stccLabelController
        Me.lbldealername.TabIndex = 2
        '
        'pnlintroducername
        '
        Me.pnlintroducername.Controls.Add(Me.lblintroducername)
        Me.pnlintroducername.Location = New System.Drawing.Point(0, 51)
        Me.pnlintroducername.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlintroducername.Name = "pnlintroducername"
        Me.pnlintroducername.Size = New System.Drawing.Size(448, 22)
        Me.pnlintroducername.TabIndex = 7777
        '
        'lblintroducername
        '
        Me.lblintroducername.Location = New System.Drawing.Point(7, 3)
        Me.lblintroducername.Margin = New System.Windows.Forms.Padding(2)
        Me.lblintroducername.Name = "lblintroducername"
        Me.lblintroducername.Size = New System.Drawing.Size(0, 15)
        Me.lblintroducername.StyleController = Me.stccLabelController
        Me.lblintroducername.TabIndex = 777
        '
        'pnlzonalname
        '
        Me.pnlzonalname.Controls.Add(Me.lblzonalname)
        Me.pnlzonalname.Location = New System.Drawing.Point(0, 99)
        Me.pnlzonalname.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlzonalname.Name = "pnlzonalname"
        Me.pnlzonalname.Size = New System.Drawing.Size(448, 22)
        Me.pnlzonalname.TabIndex = 7779
        '
        'lblzonalname
        '
        Me.lblzonalname.Location = New System.Drawing.Point(7, 3)
        Me.lblzonalname.Margin = New System.Windows.Forms.Padding(2)
        Me.lblzonalname.Name = "lblzonalname"
        Me.lblzonalname.Size = New System.Drawing.Size(0, 15)
        Me.lblzonalname.StyleController = Me.stccLabelController
        Me.lblzonalname.TabIndex = 2
        '
        'ctxtbranchcode
        '
        Me.ctxtbranchcode.Enabled = False
        Me.ctxtbranchcode.Location = New System.Drawing.Point(125, 13)
        Me.ctxtbranchcode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtbranchcode.Name = "ctxtbranchcode"
        Me.ctxtbranchcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtbranchcode.Properties.MaxLength = 4
        Me.ctxtbranchcode.Size = New System.Drawing.Size(142, 22)
        Me.ctxtbranchcode.StyleController = Me.stccTextController
        Me.ctxtbranchcode.TabIndex = 0
        Me.ctxtbranchcode.ToolTip = "Alpha"
        ConditionValidationRule2.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
        ConditionValidationRule2.ErrorText = "This field can not be empty"
        ConditionValidationRule2.ErrorType = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information
        Me.DxValidationProvider.SetValidationRule(Me.ctxtbranchcode, ConditionValidationRule2)
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'lblfamilycode
        '
        Me.lblfamilycode.Location = New System.Drawing.Point(11, 40)
        Me.lblfamilycode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblfamilycode.Name = "lblfamilycode"
        Me.lblfamilycode.Size = New System.Drawing.Size(68, 15)
        Me.lblfamilycode.StyleController = Me.stccLabelController
        Me.lblfamilycode.TabIndex = 11
        Me.lblfamilycode.Text = "Family Code :"
        '
        'ctxtzonalcode
        '
        Me.ctxtzonalcode.Enabled = False
        Me.ctxtzonalcode.Location = New System.Drawing.Point(125, 109)
        Me.ctxtzonalcode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtzonalcode.Name = "ctxtzonalcode"
        Me.ctxtzonalcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtzonalcode.Size = New System.Drawing.Size(142, 22)
        Me.ctxtzonalcode.StyleController = Me.stccTextController
        Me.ctxtzonalcode.TabIndex = 4
        Me.ctxtzonalcode.ToolTip = "Alpha"
        '
        'ctxtfamilycode
        '
        Me.ctxtfamilycode.Enabled = False
        Me.ctxtfamilycode.Location = New System.Drawing.Point(125, 37)
        Me.ctxtfamilycode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtfamilycode.Name = "ctxtfamilycode"
        Me.ctxtfamilycode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtfamilycode.Properties.MaxLength = 10
        Me.ctxtfamilycode.Size = New System.Drawing.Size(142, 22)
        Me.ctxtfamilycode.StyleController = Me.stccTextController
        Me.ctxtfamilycode.TabIndex = 1
        ConditionValidationRule4.ConditionOperator = DevExpress.XtraEditors.DXErrorProvider.ConditionOperator.IsNotBlank
        ConditionValidationRule4.ErrorText = "This field can not be empty"
        ConditionValidationRule4.ErrorType = DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information
        Me.DxValidationProvider.SetValidationRule(Me.ctxtfamilycode, ConditionValidationRule4)
        '
        'lblzonalcode
        '
        Me.lblzonalcode.Location = New System.Drawing.Point(11, 112)
        Me.lblzonalcode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblzonalcode.Name = "lblzonalcode"
        Me.lblzonalcode.Size = New System.Drawing.Size(63, 15)
        Me.lblzonalcode.StyleController = Me.stccLabelController
        Me.lblzonalcode.TabIndex = 7780
        Me.lblzonalcode.Text = "Zonal Code :"
        '
        'lblbranchcode
        '
        Me.lblbranchcode.Location = New System.Drawing.Point(11, 17)
        Me.lblbranchcode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblbranchcode.Name = "lblbranchcode"
        Me.lblbranchcode.Size = New System.Drawing.Size(71, 15)
        Me.lblbranchcode.StyleController = Me.stccLabelController
        Me.lblbranchcode.TabIndex = 44
        Me.lblbranchcode.Text = "Branch Code :"
        '
        'ctxtdealercode
        '
        Me.ctxtdealercode.Enabled = False
        Me.ctxtdealercode.Location = New System.Drawing.Point(125, 157)
        Me.ctxtdealercode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtdealercode.Name = "ctxtdealercode"
        Me.ctxtdealercode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtdealercode.Size = New System.Drawing.Size(142, 22)
        Me.ctxtdealercode.StyleController = Me.stccTextController
        Me.ctxtdealercode.TabIndex = 6
        Me.ctxtdealercode.ToolTip = "Alpha"
        '
        'lbldealercode
        '
        Me.lbldealercode.Location = New System.Drawing.Point(11, 160)
        Me.lbldealercode.Margin = New System.Windows.Forms.Padding(2)
        Me.lbldealercode.Name = "lbldealercode"
        Me.lbldealercode.Size = New System.Drawing.Size(69, 15)
        Me.lbldealercode.StyleController = Me.stccLabelController
        Me.lbldealercode.TabIndex = 19
        Me.lbldealercode.Text = "Dealer Code :"
        '
        'lblintroducercode
        '
        Me.lblintroducercode.Location = New System.Drawing.Point(11, 64)
        Me.lblintroducercode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblintroducercode.Name = "lblintroducercode"
        Me.lblintroducercode.Size = New System.Drawing.Size(87, 15)
        Me.lblintroducercode.StyleController = Me.stccLabelController
        Me.lblintroducercode.TabIndex = 77
        Me.lblintroducercode.Text = "Introducer Code :"
        '
        'ctxtintroducercode
        '
        Me.ctxtintroducercode.Enabled = False
        Me.ctxtintroducercode.Location = New System.Drawing.Point(125, 61)
        Me.ctxtintroducercode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtintroducercode.Name = "ctxtintroducercode"
        Me.ctxtintroducercode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtintroducercode.Size = New System.Drawing.Size(142, 22)
        Me.ctxtintroducercode.StyleController = Me.stccTextController
        Me.ctxtintroducercode.TabIndex = 2
        Me.ctxtintroducercode.ToolTip = "Alpha"
        '
        'ctxtregionalcode
        '
        Me.ctxtregionalcode.Enabled = False
        Me.ctxtregionalcode.Location = New System.Drawing.Point(125, 133)
        Me.ctxtregionalcode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtregionalcode.Name = "ctxtregionalcode"
        Me.ctxtregionalcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtregionalcode.Size = New System.Drawing.Size(142, 22)
        Me.ctxtregionalcode.StyleController = Me.stccTextController
        Me.ctxtregionalcode.TabIndex = 5
        Me.ctxtregionalcode.ToolTip = "Alpha"
        '
        'lblregionalcode
        '
        Me.lblregionalcode.Location = New System.Drawing.Point(11, 136)
        Me.lblregionalcode.Margin = New System.Windows.Forms.Padding(2)
        Me.lblregionalcode.Name = "lblregionalcode"
        Me.lblregionalcode.Size = New System.Drawing.Size(82, 15)
        Me.lblregionalcode.StyleController = Me.stccLabelController
        Me.lblregionalcode.TabIndex = 13
        Me.lblregionalcode.Text = "Regional Code :"
        '
        'lbltlcode
        '
        Me.lbltlcode.Location = New System.Drawing.Point(11, 88)
        Me.lbltlcode.Margin = New System.Windows.Forms.Padding(2)
        Me.lbltlcode.Name = "lbltlcode"
        Me.lbltlcode.Size = New System.Drawing.Size(106, 15)
        Me.lbltlcode.StyleController = Me.stccLabelController
        Me.lbltlcode.TabIndex = 10
        Me.lbltlcode.Text = "Team Leader Code :"
        '
        'ctxttlcode
        '
        Me.ctxttlcode.Enabled = False
        Me.ctxttlcode.Location = New System.Drawing.Point(125, 85)
        Me.ctxttlcode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxttlcode.Name = "ctxttlcode"
        Me.ctxttlcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxttlcode.Size = New System.Drawing.Size(142, 22)
        Me.ctxttlcode.StyleController = Me.stccTextController
        Me.ctxttlcode.TabIndex = 3
        Me.ctxttlcode.ToolTip = "Alpha"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(612, 0)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(219, 22)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 7789
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "{0} of {1}"
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'lblexchwisebrokperc
        '
        Me.lblexchwisebrokperc.Appearance.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexchwisebrokperc.Appearance.Options.UseFont = True
        Me.lblexchwisebrokperc.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblexchwisebrokperc.Location = New System.Drawing.Point(2, 2)
        Me.lblexchwisebrokperc.Margin = New System.Windows.Forms.Padding(2)
        Me.lblexchwisebrokperc.Name = "lblexchwisebrokperc"
        Me.lblexchwisebrokperc.Size = New System.Drawing.Size(344, 14)
        Me.lblexchwisebrokperc.StyleController = Me.stccLabelController
        Me.lblexchwisebrokperc.TabIndex = 21
        Me.lblexchwisebrokperc.Text = "Subbroker Percentage Details"
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNewM
        Me.brMainMenu.MaxItemId = 1
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Toolbar"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.Text = "Toolbar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1034, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Appearance.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlBottom.Appearance.Options.UseFont = True
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 479)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1034, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 459)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1034, 20)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 459)
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = CType(resources.GetObject("ImageCollectionNewM.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNewM.Images.SetKeyName(0, "CommercialMaintenance.bmp")
        Me.ImageCollectionNewM.Images.SetKeyName(1, "icon_cln_gif.gif")
        Me.ImageCollectionNewM.Images.SetKeyName(2, "CIF Maintenance.gif")
        Me.ImageCollectionNewM.Images.SetKeyName(3, "A&ccount Maintenance.gif")
        Me.ImageCollectionNewM.Images.SetKeyName(4, "CIF Txn.bmp")
        Me.ImageCollectionNewM.Images.SetKeyName(5, "Report.gif")
        Me.ImageCollectionNewM.Images.SetKeyName(6, "LeadBanking1.gif")
        Me.ImageCollectionNewM.Images.SetKeyName(7, "exit02.gif")
        Me.ImageCollectionNewM.Images.SetKeyName(8, "exit02.gif")
        '
        'pnlldfirmname
        '
        Me.pnlldfirmname.Controls.Add(Me.lblldfirmname)
        Me.pnlldfirmname.Controls.Add(Me.leldfirmname)
        Me.pnlldfirmname.Location = New System.Drawing.Point(612, 0)
        Me.pnlldfirmname.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlldfirmname.Name = "pnlldfirmname"
        Me.pnlldfirmname.Size = New System.Drawing.Size(227, 29)
        Me.pnlldfirmname.TabIndex = 7778
        '
        'lblldfirmname
        '
        Me.lblldfirmname.Location = New System.Drawing.Point(8, 6)
        Me.lblldfirmname.Margin = New System.Windows.Forms.Padding(2)
        Me.lblldfirmname.Name = "lblldfirmname"
        Me.lblldfirmname.Size = New System.Drawing.Size(47, 15)
        Me.lblldfirmname.StyleController = Me.stccLabelController
        Me.lblldfirmname.TabIndex = 112
        Me.lblldfirmname.Text = "LD Firm :"
        '
        'leldfirmname
        '
        Me.leldfirmname.Enabled = False
        Me.leldfirmname.Location = New System.Drawing.Point(65, 3)
        Me.leldfirmname.Margin = New System.Windows.Forms.Padding(2)
        Me.leldfirmname.MenuManager = Me.brMainMenu
        Me.leldfirmname.Name = "leldfirmname"
        Me.leldfirmname.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldfirmname.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leldfirmname.Properties.NullText = ""
        Me.leldfirmname.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leldfirmname.Properties.ShowPopupShadow = False
        Me.leldfirmname.Size = New System.Drawing.Size(154, 22)
        Me.leldfirmname.StyleController = Me.stccTextController
        Me.leldfirmname.TabIndex = 0
        '
        'tabsubbrokdetails
        '
        Me.tabsubbrokdetails.AppearancePage.Header.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.tabsubbrokdetails.AppearancePage.Header.Options.UseFont = True
        Me.tabsubbrokdetails.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.tabsubbrokdetails.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tabsubbrokdetails.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.tabsubbrokdetails.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.tabsubbrokdetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabsubbrokdetails.Location = New System.Drawing.Point(2, 16)
        Me.tabsubbrokdetails.Margin = New System.Windows.Forms.Padding(2)
        Me.tabsubbrokdetails.Name = "tabsubbrokdetails"
        Me.tabsubbrokdetails.SelectedTabPage = Me.tbpagesubbrok3and4
        Me.tabsubbrokdetails.Size = New System.Drawing.Size(1030, 229)
        Me.tabsubbrokdetails.TabIndex = 7789
        Me.tabsubbrokdetails.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagesubbrok1and2, Me.tbpagesubbrok3and4})
        '
        'tbpagesubbrok3and4
        '
        Me.tbpagesubbrok3and4.Controls.Add(Me.grConldsubbrk3and4)
        Me.tbpagesubbrok3and4.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpagesubbrok3and4.Name = "tbpagesubbrok3and4"
        Me.tbpagesubbrok3and4.Size = New System.Drawing.Size(1028, 202)
        Me.tbpagesubbrok3and4.Text = "SubBroker3 and SubBroker4"
        '
        'grConldsubbrk3and4
        '
        Me.grConldsubbrk3and4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConldsubbrk3and4.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        GridLevelNode1.RelationName = "tbpagesubbrok3and4"
        Me.grConldsubbrk3and4.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grConldsubbrk3and4.Location = New System.Drawing.Point(0, 0)
        Me.grConldsubbrk3and4.MainView = Me.grVwldsubbrk3and4
        Me.grConldsubbrk3and4.Margin = New System.Windows.Forms.Padding(2)
        Me.grConldsubbrk3and4.Name = "grConldsubbrk3and4"
        Me.grConldsubbrk3and4.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepoLdspneditBrok2, Me.Repoldsubbrk, Me.RepoldSubbrokcode, Me.RepoVolBrok3, Me.RepoVolBrok4, Me.RepositoryItemDateEdit1})
        Me.grConldsubbrk3and4.Size = New System.Drawing.Size(1028, 202)
        Me.grConldsubbrk3and4.TabIndex = 235
        Me.grConldsubbrk3and4.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwldsubbrk3and4})
        '
        'grVwldsubbrk3and4
        '
        Me.grVwldsubbrk3and4.ColumnPanelRowHeight = 40
        Me.grVwldsubbrk3and4.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn192, Me.GridColumn211, Me.GridColumn201, Me.GridColumn193, Me.GridColumn202, Me.GridColumn194, Me.GridColumn203, Me.GridColumn195, Me.GridColumn204, Me.GridColumn196, Me.GridColumn16, Me.GridColumn17, Me.GridColumn12, Me.GridColumn212, Me.GridColumn205, Me.GridColumn197, Me.GridColumn206, Me.GridColumn198, Me.GridColumn207, Me.GridColumn199, Me.GridColumn208, Me.GridColumn200, Me.GridColumn14, Me.GridColumn15, Me.GridColumn13, Me.GridColumn5})
        Me.grVwldsubbrk3and4.GridControl = Me.grConldsubbrk3and4
        Me.grVwldsubbrk3and4.Name = "grVwldsubbrk3and4"
        Me.grVwldsubbrk3and4.OptionsView.ColumnAutoWidth = False
        Me.grVwldsubbrk3and4.OptionsView.ShowGroupPanel = False
        '
        'GridColumn192
        '
        Me.GridColumn192.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn192.AppearanceCell.Options.UseFont = True
        Me.GridColumn192.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn192.AppearanceHeader.Options.UseFont = True
        Me.GridColumn192.Caption = "Serial No"
        Me.GridColumn192.FieldName = "SERIALNO"
        Me.GridColumn192.Name = "colSERIALNOld"
        Me.GridColumn192.OptionsColumn.AllowEdit = False
        Me.GridColumn192.Visible = True
        Me.GridColumn192.VisibleIndex = 0
        Me.GridColumn192.Width = 44
        '
        'GridColumn211
        '
        Me.GridColumn211.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn211.AppearanceCell.Options.UseFont = True
        Me.GridColumn211.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn211.AppearanceHeader.Options.UseFont = True
        Me.GridColumn211.Caption = "Subbroker Code"
        Me.GridColumn211.ColumnEdit = Me.RepoldSubbrokcode
        Me.GridColumn211.FieldName = "SUBBROKER"
        Me.GridColumn211.Name = "colSUBBROKERCDold"
        Me.GridColumn211.Visible = True
        Me.GridColumn211.VisibleIndex = 1
        Me.GridColumn211.Width = 70
        '
        'RepoldSubbrokcode
        '
        Me.RepoldSubbrokcode.AutoHeight = False
        Me.RepoldSubbrokcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepoldSubbrokcode.MaxLength = 10
        Me.RepoldSubbrokcode.Name = "RepoldSubbrokcode"
        '
        'GridColumn201
        '
        Me.GridColumn201.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn201.AppearanceCell.Options.UseFont = True
        Me.GridColumn201.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn201.AppearanceHeader.Options.UseFont = True
        Me.GridColumn201.Caption = "Exchwise %"
        Me.GridColumn201.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn201.FieldName = "EXPERC"
        Me.GridColumn201.Name = "colEXPERCold"
        Me.GridColumn201.Visible = True
        Me.GridColumn201.VisibleIndex = 2
        Me.GridColumn201.Width = 40
        '
        'RepoLdspneditBrok2
        '
        Me.RepoLdspneditBrok2.AutoHeight = False
        Me.RepoLdspneditBrok2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepoLdspneditBrok2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepoLdspneditBrok2.MaxLength = 5
        Me.RepoLdspneditBrok2.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.RepoLdspneditBrok2.Name = "RepoLdspneditBrok2"
        '
        'GridColumn193
        '
        Me.GridColumn193.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn193.AppearanceCell.Options.UseFont = True
        Me.GridColumn193.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn193.AppearanceHeader.Options.UseFont = True
        Me.GridColumn193.Caption = "IF or D"
        Me.GridColumn193.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn193.FieldName = "IPORDI"
        Me.GridColumn193.Name = "colIPORDIold"
        Me.GridColumn193.Visible = True
        Me.GridColumn193.VisibleIndex = 3
        Me.GridColumn193.Width = 40
        '
        'Repoldsubbrk
        '
        Me.Repoldsubbrk.AutoHeight = False
        Me.Repoldsubbrk.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoldsubbrk.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Repoldsubbrk.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.Repoldsubbrk.DropDownRows = 2
        Me.Repoldsubbrk.Items.AddRange(New Object() {"D", "I"})
        Me.Repoldsubbrk.MaxLength = 2
        Me.Repoldsubbrk.Name = "Repoldsubbrk"
        Me.Repoldsubbrk.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn202
        '
        Me.GridColumn202.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn202.AppearanceCell.Options.UseFont = True
        Me.GridColumn202.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn202.AppearanceHeader.Options.UseFont = True
        Me.GridColumn202.Caption = "Spacer"
        Me.GridColumn202.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn202.FieldName = "SPACER"
        Me.GridColumn202.Name = "colSPACERold"
        Me.GridColumn202.Visible = True
        Me.GridColumn202.VisibleIndex = 4
        Me.GridColumn202.Width = 40
        '
        'GridColumn194
        '
        Me.GridColumn194.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn194.AppearanceCell.Options.UseFont = True
        Me.GridColumn194.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn194.AppearanceHeader.Options.UseFont = True
        Me.GridColumn194.Caption = "IF or D"
        Me.GridColumn194.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn194.FieldName = "NSEIPORDI"
        Me.GridColumn194.Name = "colNSEIPORDIold"
        Me.GridColumn194.Visible = True
        Me.GridColumn194.VisibleIndex = 5
        Me.GridColumn194.Width = 40
        '
        'GridColumn203
        '
        Me.GridColumn203.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn203.AppearanceCell.Options.UseFont = True
        Me.GridColumn203.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn203.AppearanceHeader.Options.UseFont = True
        Me.GridColumn203.Caption = "Exch %"
        Me.GridColumn203.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn203.FieldName = "NSEPERC"
        Me.GridColumn203.Name = "colNSEPERCold"
        Me.GridColumn203.Visible = True
        Me.GridColumn203.VisibleIndex = 6
        Me.GridColumn203.Width = 40
        '
        'GridColumn195
        '
        Me.GridColumn195.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn195.AppearanceCell.Options.UseFont = True
        Me.GridColumn195.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn195.AppearanceHeader.Options.UseFont = True
        Me.GridColumn195.Caption = "IF or D"
        Me.GridColumn195.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn195.FieldName = "BSEIPORDI"
        Me.GridColumn195.Name = "colBSEIPORDIold"
        Me.GridColumn195.Visible = True
        Me.GridColumn195.VisibleIndex = 7
        Me.GridColumn195.Width = 40
        '
        'GridColumn204
        '
        Me.GridColumn204.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn204.AppearanceCell.Options.UseFont = True
        Me.GridColumn204.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn204.AppearanceHeader.Options.UseFont = True
        Me.GridColumn204.Caption = "Exch %"
        Me.GridColumn204.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn204.FieldName = "BSEPERC"
        Me.GridColumn204.Name = "colBSEPERCold"
        Me.GridColumn204.Visible = True
        Me.GridColumn204.VisibleIndex = 8
        Me.GridColumn204.Width = 40
        '
        'GridColumn196
        '
        Me.GridColumn196.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn196.AppearanceCell.Options.UseFont = True
        Me.GridColumn196.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn196.AppearanceHeader.Options.UseFont = True
        Me.GridColumn196.Caption = "IF or D"
        Me.GridColumn196.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn196.FieldName = "IBIPORDI"
        Me.GridColumn196.Name = "colIBIPORDIold"
        Me.GridColumn196.Visible = True
        Me.GridColumn196.VisibleIndex = 9
        Me.GridColumn196.Width = 40
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn16.AppearanceCell.Options.UseFont = True
        Me.GridColumn16.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn16.AppearanceHeader.Options.UseFont = True
        Me.GridColumn16.Caption = "BEPSPer"
        Me.GridColumn16.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn16.FieldName = "NSEBEPSPER"
        Me.GridColumn16.Name = "colNSEBEPSPERold"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 10
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn17.AppearanceCell.Options.UseFont = True
        Me.GridColumn17.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn17.AppearanceHeader.Options.UseFont = True
        Me.GridColumn17.Caption = "IF or D"
        Me.GridColumn17.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn17.FieldName = "NSEBEPSIPORDI"
        Me.GridColumn17.Name = "colNSEBEPSIPORDIold"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 11
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "NSEBep Value"
        Me.GridColumn12.ColumnEdit = Me.RepoVolBrok3
        Me.GridColumn12.FieldName = "NSEBEPSVALUE"
        Me.GridColumn12.Name = "colNSEBEPSVALUEold"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 12
        '
        'RepoVolBrok3
        '
        Me.RepoVolBrok3.AutoHeight = False
        Me.RepoVolBrok3.Name = "RepoVolBrok3"
        '
        'GridColumn212
        '
        Me.GridColumn212.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn212.AppearanceCell.Options.UseFont = True
        Me.GridColumn212.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn212.AppearanceHeader.Options.UseFont = True
        Me.GridColumn212.Caption = "BSEBep SubBroker Code"
        Me.GridColumn212.ColumnEdit = Me.RepoldSubbrokcode
        Me.GridColumn212.FieldName = "BSEBEPSSUBBROKER"
        Me.GridColumn212.Name = "colBSEBEPSSUBBROKERold"
        Me.GridColumn212.Visible = True
        Me.GridColumn212.VisibleIndex = 13
        Me.GridColumn212.Width = 70
        '
        'GridColumn205
        '
        Me.GridColumn205.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn205.AppearanceCell.Options.UseFont = True
        Me.GridColumn205.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn205.AppearanceHeader.Options.UseFont = True
        Me.GridColumn205.Caption = "BSEBep Percentage"
        Me.GridColumn205.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn205.FieldName = "BSEBEPSPERCENTAGE"
        Me.GridColumn205.Name = "colBSEBEPSPERCENTAGEold"
        Me.GridColumn205.Visible = True
        Me.GridColumn205.VisibleIndex = 14
        Me.GridColumn205.Width = 40
        '
        'GridColumn197
        '
        Me.GridColumn197.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn197.AppearanceCell.Options.UseFont = True
        Me.GridColumn197.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn197.AppearanceHeader.Options.UseFont = True
        Me.GridColumn197.Caption = "IF or D"
        Me.GridColumn197.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn197.FieldName = "BSEBEPSIPORDI"
        Me.GridColumn197.Name = "colBSEBEPSIPORDIold"
        Me.GridColumn197.Visible = True
        Me.GridColumn197.VisibleIndex = 15
        Me.GridColumn197.Width = 40
        '
        'GridColumn206
        '
        Me.GridColumn206.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn206.AppearanceCell.Options.UseFont = True
        Me.GridColumn206.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn206.AppearanceHeader.Options.UseFont = True
        Me.GridColumn206.Caption = "Exchwise Percentage"
        Me.GridColumn206.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn206.FieldName = "BSEBEPSEXPERC"
        Me.GridColumn206.Name = "colBSEBEPSEXPERCold"
        Me.GridColumn206.Visible = True
        Me.GridColumn206.VisibleIndex = 16
        Me.GridColumn206.Width = 40
        '
        'GridColumn198
        '
        Me.GridColumn198.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn198.AppearanceCell.Options.UseFont = True
        Me.GridColumn198.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn198.AppearanceHeader.Options.UseFont = True
        Me.GridColumn198.Caption = "IF or D"
        Me.GridColumn198.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn198.FieldName = "BSEBEPSEXPERCIPCODE"
        Me.GridColumn198.Name = "colBSEBEPSEXPERCIPCODEold"
        Me.GridColumn198.Visible = True
        Me.GridColumn198.VisibleIndex = 17
        Me.GridColumn198.Width = 41
        '
        'GridColumn207
        '
        Me.GridColumn207.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn207.AppearanceCell.Options.UseFont = True
        Me.GridColumn207.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn207.AppearanceHeader.Options.UseFont = True
        Me.GridColumn207.Caption = "Exchwise Percentage"
        Me.GridColumn207.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn207.FieldName = "BSEEXPERC"
        Me.GridColumn207.Name = "colBSEEXPERCold"
        Me.GridColumn207.Visible = True
        Me.GridColumn207.VisibleIndex = 18
        Me.GridColumn207.Width = 43
        '
        'GridColumn199
        '
        Me.GridColumn199.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn199.AppearanceCell.Options.UseFont = True
        Me.GridColumn199.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn199.AppearanceHeader.Options.UseFont = True
        Me.GridColumn199.Caption = "IF or D"
        Me.GridColumn199.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn199.FieldName = "BSEEXPERCIPORDI"
        Me.GridColumn199.Name = "colBSEEXPERCIPORDIold"
        Me.GridColumn199.Visible = True
        Me.GridColumn199.VisibleIndex = 19
        Me.GridColumn199.Width = 45
        '
        'GridColumn208
        '
        Me.GridColumn208.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn208.AppearanceCell.Options.UseFont = True
        Me.GridColumn208.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn208.AppearanceHeader.Options.UseFont = True
        Me.GridColumn208.Caption = "BSEBEP Spacer"
        Me.GridColumn208.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn208.FieldName = "BSEBEPSSPER"
        Me.GridColumn208.Name = "colBSEBEPSSPERold"
        Me.GridColumn208.Visible = True
        Me.GridColumn208.VisibleIndex = 20
        Me.GridColumn208.Width = 47
        '
        'GridColumn200
        '
        Me.GridColumn200.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn200.AppearanceCell.Options.UseFont = True
        Me.GridColumn200.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn200.AppearanceHeader.Options.UseFont = True
        Me.GridColumn200.Caption = "IF or D"
        Me.GridColumn200.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn200.FieldName = "BSEBEPSSPERIPO_RDI"
        Me.GridColumn200.Name = "colBSEBEPSSPERIPO_RDIold"
        Me.GridColumn200.Visible = True
        Me.GridColumn200.VisibleIndex = 21
        Me.GridColumn200.Width = 48
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn14.AppearanceCell.Options.UseFont = True
        Me.GridColumn14.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn14.AppearanceHeader.Options.UseFont = True
        Me.GridColumn14.Caption = "BEPSuTT"
        Me.GridColumn14.ColumnEdit = Me.RepoLdspneditBrok2
        Me.GridColumn14.FieldName = "BEPSuTT"
        Me.GridColumn14.Name = "colBEPSuTTold"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 22
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn15.AppearanceCell.Options.UseFont = True
        Me.GridColumn15.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn15.AppearanceHeader.Options.UseFont = True
        Me.GridColumn15.Caption = "IF or D"
        Me.GridColumn15.ColumnEdit = Me.Repoldsubbrk
        Me.GridColumn15.FieldName = "SUTIPORDI"
        Me.GridColumn15.Name = "colSUTIPORDIold"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 23
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Share Uthan Trans Value"
        Me.GridColumn13.ColumnEdit = Me.RepoVolBrok4
        Me.GridColumn13.FieldName = "SUTVALUE"
        Me.GridColumn13.Name = "colSUTVALUEold"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 24
        '
        'RepoVolBrok4
        '
        Me.RepoVolBrok4.AutoHeight = False
        Me.RepoVolBrok4.Name = "RepoVolBrok4"
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.Caption = "Effective Date"
        Me.GridColumn5.ColumnEdit = Me.RepositoryItemDateEdit1
        Me.GridColumn5.FieldName = "EFFECTDATE"
        Me.GridColumn5.Name = "colEFFECTDATEold"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 25
        Me.GridColumn5.Width = 60
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        '
        'tbpagesubbrok1and2
        '
        Me.tbpagesubbrok1and2.Controls.Add(Me.grconldsubbrk1and2)
        Me.tbpagesubbrok1and2.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpagesubbrok1and2.Name = "tbpagesubbrok1and2"
        Me.tbpagesubbrok1and2.Size = New System.Drawing.Size(1028, 202)
        Me.tbpagesubbrok1and2.Text = "SubBroker1 and SubBroker2"
        '
        'grconldsubbrk1and2
        '
        Me.grconldsubbrk1and2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconldsubbrk1and2.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        GridLevelNode2.RelationName = "tbpagesubbrok3and4"
        Me.grconldsubbrk1and2.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode2})
        Me.grconldsubbrk1and2.Location = New System.Drawing.Point(0, 0)
        Me.grconldsubbrk1and2.MainView = Me.grVwldsubbrk1and2
        Me.grconldsubbrk1and2.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldsubbrk1and2.Name = "grconldsubbrk1and2"
        Me.grconldsubbrk1and2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repotxtsubcode, Me.RepoSubbrokspn, Me.Repobroktype, Me.RepoVolBrok1, Me.RepoVolBrok2, Me.RepositoryItemDateEdit2})
        Me.grconldsubbrk1and2.Size = New System.Drawing.Size(1028, 202)
        Me.grconldsubbrk1and2.TabIndex = 234
        Me.grconldsubbrk1and2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwldsubbrk1and2})
        '
        'grVwldsubbrk1and2
        '
        Me.grVwldsubbrk1and2.ColumnPanelRowHeight = 40
        Me.grVwldsubbrk1and2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn175, Me.GridColumn209, Me.GridColumn176, Me.GridColumn184, Me.GridColumn177, Me.GridColumn185, Me.GridColumn178, Me.GridColumn186, Me.GridColumn179, Me.GridColumn187, Me.GridColumn18, Me.GridColumn19, Me.GridColumn10, Me.GridColumn210, Me.GridColumn180, Me.GridColumn188, Me.GridColumn181, Me.GridColumn189, Me.GridColumn182, Me.GridColumn190, Me.GridColumn183, Me.GridColumn191, Me.GridColumn20, Me.GridColumn22, Me.GridColumn11, Me.GridColumn1})
        Me.grVwldsubbrk1and2.GridControl = Me.grconldsubbrk1and2
        Me.grVwldsubbrk1and2.Name = "grVwldsubbrk1and2"
        Me.grVwldsubbrk1and2.OptionsView.ColumnAutoWidth = False
        Me.grVwldsubbrk1and2.OptionsView.ShowGroupPanel = False
        '
        'GridColumn175
        '
        Me.GridColumn175.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn175.AppearanceCell.Options.UseFont = True
        Me.GridColumn175.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn175.AppearanceHeader.Options.UseFont = True
        Me.GridColumn175.Caption = "Serial No"
        Me.GridColumn175.FieldName = "SERIALNO"
        Me.GridColumn175.Name = "colSERIALNO"
        Me.GridColumn175.OptionsColumn.AllowEdit = False
        Me.GridColumn175.Visible = True
        Me.GridColumn175.VisibleIndex = 0
        Me.GridColumn175.Width = 50
        '
        'GridColumn209
        '
        Me.GridColumn209.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn209.AppearanceCell.Options.UseFont = True
        Me.GridColumn209.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn209.AppearanceHeader.Options.UseFont = True
        Me.GridColumn209.Caption = "Subbroker Code"
        Me.GridColumn209.ColumnEdit = Me.Repoldsubbrk1and2
        Me.GridColumn209.FieldName = "SUBBROKERCD"
        Me.GridColumn209.Name = "colSUBBROKERCD"
        Me.GridColumn209.Visible = True
        Me.GridColumn209.VisibleIndex = 1
        Me.GridColumn209.Width = 70
        '
        'Repoldsubbrk1and2
        '
        Me.Repoldsubbrk1and2.AutoHeight = False
        Me.Repoldsubbrk1and2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Repoldsubbrk1and2.MaxLength = 10
        Me.Repoldsubbrk1and2.Name = "Repoldsubbrk1and2"
        '
        'GridColumn176
        '
        Me.GridColumn176.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn176.AppearanceCell.Options.UseFont = True
        Me.GridColumn176.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn176.AppearanceHeader.Options.UseFont = True
        Me.GridColumn176.Caption = "Exchwise%"
        Me.GridColumn176.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn176.FieldName = "EXCHPER"
        Me.GridColumn176.Name = "colEXCHPER"
        Me.GridColumn176.Visible = True
        Me.GridColumn176.VisibleIndex = 2
        Me.GridColumn176.Width = 50
        '
        'RepoLdspneditBrok1
        '
        Me.RepoLdspneditBrok1.AutoHeight = False
        Me.RepoLdspneditBrok1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepoLdspneditBrok1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepoLdspneditBrok1.MaxLength = 5
        Me.RepoLdspneditBrok1.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.RepoLdspneditBrok1.Name = "RepoLdspneditBrok1"
        '
        'GridColumn184
        '
        Me.GridColumn184.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn184.AppearanceCell.Options.UseFont = True
        Me.GridColumn184.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn184.AppearanceHeader.Options.UseFont = True
        Me.GridColumn184.Caption = "IF or D"
        Me.GridColumn184.ColumnEdit = Me.Repobroktype
        Me.GridColumn184.FieldName = "EXCHTYPE"
        Me.GridColumn184.Name = "colEXCHTYPE"
        Me.GridColumn184.Visible = True
        Me.GridColumn184.VisibleIndex = 3
        Me.GridColumn184.Width = 50
        '
        'Repobroktype
        '
        Me.Repobroktype.AutoHeight = False
        Me.Repobroktype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repobroktype.Items.AddRange(New Object() {"D", "I"})
        Me.Repobroktype.Name = "Repobroktype"
        Me.Repobroktype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumn177
        '
        Me.GridColumn177.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn177.AppearanceCell.Options.UseFont = True
        Me.GridColumn177.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn177.AppearanceHeader.Options.UseFont = True
        Me.GridColumn177.Caption = "Spacer"
        Me.GridColumn177.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn177.FieldName = "SPACER"
        Me.GridColumn177.Name = "colSPACER"
        Me.GridColumn177.Visible = True
        Me.GridColumn177.VisibleIndex = 4
        Me.GridColumn177.Width = 50
        '
        'GridColumn185
        '
        Me.GridColumn185.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn185.AppearanceCell.Options.UseFont = True
        Me.GridColumn185.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn185.AppearanceHeader.Options.UseFont = True
        Me.GridColumn185.Caption = "IF or D"
        Me.GridColumn185.ColumnEdit = Me.Repobroktype
        Me.GridColumn185.FieldName = "NSEIPORDI"
        Me.GridColumn185.Name = "colNSEIPORDI"
        Me.GridColumn185.Visible = True
        Me.GridColumn185.VisibleIndex = 5
        Me.GridColumn185.Width = 50
        '
        'GridColumn178
        '
        Me.GridColumn178.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn178.AppearanceCell.Options.UseFont = True
        Me.GridColumn178.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn178.AppearanceHeader.Options.UseFont = True
        Me.GridColumn178.Caption = "Exch %"
        Me.GridColumn178.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn178.FieldName = "NSEPERC"
        Me.GridColumn178.Name = "colNSEPERC"
        Me.GridColumn178.Visible = True
        Me.GridColumn178.VisibleIndex = 6
        Me.GridColumn178.Width = 50
        '
        'GridColumn186
        '
        Me.GridColumn186.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn186.AppearanceCell.Options.UseFont = True
        Me.GridColumn186.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn186.AppearanceHeader.Options.UseFont = True
        Me.GridColumn186.Caption = "IF or D"
        Me.GridColumn186.ColumnEdit = Me.Repobroktype
        Me.GridColumn186.FieldName = "BSEIPORDI"
        Me.GridColumn186.Name = "colBSEIPORDI"
        Me.GridColumn186.Visible = True
        Me.GridColumn186.VisibleIndex = 7
        Me.GridColumn186.Width = 50
        '
        'GridColumn179
        '
        Me.GridColumn179.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn179.AppearanceCell.Options.UseFont = True
        Me.GridColumn179.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn179.AppearanceHeader.Options.UseFont = True
        Me.GridColumn179.Caption = "Exch %"
        Me.GridColumn179.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn179.FieldName = "BSEPERC"
        Me.GridColumn179.Name = "colBSEPERC"
        Me.GridColumn179.Visible = True
        Me.GridColumn179.VisibleIndex = 8
        Me.GridColumn179.Width = 44
        '
        'GridColumn187
        '
        Me.GridColumn187.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn187.AppearanceCell.Options.UseFont = True
        Me.GridColumn187.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn187.AppearanceHeader.Options.UseFont = True
        Me.GridColumn187.Caption = "IF or D"
        Me.GridColumn187.ColumnEdit = Me.Repobroktype
        Me.GridColumn187.FieldName = "CDSLIPORDI"
        Me.GridColumn187.Name = "colCDSLIPORDI"
        Me.GridColumn187.Visible = True
        Me.GridColumn187.VisibleIndex = 9
        Me.GridColumn187.Width = 50
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn18.AppearanceCell.Options.UseFont = True
        Me.GridColumn18.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn18.AppearanceHeader.Options.UseFont = True
        Me.GridColumn18.Caption = "CDSLPERC"
        Me.GridColumn18.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn18.FieldName = "CDSLPERC"
        Me.GridColumn18.Name = "colCDSLPERC"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 10
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn19.AppearanceCell.Options.UseFont = True
        Me.GridColumn19.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn19.AppearanceHeader.Options.UseFont = True
        Me.GridColumn19.Caption = "IF or D"
        Me.GridColumn19.ColumnEdit = Me.Repobroktype
        Me.GridColumn19.FieldName = "CDSLIPORDIRATE"
        Me.GridColumn19.Name = "colCDSLIPORDIRATE"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 11
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "CDSL VALUE"
        Me.GridColumn10.ColumnEdit = Me.RepoVolBrok1
        Me.GridColumn10.FieldName = "CDSLVALUE"
        Me.GridColumn10.Name = "colCDSLVALUE"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 12
        '
        'RepoVolBrok1
        '
        Me.RepoVolBrok1.AutoHeight = False
        Me.RepoVolBrok1.Name = "RepoVolBrok1"
        '
        'GridColumn210
        '
        Me.GridColumn210.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn210.AppearanceCell.Options.UseFont = True
        Me.GridColumn210.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn210.AppearanceHeader.Options.UseFont = True
        Me.GridColumn210.Caption = "CDSL BranchCOde"
        Me.GridColumn210.ColumnEdit = Me.Repoldsubbrk1and2
        Me.GridColumn210.FieldName = "CDSLSUBBROKER"
        Me.GridColumn210.Name = "colCDSLSUBBROKER"
        Me.GridColumn210.Visible = True
        Me.GridColumn210.VisibleIndex = 13
        Me.GridColumn210.Width = 67
        '
        'GridColumn180
        '
        Me.GridColumn180.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn180.AppearanceCell.Options.UseFont = True
        Me.GridColumn180.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn180.AppearanceHeader.Options.UseFont = True
        Me.GridColumn180.Caption = "CDSL Exch%"
        Me.GridColumn180.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn180.FieldName = "CDSLEXPERC"
        Me.GridColumn180.Name = "colCDSLEXPERC"
        Me.GridColumn180.Visible = True
        Me.GridColumn180.VisibleIndex = 14
        Me.GridColumn180.Width = 50
        '
        'GridColumn188
        '
        Me.GridColumn188.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn188.AppearanceCell.Options.UseFont = True
        Me.GridColumn188.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn188.AppearanceHeader.Options.UseFont = True
        Me.GridColumn188.Caption = "IF or D"
        Me.GridColumn188.ColumnEdit = Me.Repobroktype
        Me.GridColumn188.FieldName = "MCXIPORDI"
        Me.GridColumn188.Name = "colMCXIPORDI"
        Me.GridColumn188.Visible = True
        Me.GridColumn188.VisibleIndex = 15
        Me.GridColumn188.Width = 50
        '
        'GridColumn181
        '
        Me.GridColumn181.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn181.AppearanceCell.Options.UseFont = True
        Me.GridColumn181.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn181.AppearanceHeader.Options.UseFont = True
        Me.GridColumn181.Caption = "Exch %"
        Me.GridColumn181.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn181.FieldName = "MCXPERC"
        Me.GridColumn181.Name = "colMCXPERC"
        Me.GridColumn181.Visible = True
        Me.GridColumn181.VisibleIndex = 16
        Me.GridColumn181.Width = 50
        '
        'GridColumn189
        '
        Me.GridColumn189.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn189.AppearanceCell.Options.UseFont = True
        Me.GridColumn189.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn189.AppearanceHeader.Options.UseFont = True
        Me.GridColumn189.Caption = "IF or D"
        Me.GridColumn189.ColumnEdit = Me.Repobroktype
        Me.GridColumn189.FieldName = "MCXIPORDIRATE"
        Me.GridColumn189.Name = "colMCXIPORDIRATE"
        Me.GridColumn189.Visible = True
        Me.GridColumn189.VisibleIndex = 17
        Me.GridColumn189.Width = 50
        '
        'GridColumn182
        '
        Me.GridColumn182.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn182.AppearanceCell.Options.UseFont = True
        Me.GridColumn182.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn182.AppearanceHeader.Options.UseFont = True
        Me.GridColumn182.Caption = "Exch %"
        Me.GridColumn182.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn182.FieldName = "MCXCOMMPERC"
        Me.GridColumn182.Name = "colMCXCOMMPERC"
        Me.GridColumn182.Visible = True
        Me.GridColumn182.VisibleIndex = 18
        Me.GridColumn182.Width = 50
        '
        'GridColumn190
        '
        Me.GridColumn190.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn190.AppearanceCell.Options.UseFont = True
        Me.GridColumn190.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn190.AppearanceHeader.Options.UseFont = True
        Me.GridColumn190.Caption = "IF or D"
        Me.GridColumn190.ColumnEdit = Me.Repobroktype
        Me.GridColumn190.FieldName = "MCXCOMMIPORDI"
        Me.GridColumn190.Name = "colMCXCOMMIPORDI"
        Me.GridColumn190.Visible = True
        Me.GridColumn190.VisibleIndex = 19
        Me.GridColumn190.Width = 50
        '
        'GridColumn183
        '
        Me.GridColumn183.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn183.AppearanceCell.Options.UseFont = True
        Me.GridColumn183.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn183.AppearanceHeader.Options.UseFont = True
        Me.GridColumn183.Caption = "Exch %"
        Me.GridColumn183.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn183.FieldName = "MCXCOMMPERC"
        Me.GridColumn183.Name = "colMCXCOMMPERC1"
        Me.GridColumn183.Visible = True
        Me.GridColumn183.VisibleIndex = 20
        Me.GridColumn183.Width = 50
        '
        'GridColumn191
        '
        Me.GridColumn191.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn191.AppearanceCell.Options.UseFont = True
        Me.GridColumn191.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn191.AppearanceHeader.Options.UseFont = True
        Me.GridColumn191.Caption = "IF or D"
        Me.GridColumn191.ColumnEdit = Me.Repobroktype
        Me.GridColumn191.FieldName = "NCDEXIPORDI"
        Me.GridColumn191.Name = "colNCDEXIPORDI"
        Me.GridColumn191.Visible = True
        Me.GridColumn191.VisibleIndex = 21
        Me.GridColumn191.Width = 50
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn20.AppearanceCell.Options.UseFont = True
        Me.GridColumn20.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn20.AppearanceHeader.Options.UseFont = True
        Me.GridColumn20.Caption = "NCDEX Per"
        Me.GridColumn20.ColumnEdit = Me.RepoLdspneditBrok1
        Me.GridColumn20.FieldName = "NCDEXPER"
        Me.GridColumn20.Name = "colNCDEXPER"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 22
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn22.AppearanceCell.Options.UseFont = True
        Me.GridColumn22.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn22.AppearanceHeader.Options.UseFont = True
        Me.GridColumn22.Caption = "IF or D"
        Me.GridColumn22.ColumnEdit = Me.Repobroktype
        Me.GridColumn22.FieldName = "CDSLIPORD"
        Me.GridColumn22.Name = "colCDSLIPORD"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 23
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "CDSL Trans Value"
        Me.GridColumn11.ColumnEdit = Me.RepoVolBrok2
        Me.GridColumn11.FieldName = "CDSLTRANSVALUE"
        Me.GridColumn11.Name = "colCDSLTRANSVALUE"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 24
        '
        'RepoVolBrok2
        '
        Me.RepoVolBrok2.AutoHeight = False
        Me.RepoVolBrok2.Name = "RepoVolBrok2"
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Effective Date"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemDateEdit2
        Me.GridColumn1.FieldName = "EFFECTDATE"
        Me.GridColumn1.Name = "colEFFECTDATE"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 25
        Me.GridColumn1.Width = 79
        '
        'RepositoryItemDateEdit2
        '
        Me.RepositoryItemDateEdit2.AutoHeight = False
        Me.RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        '
        'Repotxtsubcode
        '
        Me.Repotxtsubcode.AutoHeight = False
        Me.Repotxtsubcode.MaxLength = 10
        Me.Repotxtsubcode.Name = "Repotxtsubcode"
        '
        'RepoSubbrokspn
        '
        Me.RepoSubbrokspn.AutoHeight = False
        Me.RepoSubbrokspn.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepoSubbrokspn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepoSubbrokspn.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepoSubbrokspn.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.RepoSubbrokspn.Name = "RepoSubbrokspn"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.tabsubbrokdetails)
        Me.PanelControl1.Controls.Add(Me.lblexchwisebrokperc)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 232)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1034, 247)
        Me.PanelControl1.TabIndex = 7790
        '
        'DxErroprov
        '
        Me.DxErroprov.ContainerControl = Me
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Arial Narrow", 7.8!)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Serial No"
        Me.GridColumn2.FieldName = "SERIALNO"
        Me.GridColumn2.Name = "colSERIALNO1"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        '
        'frmLdFamilysetting
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 479)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.pnlldfirmname)
        Me.Controls.Add(Me.grpFamilydetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Arial Narrow", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IconOptions.Icon = CType(resources.GetObject("frmLdFamilysetting.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmLdFamilysetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Subbroker Maintenance"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RepospneditBrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpFamilydetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFamilydetails.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.grConexchbase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwexchbase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoLDSBASEORFLOOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoLDSDBASEORFLOOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoLDSDOBASEORFLOOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoldNiftyRule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoBankRule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoStockRule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.pnlbranchname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlbranchname.ResumeLayout(False)
        Me.pnlbranchname.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlregionalname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlregionalname.ResumeLayout(False)
        Me.pnlregionalname.PerformLayout()
        CType(Me.pnlfamilyname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlfamilyname.ResumeLayout(False)
        Me.pnlfamilyname.PerformLayout()
        CType(Me.pnltlname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnltlname.ResumeLayout(False)
        Me.pnltlname.PerformLayout()
        CType(Me.pnldealername, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnldealername.ResumeLayout(False)
        Me.pnldealername.PerformLayout()
        CType(Me.pnlintroducername, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlintroducername.ResumeLayout(False)
        Me.pnlintroducername.PerformLayout()
        CType(Me.pnlzonalname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlzonalname.ResumeLayout(False)
        Me.pnlzonalname.PerformLayout()
        CType(Me.ctxtbranchcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtzonalcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfamilycode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtdealercode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtintroducercode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtregionalcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxttlcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlldfirmname, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlldfirmname.ResumeLayout(False)
        Me.pnlldfirmname.PerformLayout()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabsubbrokdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabsubbrokdetails.ResumeLayout(False)
        Me.tbpagesubbrok3and4.ResumeLayout(False)
        CType(Me.grConldsubbrk3and4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwldsubbrk3and4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoldSubbrokcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoLdspneditBrok2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldsubbrk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoVolBrok3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoVolBrok4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagesubbrok1and2.ResumeLayout(False)
        CType(Me.grconldsubbrk1and2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwldsubbrk1and2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldsubbrk1and2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoLdspneditBrok1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repobroktype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoVolBrok1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoVolBrok2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repotxtsubcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoSubbrokspn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.DxErroprov, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
