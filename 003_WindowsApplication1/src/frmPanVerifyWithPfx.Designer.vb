<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPanVerifyWithPfx
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanVerifyWithPfx))
        Me.ctxtpfxfilepath = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdbrowseFile = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtPAN = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtUserID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.Response = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtresponse = New DevExpress.XtraEditors.TextEdit()
        Me.btnVerify = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.ctxtpfxfilepath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPAN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtresponse.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctxtpfxfilepath
        '
        Me.ctxtpfxfilepath.Location = New System.Drawing.Point(110, 16)
        Me.ctxtpfxfilepath.Name = "ctxtpfxfilepath"
        Me.ctxtpfxfilepath.Size = New System.Drawing.Size(331, 20)
        Me.ctxtpfxfilepath.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(26, 19)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Select PFX File"
        '
        'cmdbrowseFile
        '
        Me.cmdbrowseFile.Location = New System.Drawing.Point(447, 13)
        Me.cmdbrowseFile.Name = "cmdbrowseFile"
        Me.cmdbrowseFile.Size = New System.Drawing.Size(59, 23)
        Me.cmdbrowseFile.TabIndex = 2
        Me.cmdbrowseFile.Text = "Browse"
        '
        'ctxtPAN
        '
        Me.ctxtPAN.Location = New System.Drawing.Point(110, 96)
        Me.ctxtPAN.Name = "ctxtPAN"
        Me.ctxtPAN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPAN.Size = New System.Drawing.Size(122, 20)
        Me.ctxtPAN.TabIndex = 3
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(28, 99)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(20, 13)
        Me.LabelControl2.TabIndex = 4
        Me.LabelControl2.Text = "PAN"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(26, 45)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(36, 13)
        Me.LabelControl3.TabIndex = 6
        Me.LabelControl3.Text = "User ID"
        '
        'ctxtUserID
        '
        Me.ctxtUserID.Location = New System.Drawing.Point(110, 42)
        Me.ctxtUserID.Name = "ctxtUserID"
        Me.ctxtUserID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUserID.Size = New System.Drawing.Size(122, 20)
        Me.ctxtUserID.TabIndex = 5
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(26, 71)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl4.TabIndex = 8
        Me.LabelControl4.Text = "Password"
        '
        'ctxtPassword
        '
        Me.ctxtPassword.Location = New System.Drawing.Point(110, 68)
        Me.ctxtPassword.Name = "ctxtPassword"
        Me.ctxtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtPassword.Size = New System.Drawing.Size(122, 20)
        Me.ctxtPassword.TabIndex = 7
        '
        'Response
        '
        Me.Response.Location = New System.Drawing.Point(28, 125)
        Me.Response.Name = "Response"
        Me.Response.Size = New System.Drawing.Size(47, 13)
        Me.Response.TabIndex = 10
        Me.Response.Text = "Response"
        '
        'ctxtresponse
        '
        Me.ctxtresponse.Location = New System.Drawing.Point(110, 122)
        Me.ctxtresponse.Name = "ctxtresponse"
        Me.ctxtresponse.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtresponse.Size = New System.Drawing.Size(122, 20)
        Me.ctxtresponse.TabIndex = 9
        '
        'btnVerify
        '
        Me.btnVerify.Location = New System.Drawing.Point(235, 154)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(59, 23)
        Me.btnVerify.TabIndex = 11
        Me.btnVerify.Text = "Verify"
        '
        'frmPanVerifyWithPfx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 201)
        Me.Controls.Add(Me.btnVerify)
        Me.Controls.Add(Me.Response)
        Me.Controls.Add(Me.ctxtresponse)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.ctxtPassword)
        Me.Controls.Add(Me.LabelControl3)
        Me.Controls.Add(Me.ctxtUserID)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.ctxtPAN)
        Me.Controls.Add(Me.cmdbrowseFile)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.ctxtpfxfilepath)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPanVerifyWithPfx"
        Me.Text = "frmPanVerifyWithPfx"
        CType(Me.ctxtpfxfilepath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPAN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtresponse.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ctxtpfxfilepath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdbrowseFile As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtPAN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtUserID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Response As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtresponse As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnVerify As DevExpress.XtraEditors.SimpleButton
End Class
