<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGridOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGridOptions))
        Me.panel1 = New DevExpress.XtraEditors.PanelControl()
        Me.chklstBoxOptionsBehaviour = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.lblOptionsBehaviour = New DevExpress.XtraEditors.LabelControl()
        Me.chklstBoxOptionsView = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.lblOptionView = New DevExpress.XtraEditors.LabelControl()
        CType(Me.panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        CType(Me.chklstBoxOptionsBehaviour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chklstBoxOptionsView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panel1
        '
        Me.panel1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panel1.Controls.Add(Me.chklstBoxOptionsBehaviour)
        Me.panel1.Controls.Add(Me.lblOptionsBehaviour)
        Me.panel1.Controls.Add(Me.chklstBoxOptionsView)
        Me.panel1.Controls.Add(Me.lblOptionView)
        Me.panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.panel1.Location = New System.Drawing.Point(0, 0)
        Me.panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(267, 593)
        Me.panel1.TabIndex = 4
        '
        'chklstBoxOptionsBehaviour
        '
        Me.chklstBoxOptionsBehaviour.CheckOnClick = True
        Me.chklstBoxOptionsBehaviour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chklstBoxOptionsBehaviour.ItemHeight = 16
        Me.chklstBoxOptionsBehaviour.Location = New System.Drawing.Point(0, 376)
        Me.chklstBoxOptionsBehaviour.Margin = New System.Windows.Forms.Padding(4)
        Me.chklstBoxOptionsBehaviour.Name = "chklstBoxOptionsBehaviour"
        Me.chklstBoxOptionsBehaviour.Size = New System.Drawing.Size(267, 217)
        Me.chklstBoxOptionsBehaviour.TabIndex = 4
        '
        'lblOptionsBehaviour
        '
        Me.lblOptionsBehaviour.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblOptionsBehaviour.Appearance.Options.UseFont = True
        Me.lblOptionsBehaviour.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOptionsBehaviour.Location = New System.Drawing.Point(0, 353)
        Me.lblOptionsBehaviour.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOptionsBehaviour.Name = "lblOptionsBehaviour"
        Me.lblOptionsBehaviour.Padding = New System.Windows.Forms.Padding(3)
        Me.lblOptionsBehaviour.Size = New System.Drawing.Size(139, 23)
        Me.lblOptionsBehaviour.TabIndex = 2
        Me.lblOptionsBehaviour.Text = "Options Behaviour:"
        '
        'chklstBoxOptionsView
        '
        Me.chklstBoxOptionsView.CheckOnClick = True
        Me.chklstBoxOptionsView.Dock = System.Windows.Forms.DockStyle.Top
        Me.chklstBoxOptionsView.ItemHeight = 16
        Me.chklstBoxOptionsView.Location = New System.Drawing.Point(0, 23)
        Me.chklstBoxOptionsView.Margin = New System.Windows.Forms.Padding(4)
        Me.chklstBoxOptionsView.Name = "chklstBoxOptionsView"
        Me.chklstBoxOptionsView.Size = New System.Drawing.Size(267, 330)
        Me.chklstBoxOptionsView.TabIndex = 3
        '
        'lblOptionView
        '
        Me.lblOptionView.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblOptionView.Appearance.Options.UseFont = True
        Me.lblOptionView.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOptionView.Location = New System.Drawing.Point(0, 0)
        Me.lblOptionView.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOptionView.Name = "lblOptionView"
        Me.lblOptionView.Padding = New System.Windows.Forms.Padding(3)
        Me.lblOptionView.Size = New System.Drawing.Size(102, 23)
        Me.lblOptionView.TabIndex = 0
        Me.lblOptionView.Text = "Options View:"
        '
        'FrmGridOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(264, 593)
        Me.Controls.Add(Me.panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGridOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Grid Options"
        CType(Me.panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        CType(Me.chklstBoxOptionsBehaviour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chklstBoxOptionsView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
