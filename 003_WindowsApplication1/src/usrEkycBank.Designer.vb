<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class usrEkycBank
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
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
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.GrConMain)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(704, 299)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Eligible Bank Information Details"
        '
        'GrConMain
        '
        Me.GrConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConMain.Location = New System.Drawing.Point(2, 25)
        Me.GrConMain.MainView = Me.GrVwMain
        Me.GrConMain.Name = "GrConMain"
        Me.GrConMain.Size = New System.Drawing.Size(700, 272)
        Me.GrConMain.TabIndex = 2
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
        Me.GrVwMain.OptionsView.BestFitMode = DevExpress.XtraGrid.Views.Grid.GridBestFitMode.Fast
        Me.GrVwMain.OptionsView.ColumnAutoWidth = False
        Me.GrVwMain.OptionsView.ShowAutoFilterRow = True
        Me.GrVwMain.OptionsView.ShowGroupPanel = False
        '
        'usrEkycBank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrEkycBank"
        Me.Size = New System.Drawing.Size(704, 299)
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
