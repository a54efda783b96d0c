<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdvanceBrowse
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAdvanceBrowse))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.grConAdvBrowse = New DevExpress.XtraGrid.GridControl()
        Me.grVwAdvBrowse = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.chkAllowFixGroup = New DevExpress.XtraEditors.CheckEdit()
        Me.chkAllowCellMerge = New DevExpress.XtraEditors.CheckEdit()
        Me.lblGroupBy = New DevExpress.XtraEditors.LabelControl()
        Me.cboEditBrowse = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grConAdvBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAdvBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.chkAllowFixGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAllowCellMerge.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboEditBrowse.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grConAdvBrowse, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelControl1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(786, 381)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'grConAdvBrowse
        '
        Me.grConAdvBrowse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConAdvBrowse.Location = New System.Drawing.Point(3, 53)
        Me.grConAdvBrowse.MainView = Me.grVwAdvBrowse
        Me.grConAdvBrowse.Name = "grConAdvBrowse"
        Me.grConAdvBrowse.Size = New System.Drawing.Size(780, 325)
        Me.grConAdvBrowse.TabIndex = 1
        Me.grConAdvBrowse.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAdvBrowse})
        '
        'grVwAdvBrowse
        '
        Me.grVwAdvBrowse.GridControl = Me.grConAdvBrowse
        Me.grVwAdvBrowse.Name = "grVwAdvBrowse"
        Me.grVwAdvBrowse.OptionsBehavior.CopyToClipboardWithColumnHeaders = False
        Me.grVwAdvBrowse.OptionsBehavior.Editable = False
        Me.grVwAdvBrowse.OptionsCustomization.AllowGroup = False
        Me.grVwAdvBrowse.OptionsSelection.InvertSelection = True
        Me.grVwAdvBrowse.OptionsSelection.MultiSelect = True
        Me.grVwAdvBrowse.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grVwAdvBrowse.OptionsView.ColumnAutoWidth = False
        Me.grVwAdvBrowse.OptionsView.ShowAutoFilterRow = True
        Me.grVwAdvBrowse.OptionsView.ShowFooter = True
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.chkAllowFixGroup)
        Me.PanelControl1.Controls.Add(Me.chkAllowCellMerge)
        Me.PanelControl1.Controls.Add(Me.lblGroupBy)
        Me.PanelControl1.Controls.Add(Me.cboEditBrowse)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(3, 3)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(780, 44)
        Me.PanelControl1.TabIndex = 0
        '
        'chkAllowFixGroup
        '
        Me.chkAllowFixGroup.EditValue = True
        Me.chkAllowFixGroup.Location = New System.Drawing.Point(406, 11)
        Me.chkAllowFixGroup.Name = "chkAllowFixGroup"
        Me.chkAllowFixGroup.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkAllowFixGroup.Properties.Appearance.Options.UseFont = True
        Me.chkAllowFixGroup.Properties.Caption = "&Allow Grouping"
        Me.chkAllowFixGroup.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkAllowFixGroup.Size = New System.Drawing.Size(119, 19)
        Me.chkAllowFixGroup.TabIndex = 2
        Me.chkAllowFixGroup.Visible = False
        '
        'chkAllowCellMerge
        '
        Me.chkAllowCellMerge.Location = New System.Drawing.Point(271, 11)
        Me.chkAllowCellMerge.Name = "chkAllowCellMerge"
        Me.chkAllowCellMerge.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkAllowCellMerge.Properties.Appearance.Options.UseFont = True
        Me.chkAllowCellMerge.Properties.Caption = "&Cell Merge"
        Me.chkAllowCellMerge.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkAllowCellMerge.Size = New System.Drawing.Size(120, 19)
        Me.chkAllowCellMerge.TabIndex = 1
        Me.chkAllowCellMerge.Visible = False
        '
        'lblGroupBy
        '
        Me.lblGroupBy.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroupBy.Location = New System.Drawing.Point(19, 13)
        Me.lblGroupBy.Name = "lblGroupBy"
        Me.lblGroupBy.Size = New System.Drawing.Size(71, 15)
        Me.lblGroupBy.TabIndex = 1
        Me.lblGroupBy.Text = "Group By"
        '
        'cboEditBrowse
        '
        Me.cboEditBrowse.Location = New System.Drawing.Point(92, 10)
        Me.cboEditBrowse.Name = "cboEditBrowse"
        Me.cboEditBrowse.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEditBrowse.Properties.Appearance.Options.UseFont = True
        Me.cboEditBrowse.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cboEditBrowse.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboEditBrowse.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cboEditBrowse.Size = New System.Drawing.Size(163, 22)
        Me.cboEditBrowse.TabIndex = 0
        '
        'FrmAdvanceBrowse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(786, 381)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmAdvanceBrowse"
        Me.Text = "Advance Browse"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.grConAdvBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAdvBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.chkAllowFixGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAllowCellMerge.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboEditBrowse.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grConAdvBrowse As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAdvBrowse As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboEditBrowse As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblGroupBy As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkAllowCellMerge As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAllowFixGroup As DevExpress.XtraEditors.CheckEdit
End Class
