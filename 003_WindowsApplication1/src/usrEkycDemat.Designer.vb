<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class usrEkycDemat
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GrConMain = New DevExpress.XtraGrid.GridControl()
        Me.GrVwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.GrConMain)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(709, 287)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Demat Details"
        '
        'GrConMain
        '
        Me.GrConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConMain.Location = New System.Drawing.Point(2, 25)
        Me.GrConMain.MainView = Me.GrVwMain
        Me.GrConMain.Name = "GrConMain"
        Me.GrConMain.Size = New System.Drawing.Size(705, 260)
        Me.GrConMain.TabIndex = 3
        Me.GrConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwMain})
        '
        'GrVwMain
        '
        Me.GrVwMain.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GrVwMain.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GrVwMain.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GrVwMain.ColumnPanelRowHeight = 40
        Me.GrVwMain.CustomizationFormBounds = New System.Drawing.Rectangle(639, 273, 210, 312)
        Me.GrVwMain.GridControl = Me.GrConMain
        Me.GrVwMain.Name = "GrVwMain"
        Me.GrVwMain.OptionsBehavior.Editable = False
        Me.GrVwMain.OptionsView.BestFitMode = DevExpress.XtraGrid.Views.Grid.GridBestFitMode.Full
        Me.GrVwMain.OptionsView.ColumnAutoWidth = False
        Me.GrVwMain.OptionsView.ShowAutoFilterRow = True
        Me.GrVwMain.OptionsView.ShowGroupPanel = False
        '
        'usrEkycDemat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrEkycDemat"
        Me.Size = New System.Drawing.Size(709, 287)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl

    Friend WithEvents GrConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwMain As DevExpress.XtraGrid.Views.Grid.GridView
End Class
