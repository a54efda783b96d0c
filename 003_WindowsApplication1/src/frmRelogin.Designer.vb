<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelogin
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelogin))
        Me.Label1 = New DevExpress.XtraEditors.LabelControl()
        Me.label2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtUser = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.cmdConnect = New DevExpress.XtraEditors.SimpleButton()
        Me.imgRelogin = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.picImageApex = New DevExpress.XtraEditors.PictureEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdNew = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.ctxtUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRelogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picImageApex.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(81, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "User"
        '
        'label2
        '
        Me.label2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(81, 58)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(63, 16)
        Me.label2.TabIndex = 1
        Me.label2.Text = "Password"
        '
        'ctxtUser
        '
        Me.ctxtUser.Location = New System.Drawing.Point(155, 18)
        Me.ctxtUser.Name = "ctxtUser"
        Me.ctxtUser.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUser.Properties.Appearance.Options.UseFont = True
        Me.ctxtUser.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUser.Size = New System.Drawing.Size(97, 26)
        Me.ctxtUser.TabIndex = 0
        '
        'ctxtPassword
        '
        Me.ctxtPassword.Location = New System.Drawing.Point(155, 53)
        Me.ctxtPassword.Name = "ctxtPassword"
        Me.ctxtPassword.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPassword.Properties.Appearance.Options.UseFont = True
        Me.ctxtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtPassword.Size = New System.Drawing.Size(97, 26)
        Me.ctxtPassword.TabIndex = 1
        '
        'cmdConnect
        '
        Me.cmdConnect.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConnect.Appearance.Options.UseFont = True
        Me.cmdConnect.ImageIndex = 0
        Me.cmdConnect.ImageList = Me.imgRelogin
        Me.cmdConnect.Location = New System.Drawing.Point(12, 95)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(87, 25)
        Me.cmdConnect.TabIndex = 2
        Me.cmdConnect.Text = "Confirm"
        '
        'imgRelogin
        '
        Me.imgRelogin.ImageStream = CType(resources.GetObject("imgRelogin.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgRelogin.Images.SetKeyName(0, "Accept_16x16.gif")
        Me.imgRelogin.Images.SetKeyName(1, "Cancel_16x16.gif")
        Me.imgRelogin.Images.SetKeyName(2, "Close_16x16.gif")
        Me.imgRelogin.Images.SetKeyName(3, "Reset2_16x16.gif")
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageIndex = 2
        Me.cmdExit.ImageList = Me.imgRelogin
        Me.cmdExit.Location = New System.Drawing.Point(193, 95)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(62, 25)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.Text = "Exit"
        '
        'picImageApex
        '
        Me.picImageApex.EditValue = CType(resources.GetObject("picImageApex.EditValue"), Object)
        Me.picImageApex.Location = New System.Drawing.Point(12, 16)
        Me.picImageApex.Name = "picImageApex"
        Me.picImageApex.Properties.Appearance.BackColor = System.Drawing.Color.Black
        Me.picImageApex.Properties.Appearance.Options.UseBackColor = True
        Me.picImageApex.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picImageApex.Properties.ShowMenu = False
        Me.picImageApex.Size = New System.Drawing.Size(54, 62)
        Me.picImageApex.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.2!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.LabelControl1.Location = New System.Drawing.Point(37, 135)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(181, 20)
        Me.LabelControl1.TabIndex = 113
        Me.LabelControl1.Text = "Last Password Expired"
        '
        'cmdNew
        '
        Me.cmdNew.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.Appearance.Options.UseFont = True
        Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.ImageIndex = 3
        Me.cmdNew.ImageList = Me.imgRelogin
        Me.cmdNew.Location = New System.Drawing.Point(115, 95)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(62, 25)
        Me.cmdNew.TabIndex = 3
        Me.cmdNew.Text = "New"
        '
        'frmRelogin
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 170)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.picImageApex)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdConnect)
        Me.Controls.Add(Me.ctxtPassword)
        Me.Controls.Add(Me.ctxtUser)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmRelogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReLogin"
        CType(Me.ctxtUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRelogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picImageApex.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents label2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdConnect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents imgRelogin As DevExpress.Utils.ImageCollection
    Friend WithEvents picImageApex As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdNew As DevExpress.XtraEditors.SimpleButton
End Class
