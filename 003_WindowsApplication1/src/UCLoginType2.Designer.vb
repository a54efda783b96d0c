<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCLoginType2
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
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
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
        Me.PopupContainerControl1.Controls.Add(Me.LabelControl1)
        Me.PopupContainerControl1.Controls.Add(Me.txtServiceUrl)
        Me.PopupContainerControl1.Controls.Add(Me.togSwitchLoginType)
        Me.PopupContainerControl1.Location = New System.Drawing.Point(1, 77)
        Me.PopupContainerControl1.MinimumSize = New System.Drawing.Size(328, 34)
        Me.PopupContainerControl1.Name = "PopupContainerControl1"
        Me.PopupContainerControl1.Size = New System.Drawing.Size(351, 34)
        Me.PopupContainerControl1.TabIndex = 4
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(4, 8)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(64, 18)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Server URI"
        '
        'txtServiceUrl
        '
        Me.txtServiceUrl.EditValue = ""
        Me.txtServiceUrl.Location = New System.Drawing.Point(189, 5)
        Me.txtServiceUrl.Name = "txtServiceUrl"
        Me.txtServiceUrl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceUrl.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.txtServiceUrl.Properties.Appearance.Options.UseFont = True
        Me.txtServiceUrl.Properties.Appearance.Options.UseForeColor = True
        Me.txtServiceUrl.Properties.EditFormat.FormatString = "http://"
        Me.txtServiceUrl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.txtServiceUrl.Size = New System.Drawing.Size(160, 24)
        Me.txtServiceUrl.TabIndex = 1
        Me.txtServiceUrl.Visible = False
        '
        'togSwitchLoginType
        '
        Me.togSwitchLoginType.Location = New System.Drawing.Point(78, 3)
        Me.togSwitchLoginType.Name = "togSwitchLoginType"
        Me.togSwitchLoginType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.togSwitchLoginType.Properties.Appearance.Options.UseFont = True
        Me.togSwitchLoginType.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Default
        Me.togSwitchLoginType.Properties.OffText = "Act As"
        Me.togSwitchLoginType.Properties.OnText = "App"
        Me.togSwitchLoginType.Properties.ShowText = True
        Me.togSwitchLoginType.Size = New System.Drawing.Size(107, 26)
        Me.togSwitchLoginType.TabIndex = 0
        '
        'popConEditLoginType
        '
        Me.popConEditLoginType.AllowDrop = True
        Me.popConEditLoginType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.popConEditLoginType.EditValue = ""
        Me.popConEditLoginType.Location = New System.Drawing.Point(0, 0)
        Me.popConEditLoginType.Name = "popConEditLoginType"
        Me.popConEditLoginType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.popConEditLoginType.Properties.Appearance.Options.UseFont = True
        Me.popConEditLoginType.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.popConEditLoginType.Properties.AppearanceDropDown.Options.UseFont = True
        Me.popConEditLoginType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.popConEditLoginType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.popConEditLoginType.Properties.PopupControl = Me.PopupContainerControl1
        Me.popConEditLoginType.Size = New System.Drawing.Size(353, 24)
        Me.popConEditLoginType.TabIndex = 3
        '
        'UCLoginType2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PopupContainerControl1)
        Me.Controls.Add(Me.popConEditLoginType)
        Me.Name = "UCLoginType2"
        Me.Size = New System.Drawing.Size(353, 142)
        CType(Me.PopupContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopupContainerControl1.ResumeLayout(False)
        Me.PopupContainerControl1.PerformLayout()
        CType(Me.txtServiceUrl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.togSwitchLoginType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popConEditLoginType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PopupContainerControl1 As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents txtServiceUrl As DevExpress.XtraEditors.TextEdit
    Friend WithEvents togSwitchLoginType As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents popConEditLoginType As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl

End Class
