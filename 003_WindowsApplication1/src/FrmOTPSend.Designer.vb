<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOTPSend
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOTPSend))
        Me.RdGrpOtp = New DevExpress.XtraEditors.RadioGroup()
        Me.CmdSend = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.nTxtOtp = New DevExpress.XtraEditors.TextEdit()
        CType(Me.RdGrpOtp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nTxtOtp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RdGrpOtp
        '
        Me.RdGrpOtp.Dock = System.Windows.Forms.DockStyle.Top
        Me.RdGrpOtp.Location = New System.Drawing.Point(0, 0)
        Me.RdGrpOtp.Name = "RdGrpOtp"
        Me.RdGrpOtp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdGrpOtp.Properties.Appearance.Options.UseFont = True
        Me.RdGrpOtp.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RdGrpOtp.Properties.AppearanceDisabled.Options.UseFont = True
        Me.RdGrpOtp.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RdGrpOtp.Properties.AppearanceFocused.Options.UseFont = True
        Me.RdGrpOtp.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.RdGrpOtp.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.RdGrpOtp.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Kirim Ke email Pribadi"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Kirim Via Email Perusahaan"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Kirim Keduanya")})
        Me.RdGrpOtp.Size = New System.Drawing.Size(428, 93)
        Me.RdGrpOtp.TabIndex = 0
        '
        'CmdSend
        '
        Me.CmdSend.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.CmdSend.Appearance.Options.UseFont = True
        Me.CmdSend.Location = New System.Drawing.Point(209, 99)
        Me.CmdSend.Name = "CmdSend"
        Me.CmdSend.Size = New System.Drawing.Size(101, 36)
        Me.CmdSend.TabIndex = 1
        Me.CmdSend.Text = "Send OTP"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 109)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(67, 18)
        Me.LabelControl1.TabIndex = 17
        Me.LabelControl1.Text = "Masukkan OTP"
        '
        'CmdSave
        '
        Me.CmdSave.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.CmdSave.Appearance.Options.UseFont = True
        Me.CmdSave.Location = New System.Drawing.Point(316, 99)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(101, 36)
        Me.CmdSave.TabIndex = 18
        Me.CmdSave.Text = "Save"
        '
        'nTxtOtp
        '
        Me.nTxtOtp.Location = New System.Drawing.Point(93, 106)
        Me.nTxtOtp.Name = "nTxtOtp"
        Me.nTxtOtp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nTxtOtp.Properties.Appearance.Options.UseFont = True
        Me.nTxtOtp.Size = New System.Drawing.Size(109, 24)
        Me.nTxtOtp.TabIndex = 19
        '
        'FrmOTPSend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 141)
        Me.Controls.Add(Me.nTxtOtp)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.CmdSend)
        Me.Controls.Add(Me.RdGrpOtp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmOTPSend"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kirim Otp & Download"
        CType(Me.RdGrpOtp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nTxtOtp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RdGrpOtp As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents CmdSend As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents nTxtOtp As DevExpress.XtraEditors.TextEdit
End Class
