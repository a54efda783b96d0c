<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCMBrowseCriteria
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCMBrowseCriteria))
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.cmdOK = New DevExpress.XtraEditors.SimpleButton
        Me.grConSelect = New DevExpress.XtraGrid.GridControl
        Me.grVwSelect = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.NSELECTION = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.CFIELDNAME = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CCOLUMNNAME = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CTABLENAME = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CCONDITION = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repoconditiontype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.CFILTERVALUE1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.repotxtvalue = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.CFILTERVALUE2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.CDATATYPE = New DevExpress.XtraGrid.Columns.GridColumn
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grConSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoconditiontype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repotxtvalue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Controls.Add(Me.grConSelect)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(681, 304)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "ANY EXTRAS CRITERIA"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdOK)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 261)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(677, 41)
        Me.PanelControl1.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(279, 13)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(107, 23)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        '
        'grConSelect
        '
        Me.grConSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSelect.Location = New System.Drawing.Point(2, 24)
        Me.grConSelect.MainView = Me.grVwSelect
        Me.grConSelect.Name = "grConSelect"
        Me.grConSelect.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepCheckEdit, Me.Repoconditiontype, Me.repotxtvalue})
        Me.grConSelect.Size = New System.Drawing.Size(677, 278)
        Me.grConSelect.TabIndex = 251
        Me.grConSelect.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSelect})
        '
        'grVwSelect
        '
        Me.grVwSelect.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NSELECTION, Me.CFIELDNAME, Me.CCOLUMNNAME, Me.CTABLENAME, Me.CCONDITION, Me.CFILTERVALUE1, Me.CFILTERVALUE2, Me.CDATATYPE})
        Me.grVwSelect.GridControl = Me.grConSelect
        Me.grVwSelect.Name = "grVwSelect"
        Me.grVwSelect.OptionsMenu.EnableColumnMenu = False
        Me.grVwSelect.OptionsView.ShowAutoFilterRow = True
        Me.grVwSelect.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwSelect.OptionsView.ShowGroupPanel = False
        '
        'NSELECTION
        '
        Me.NSELECTION.AppearanceHeader.Options.UseTextOptions = True
        Me.NSELECTION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NSELECTION.Caption = "Select"
        Me.NSELECTION.ColumnEdit = Me.RepCheckEdit
        Me.NSELECTION.FieldName = "NSELECTION"
        Me.NSELECTION.Name = "NSELECTION"
        Me.NSELECTION.OptionsColumn.AllowSize = False
        Me.NSELECTION.Visible = True
        Me.NSELECTION.VisibleIndex = 0
        Me.NSELECTION.Width = 91
        '
        'RepCheckEdit
        '
        Me.RepCheckEdit.AutoHeight = False
        Me.RepCheckEdit.Name = "RepCheckEdit"
        Me.RepCheckEdit.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepCheckEdit.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.RepCheckEdit.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'CFIELDNAME
        '
        Me.CFIELDNAME.Caption = "FIELD NAME"
        Me.CFIELDNAME.FieldName = "CFIELDNAME"
        Me.CFIELDNAME.Name = "CFIELDNAME"
        Me.CFIELDNAME.Visible = True
        Me.CFIELDNAME.VisibleIndex = 1
        Me.CFIELDNAME.Width = 110
        '
        'CCOLUMNNAME
        '
        Me.CCOLUMNNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CCOLUMNNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCOLUMNNAME.Caption = "COLUMN NAME"
        Me.CCOLUMNNAME.FieldName = "CCOLUMNNAME"
        Me.CCOLUMNNAME.Name = "CCOLUMNNAME"
        Me.CCOLUMNNAME.OptionsColumn.AllowEdit = False
        Me.CCOLUMNNAME.OptionsColumn.AllowSize = False
        Me.CCOLUMNNAME.Width = 200
        '
        'CTABLENAME
        '
        Me.CTABLENAME.Caption = "CTABLENAME"
        Me.CTABLENAME.FieldName = "CTABLENAME"
        Me.CTABLENAME.Name = "CTABLENAME"
        Me.CTABLENAME.Width = 66
        '
        'CCONDITION
        '
        Me.CCONDITION.AppearanceCell.Options.UseTextOptions = True
        Me.CCONDITION.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCONDITION.AppearanceHeader.Options.UseTextOptions = True
        Me.CCONDITION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCONDITION.Caption = "CONDITION"
        Me.CCONDITION.ColumnEdit = Me.Repoconditiontype
        Me.CCONDITION.FieldName = "CCONDITION"
        Me.CCONDITION.Name = "CCONDITION"
        Me.CCONDITION.OptionsColumn.AllowSize = False
        Me.CCONDITION.Visible = True
        Me.CCONDITION.VisibleIndex = 2
        '
        'Repoconditiontype
        '
        Me.Repoconditiontype.AutoHeight = False
        Me.Repoconditiontype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoconditiontype.Items.AddRange(New Object() {"", "Equal To", "Between", "Not Equal To"})
        Me.Repoconditiontype.Name = "Repoconditiontype"
        Me.Repoconditiontype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'CFILTERVALUE1
        '
        Me.CFILTERVALUE1.AppearanceHeader.Options.UseTextOptions = True
        Me.CFILTERVALUE1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CFILTERVALUE1.Caption = "VALUE 1"
        Me.CFILTERVALUE1.ColumnEdit = Me.repotxtvalue
        Me.CFILTERVALUE1.FieldName = "CFILTERVALUE1"
        Me.CFILTERVALUE1.Name = "CFILTERVALUE1"
        Me.CFILTERVALUE1.OptionsColumn.AllowSize = False
        Me.CFILTERVALUE1.Visible = True
        Me.CFILTERVALUE1.VisibleIndex = 3
        Me.CFILTERVALUE1.Width = 187
        '
        'repotxtvalue
        '
        Me.repotxtvalue.AutoHeight = False
        Me.repotxtvalue.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.repotxtvalue.Name = "repotxtvalue"
        '
        'CFILTERVALUE2
        '
        Me.CFILTERVALUE2.Caption = "VALUE 2"
        Me.CFILTERVALUE2.ColumnEdit = Me.repotxtvalue
        Me.CFILTERVALUE2.FieldName = "CFILTERVALUE2"
        Me.CFILTERVALUE2.Name = "CFILTERVALUE2"
        Me.CFILTERVALUE2.Visible = True
        Me.CFILTERVALUE2.VisibleIndex = 4
        Me.CFILTERVALUE2.Width = 198
        '
        'CDATATYPE
        '
        Me.CDATATYPE.Caption = "CDATATYPE"
        Me.CDATATYPE.FieldName = "CDATATYPE"
        Me.CDATATYPE.Name = "CDATATYPE"
        '
        'FrmCMBrowseCriteria
        '
        Me.Appearance.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(681, 304)
        Me.Controls.Add(Me.GroupControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCMBrowseCriteria"
        Me.Text = "Browse Criteria"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grConSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoconditiontype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repotxtvalue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConSelect As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwSelect As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NSELECTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents CFIELDNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCOLUMNNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CTABLENAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCONDITION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repoconditiontype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents CFILTERVALUE1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CFILTERVALUE2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CDATATYPE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repotxtvalue As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
End Class
