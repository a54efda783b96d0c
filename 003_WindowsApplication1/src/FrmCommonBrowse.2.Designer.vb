<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCommonBrowse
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
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCommonBrowse))
        Me.grconBrowse = New DevExpress.XtraGrid.GridControl()
        Me.grvwBrowse = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.stccAgentMaster = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.grconBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccAgentMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grconBrowse
        '
        Me.grconBrowse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconBrowse.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        GridLevelNode1.RelationName = "Level1"
        Me.grconBrowse.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grconBrowse.Location = New System.Drawing.Point(0, 0)
        Me.grconBrowse.MainView = Me.grvwBrowse
        Me.grconBrowse.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grconBrowse.MinimumSize = New System.Drawing.Size(692, 382)
        Me.grconBrowse.Name = "grconBrowse"
        Me.grconBrowse.Size = New System.Drawing.Size(770, 421)
        Me.grconBrowse.TabIndex = 0
        Me.grconBrowse.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwBrowse})
        '
        'grvwBrowse
        '
        Me.grvwBrowse.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwBrowse.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwBrowse.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grvwBrowse.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.grvwBrowse.ColumnPanelRowHeight = 35
        Me.grvwBrowse.GridControl = Me.grconBrowse
        Me.grvwBrowse.Name = "grvwBrowse"
        Me.grvwBrowse.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwBrowse.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwBrowse.OptionsBehavior.AllowIncrementalSearch = True
        Me.grvwBrowse.OptionsBehavior.Editable = False
        Me.grvwBrowse.OptionsMenu.ShowDateTimeGroupIntervalItems = False
        Me.grvwBrowse.OptionsMenu.ShowGroupSortSummaryItems = False
        Me.grvwBrowse.OptionsView.ColumnAutoWidth = False
        Me.grvwBrowse.OptionsView.ShowAutoFilterRow = True
        Me.grvwBrowse.OptionsView.ShowFooter = True
        Me.grvwBrowse.OptionsView.ShowGroupedColumns = True
        Me.grvwBrowse.OptionsView.ShowGroupExpandCollapseButtons = False
        Me.grvwBrowse.OptionsView.ShowGroupPanel = False
        '
        'stccAgentMaster
        '
        Me.stccAgentMaster.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.Appearance.Options.UseFont = True
        Me.stccAgentMaster.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccAgentMaster.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccAgentMaster.AppearanceDisabled.Options.UseBackColor = True
        Me.stccAgentMaster.AppearanceDisabled.Options.UseFont = True
        Me.stccAgentMaster.AppearanceDisabled.Options.UseForeColor = True
        Me.stccAgentMaster.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceDropDown.Options.UseFont = True
        Me.stccAgentMaster.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccAgentMaster.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccAgentMaster.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceFocused.Options.UseBackColor = True
        Me.stccAgentMaster.AppearanceFocused.Options.UseFont = True
        Me.stccAgentMaster.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccAgentMaster.AppearanceReadOnly.Options.UseFont = True
        '
        'FrmCommonBrowse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(770, 421)
        Me.Controls.Add(Me.grconBrowse)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(698, 413)
        Me.Name = "FrmCommonBrowse"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.grconBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccAgentMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
