<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBrokRedemConf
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBrokRedemConf))
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CmdPass = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdReject = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdGenerate = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grConMain = New DevExpress.XtraGrid.GridControl()
        Me.grvwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'CmdPass
        '
        Me.CmdPass.ImageOptions.Image = CType(resources.GetObject("CmdPass.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdPass.Location = New System.Drawing.Point(5, 7)
        Me.CmdPass.Name = "CmdPass"
        Me.CmdPass.Size = New System.Drawing.Size(117, 32)
        Me.CmdPass.TabIndex = 6
        Me.CmdPass.Text = "Pass"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.PanelControl3)
        Me.PanelControl2.Controls.Add(Me.cmdGenerate)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1011, 49)
        Me.PanelControl2.TabIndex = 7
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cmdReject)
        Me.PanelControl3.Controls.Add(Me.CmdPass)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl3.Location = New System.Drawing.Point(757, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(252, 45)
        Me.PanelControl3.TabIndex = 9
        '
        'cmdReject
        '
        Me.cmdReject.ImageOptions.Image = CType(resources.GetObject("cmdReject.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdReject.Location = New System.Drawing.Point(128, 7)
        Me.cmdReject.Name = "cmdReject"
        Me.cmdReject.Size = New System.Drawing.Size(117, 32)
        Me.cmdReject.TabIndex = 8
        Me.cmdReject.Text = "Reject"
        '
        'cmdGenerate
        '
        Me.cmdGenerate.ImageOptions.Image = CType(resources.GetObject("cmdGenerate.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdGenerate.Location = New System.Drawing.Point(21, 11)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.Size = New System.Drawing.Size(117, 32)
        Me.cmdGenerate.TabIndex = 7
        Me.cmdGenerate.Text = "Generate File"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grConMain)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 49)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1011, 340)
        Me.PanelControl1.TabIndex = 8
        '
        'grConMain
        '
        Me.grConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMain.Location = New System.Drawing.Point(2, 2)
        Me.grConMain.MainView = Me.grvwMain
        Me.grConMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Name = "grConMain"
        Me.grConMain.Size = New System.Drawing.Size(1007, 336)
        Me.grConMain.TabIndex = 7
        Me.grConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwMain})
        '
        'grvwMain
        '
        Me.grvwMain.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwMain.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwMain.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvwMain.ColumnPanelRowHeight = 40
        Me.grvwMain.GridControl = Me.grConMain
        Me.grvwMain.Name = "grvwMain"
        Me.grvwMain.OptionsEditForm.ShowOnEnterKey = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwMain.OptionsMenu.ShowAddNewSummaryItem = DevExpress.Utils.DefaultBoolean.[True]
        Me.grvwMain.OptionsSelection.MultiSelect = True
        Me.grvwMain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.grvwMain.OptionsSelection.ShowCheckBoxSelectorInColumnHeader = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwMain.OptionsView.ColumnAutoWidth = False
        Me.grvwMain.OptionsView.ShowAutoFilterRow = True
        Me.grvwMain.OptionsView.ShowFooter = True
        '
        'FrmBrokRedemConf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1011, 389)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.PanelControl2)
        Me.Name = "FrmBrokRedemConf"
        Me.Text = "Brokerage Reduction Passing"
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents CmdPass As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdReject As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdGenerate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Private components As System.ComponentModel.IContainer
End Class
