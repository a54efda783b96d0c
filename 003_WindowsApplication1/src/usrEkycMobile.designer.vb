<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrEkycMobile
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
        Me.leMobilelfamily = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkFamilyflag = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNewMobile = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtOldmobile = New DevExpress.XtraEditors.TextEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMobilelfamily.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFamilyflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNewMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOldmobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.leMobilelfamily)
        Me.GroupControl1.Controls.Add(Me.chkFamilyflag)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.ctxtNewMobile)
        Me.GroupControl1.Controls.Add(Me.ctxtOldmobile)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(411, 154)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Mobile validations"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(16, 120)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(83, 16)
        Me.LabelControl3.StyleController = Me.StyleController1
        Me.LabelControl3.TabIndex = 14
        Me.LabelControl3.Text = "Family Mobile"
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
        'leMobilelfamily
        '
        Me.leMobilelfamily.Location = New System.Drawing.Point(150, 119)
        Me.leMobilelfamily.Name = "leMobilelfamily"
        Me.leMobilelfamily.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMobilelfamily.Properties.NullText = ""
        Me.leMobilelfamily.Properties.ReadOnly = True
        Me.leMobilelfamily.Size = New System.Drawing.Size(246, 20)
        Me.leMobilelfamily.TabIndex = 13
        '
        'chkFamilyflag
        '
        Me.chkFamilyflag.Location = New System.Drawing.Point(16, 91)
        Me.chkFamilyflag.Name = "chkFamilyflag"
        Me.chkFamilyflag.Properties.Caption = "Use Same as Mobile"
        Me.chkFamilyflag.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkFamilyflag.Properties.ReadOnly = True
        Me.chkFamilyflag.Size = New System.Drawing.Size(152, 20)
        Me.chkFamilyflag.StyleController = Me.StyleController1
        Me.chkFamilyflag.TabIndex = 12
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(17, 66)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(122, 16)
        Me.LabelControl2.StyleController = Me.StyleController1
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "New Mobile Number"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(17, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(117, 16)
        Me.LabelControl1.StyleController = Me.StyleController1
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Old Mobile Number"
        '
        'ctxtNewMobile
        '
        Me.ctxtNewMobile.Location = New System.Drawing.Point(150, 63)
        Me.ctxtNewMobile.Name = "ctxtNewMobile"
        Me.ctxtNewMobile.Properties.ReadOnly = True
        Me.ctxtNewMobile.Size = New System.Drawing.Size(251, 22)
        Me.ctxtNewMobile.StyleController = Me.StyleController1
        Me.ctxtNewMobile.TabIndex = 1
        '
        'ctxtOldmobile
        '
        Me.ctxtOldmobile.Location = New System.Drawing.Point(150, 32)
        Me.ctxtOldmobile.Name = "ctxtOldmobile"
        Me.ctxtOldmobile.Properties.ReadOnly = True
        Me.ctxtOldmobile.Size = New System.Drawing.Size(251, 22)
        Me.ctxtOldmobile.StyleController = Me.StyleController1
        Me.ctxtOldmobile.TabIndex = 0
        '
        'usrEkycMobile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrEkycMobile"
        Me.Size = New System.Drawing.Size(411, 154)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMobilelfamily.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFamilyflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNewMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOldmobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtNewMobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtOldmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leMobilelfamily As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkFamilyflag As DevExpress.XtraEditors.CheckEdit

End Class
