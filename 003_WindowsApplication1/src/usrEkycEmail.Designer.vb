<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrEkycEmail
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.chkEconfirmation = New DevExpress.XtraEditors.CheckEdit()
        Me.leEmailfamily = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkFamilyflag = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNewEmail = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtOldEmail = New DevExpress.XtraEditors.TextEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEconfirmation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leEmailfamily.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFamilyflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNewEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOldEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.chkEconfirmation)
        Me.GroupControl1.Controls.Add(Me.leEmailfamily)
        Me.GroupControl1.Controls.Add(Me.chkFamilyflag)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.ctxtNewEmail)
        Me.GroupControl1.Controls.Add(Me.ctxtOldEmail)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(415, 201)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Email Information"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(19, 134)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(77, 16)
        Me.LabelControl3.StyleController = Me.StyleController1
        Me.LabelControl3.TabIndex = 11
        Me.LabelControl3.Text = "Email Type"
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'chkEconfirmation
        '
        Me.chkEconfirmation.Location = New System.Drawing.Point(19, 163)
        Me.chkEconfirmation.Name = "chkEconfirmation"
        Me.chkEconfirmation.Properties.Caption = "E-Confirmation"
        Me.chkEconfirmation.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEconfirmation.Properties.ReadOnly = True
        Me.chkEconfirmation.Size = New System.Drawing.Size(122, 20)
        Me.chkEconfirmation.StyleController = Me.StyleController1
        Me.chkEconfirmation.TabIndex = 10
        '
        'leEmailfamily
        '
        Me.leEmailfamily.Location = New System.Drawing.Point(118, 132)
        Me.leEmailfamily.Name = "leEmailfamily"
        Me.leEmailfamily.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leEmailfamily.Properties.NullText = ""
        Me.leEmailfamily.Properties.ReadOnly = True
        Me.leEmailfamily.Size = New System.Drawing.Size(282, 20)
        Me.leEmailfamily.TabIndex = 9
        '
        'chkFamilyflag
        '
        Me.chkFamilyflag.Location = New System.Drawing.Point(18, 101)
        Me.chkFamilyflag.Name = "chkFamilyflag"
        Me.chkFamilyflag.Properties.Caption = "Family"
        Me.chkFamilyflag.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkFamilyflag.Properties.ReadOnly = True
        Me.chkFamilyflag.Size = New System.Drawing.Size(123, 20)
        Me.chkFamilyflag.StyleController = Me.StyleController1
        Me.chkFamilyflag.TabIndex = 8
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(18, 68)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(80, 16)
        Me.LabelControl2.StyleController = Me.StyleController1
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "New E-Mail"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(19, 37)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(79, 16)
        Me.LabelControl1.StyleController = Me.StyleController1
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Eski E-Mail"
        '
        'ctxtNewEmail
        '
        Me.ctxtNewEmail.Location = New System.Drawing.Point(118, 65)
        Me.ctxtNewEmail.Name = "ctxtNewEmail"
        Me.ctxtNewEmail.Properties.ReadOnly = True
        Me.ctxtNewEmail.Size = New System.Drawing.Size(282, 22)
        Me.ctxtNewEmail.StyleController = Me.StyleController1
        Me.ctxtNewEmail.TabIndex = 5
        '
        'ctxtOldEmail
        '
        Me.ctxtOldEmail.Location = New System.Drawing.Point(118, 34)
        Me.ctxtOldEmail.Name = "ctxtOldEmail"
        Me.ctxtOldEmail.Properties.ReadOnly = True
        Me.ctxtOldEmail.Size = New System.Drawing.Size(282, 22)
        Me.ctxtOldEmail.StyleController = Me.StyleController1
        Me.ctxtOldEmail.TabIndex = 4
        '
        'usrEkycEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrEkycEmail"
        Me.Size = New System.Drawing.Size(415, 201)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEconfirmation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leEmailfamily.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFamilyflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNewEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOldEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtNewEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtOldEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents chkEconfirmation As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents leEmailfamily As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkFamilyflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl

End Class
