<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCLoginType1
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
        Me.PopupContainerControl1 = New DevExpress.XtraEditors.PopupContainerControl()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.txtServiceUrl = New DevExpress.XtraEditors.TextEdit()
        Me.popConEditLoginType = New DevExpress.XtraEditors.PopupContainerEdit()
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupContainerControl1.SuspendLayout()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtServiceUrl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popConEditLoginType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PopupContainerControl1
        '
        Me.PopupContainerControl1.Controls.Add(Me.RadioGroup1)
        Me.PopupContainerControl1.Controls.Add(Me.txtServiceUrl)
        Me.PopupContainerControl1.Location = New System.Drawing.Point(11, 77)
        Me.PopupContainerControl1.MinimumSize = New System.Drawing.Size(328, 34)
        Me.PopupContainerControl1.Name = "PopupContainerControl1"
        Me.PopupContainerControl1.Size = New System.Drawing.Size(341, 34)
        Me.PopupContainerControl1.TabIndex = 4
        '
        'RadioGroup1
        '
        Me.RadioGroup1.Location = New System.Drawing.Point(3, 3)
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.RadioGroup1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioGroup1.Properties.Appearance.Options.UseBackColor = True
        Me.RadioGroup1.Properties.Appearance.Options.UseFont = True
        Me.RadioGroup1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "Theo user"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Theo services")})
        Me.RadioGroup1.Size = New System.Drawing.Size(144, 28)
        Me.RadioGroup1.TabIndex = 5
        '
        'txtServiceUrl
        '
        Me.txtServiceUrl.EditValue = "Dien vao"
        Me.txtServiceUrl.Location = New System.Drawing.Point(153, 5)
        Me.txtServiceUrl.Name = "txtServiceUrl"
        Me.txtServiceUrl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceUrl.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.txtServiceUrl.Properties.Appearance.Options.UseFont = True
        Me.txtServiceUrl.Properties.Appearance.Options.UseForeColor = True
        Me.txtServiceUrl.Properties.EditFormat.FormatString = "n2"
        Me.txtServiceUrl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtServiceUrl.Size = New System.Drawing.Size(181, 24)
        Me.txtServiceUrl.TabIndex = 1
        Me.txtServiceUrl.Visible = False
        '
        'popConEditLoginType
        '
        Me.popConEditLoginType.AllowDrop = True
        Me.popConEditLoginType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.popConEditLoginType.EditValue = ""
        Me.popConEditLoginType.Location = New System.Drawing.Point(0, 0)
        Me.popConEditLoginType.Name = "popConEditLoginType"
        Me.popConEditLoginType.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.popConEditLoginType.Properties.Appearance.Options.UseFont = True
        Me.popConEditLoginType.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.popConEditLoginType.Properties.AppearanceDropDown.Options.UseFont = True
        Me.popConEditLoginType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.popConEditLoginType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.popConEditLoginType.Properties.PopupControl = Me.PopupContainerControl1
        Me.popConEditLoginType.Size = New System.Drawing.Size(360, 24)
        Me.popConEditLoginType.TabIndex = 3
        '
        'UCLoginType1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PopupContainerControl1)
        Me.Controls.Add(Me.popConEditLoginType)
        Me.Name = "UCLoginType1"
        Me.Size = New System.Drawing.Size(360, 142)
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupContainerControl1.ResumeLayout(False)
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtServiceUrl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popConEditLoginType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PopupContainerControl1 As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents txtServiceUrl As DevExpress.XtraEditors.TextEdit
    Friend WithEvents popConEditLoginType As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
End Class
