<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCallConfirmation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCallConfirmation))
        Me.grConCallConfirmation = New DevExpress.XtraGrid.GridControl()
        Me.grvwCallconfirmation = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.butSave = New DevExpress.XtraEditors.SimpleButton()
        Me.butExit = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.grConCallConfirmation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwCallconfirmation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grConCallConfirmation
        '
        Me.grConCallConfirmation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCallConfirmation.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConCallConfirmation.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grConCallConfirmation.Location = New System.Drawing.Point(0, 0)
        Me.grConCallConfirmation.MainView = Me.grvwCallconfirmation
        Me.grConCallConfirmation.Margin = New System.Windows.Forms.Padding(2)
        Me.grConCallConfirmation.Name = "grConCallConfirmation"
        Me.grConCallConfirmation.Size = New System.Drawing.Size(687, 306)
        Me.grConCallConfirmation.TabIndex = 0
        Me.grConCallConfirmation.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwCallconfirmation})
        '
        'grvwCallconfirmation
        '
        Me.grvwCallconfirmation.GridControl = Me.grConCallConfirmation
        Me.grvwCallconfirmation.Name = "grvwCallconfirmation"
        '
        'butSave
        '
        Me.butSave.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.butSave.Appearance.Options.UseFont = True
        Me.butSave.Image = CType(resources.GetObject("butSave.Image"), System.Drawing.Image)
        Me.butSave.Location = New System.Drawing.Point(9, 10)
        Me.butSave.Margin = New System.Windows.Forms.Padding(2)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(56, 19)
        Me.butSave.TabIndex = 1
        Me.butSave.Text = "Save"
        '
        'butExit
        '
        Me.butExit.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.butExit.Appearance.Options.UseFont = True
        Me.butExit.Image = CType(resources.GetObject("butExit.Image"), System.Drawing.Image)
        Me.butExit.Location = New System.Drawing.Point(70, 11)
        Me.butExit.Margin = New System.Windows.Forms.Padding(2)
        Me.butExit.Name = "butExit"
        Me.butExit.Size = New System.Drawing.Size(56, 19)
        Me.butExit.TabIndex = 2
        Me.butExit.Text = "Exit"
        '
        'frmCallConfirmation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 306)
        Me.Controls.Add(Me.butExit)
        Me.Controls.Add(Me.butSave)
        Me.Controls.Add(Me.grConCallConfirmation)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmCallConfirmation"
        Me.Text = "Call Confirmation"
        CType(Me.grConCallConfirmation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwCallconfirmation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grConCallConfirmation As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwCallconfirmation As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents butSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents butExit As DevExpress.XtraEditors.SimpleButton
End Class
