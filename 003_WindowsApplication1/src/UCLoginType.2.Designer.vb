<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCLoginType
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PopupContainerControl1 = New DevExpress.XtraEditors.PopupContainerControl()
        Me.txtServiceUrl = New DevExpress.XtraEditors.TextEdit()
        Me.togSwitchLoginType = New DevExpress.XtraEditors.ToggleSwitch()
        Me.popConEditLoginType = New DevExpress.XtraEditors.PopupContainerEdit()
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopupContainerControl1.SuspendLayout()
        CType(Me.txtServiceUrl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.togSwitchLoginType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popConEditLoginType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PopupContainerControl1
        '
        Me.PopupContainerControl1.Controls.Add(Me.txtServiceUrl)
        Me.PopupContainerControl1.Controls.Add(Me.togSwitchLoginType)
        Me.PopupContainerControl1.Location = New System.Drawing.Point(11, 77)
        Me.PopupContainerControl1.MaximumSize = New System.Drawing.Size(328, 34)
        Me.PopupContainerControl1.MinimumSize = New System.Drawing.Size(328, 34)
        Me.PopupContainerControl1.Name = "PopupContainerControl1"
        Me.PopupContainerControl1.Size = New System.Drawing.Size(328, 34)
        Me.PopupContainerControl1.TabIndex = 4
        '
        'txtServiceUrl
        '
        Me.txtServiceUrl.EditValue = "Enter Service Url..."
        Me.txtServiceUrl.Location = New System.Drawing.Point(144, 5)
        Me.txtServiceUrl.Name = "txtServiceUrl"
        Me.txtServiceUrl.Properties.Appearance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceUrl.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.txtServiceUrl.Properties.Appearance.Options.UseFont = True
        Me.txtServiceUrl.Properties.Appearance.Options.UseForeColor = True
        Me.txtServiceUrl.Properties.EditFormat.FormatString = "[a-z]{3,5}://[a-z0-9.-]+\.[a-z]{2,4}"
        Me.txtServiceUrl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtServiceUrl.Size = New System.Drawing.Size(181, 24)
        Me.txtServiceUrl.TabIndex = 1
        Me.txtServiceUrl.Visible = False
        '
        'togSwitchLoginType
        '
        Me.togSwitchLoginType.Location = New System.Drawing.Point(4, 4)
        Me.togSwitchLoginType.Name = "togSwitchLoginType"
        Me.togSwitchLoginType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.togSwitchLoginType.Properties.Appearance.Options.UseFont = True
        Me.togSwitchLoginType.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.togSwitchLoginType.Properties.OffText = "H.O."
        Me.togSwitchLoginType.Properties.OnText = "Branch"
        Me.togSwitchLoginType.Properties.ShowText = True
        Me.togSwitchLoginType.Size = New System.Drawing.Size(134, 26)
        Me.togSwitchLoginType.TabIndex = 0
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
        Me.popConEditLoginType.Size = New System.Drawing.Size(353, 24)
        Me.popConEditLoginType.TabIndex = 3
        '
        'UCLoginType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PopupContainerControl1)
        Me.Controls.Add(Me.popConEditLoginType)
        Me.Name = "UCLoginType"
        Me.Size = New System.Drawing.Size(353, 142)
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupContainerControl1.ResumeLayout(False)
        CType(Me.txtServiceUrl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.togSwitchLoginType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popConEditLoginType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
