<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditClientcode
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditClientcode))
        Me.grpChangeclcode = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtOldclcode = New DevExpress.XtraEditors.TextEdit()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdChange = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtNewclcode = New DevExpress.XtraEditors.TextEdit()
        Me.lbloldClCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblnewClCode = New DevExpress.XtraEditors.LabelControl()
        CType(Me.grpChangeclcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpChangeclcode.SuspendLayout()
        CType(Me.ctxtOldclcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNewclcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpChangeclcode
        '
        Me.grpChangeclcode.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpChangeclcode.Appearance.Options.UseFont = True
        Me.grpChangeclcode.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpChangeclcode.AppearanceCaption.Options.UseFont = True
        Me.grpChangeclcode.Controls.Add(Me.ctxtOldclcode)
        Me.grpChangeclcode.Controls.Add(Me.cmdExit)
        Me.grpChangeclcode.Controls.Add(Me.cmdChange)
        Me.grpChangeclcode.Controls.Add(Me.ctxtNewclcode)
        Me.grpChangeclcode.Controls.Add(Me.lbloldClCode)
        Me.grpChangeclcode.Controls.Add(Me.lblnewClCode)
        Me.grpChangeclcode.Location = New System.Drawing.Point(8, 9)
        Me.grpChangeclcode.Name = "grpChangeclcode"
        Me.grpChangeclcode.Size = New System.Drawing.Size(271, 132)
        Me.grpChangeclcode.TabIndex = 198
        Me.grpChangeclcode.Text = "Change Client Code Details"
        '
        'ctxtOldclcode
        '
        Me.ctxtOldclcode.EnterMoveNextControl = True
        Me.ctxtOldclcode.Location = New System.Drawing.Point(138, 34)
        Me.ctxtOldclcode.Margin = New System.Windows.Forms.Padding(4)
        Me.ctxtOldclcode.Name = "ctxtOldclcode"
        Me.ctxtOldclcode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtOldclcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtOldclcode.Properties.AutoHeight = False
        Me.ctxtOldclcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOldclcode.Properties.MaxLength = 10
        Me.ctxtOldclcode.Size = New System.Drawing.Size(118, 23)
        Me.ctxtOldclcode.StyleController = Me.StyleController
        Me.ctxtOldclcode.TabIndex = 0
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.Location = New System.Drawing.Point(142, 95)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(76, 24)
        Me.cmdExit.StyleController = Me.StyleController
        Me.cmdExit.TabIndex = 195
        Me.cmdExit.Text = "E&xit"
        '
        'cmdChange
        '
        Me.cmdChange.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChange.Appearance.Options.UseFont = True
        Me.cmdChange.Location = New System.Drawing.Point(59, 95)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(76, 24)
        Me.cmdChange.StyleController = Me.StyleController
        Me.cmdChange.TabIndex = 3
        Me.cmdChange.Text = "&Change"
        '
        'ctxtNewclcode
        '
        Me.ctxtNewclcode.Location = New System.Drawing.Point(138, 60)
        Me.ctxtNewclcode.Name = "ctxtNewclcode"
        Me.ctxtNewclcode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNewclcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtNewclcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNewclcode.Properties.MaxLength = 10
        Me.ctxtNewclcode.Size = New System.Drawing.Size(118, 24)
        Me.ctxtNewclcode.StyleController = Me.StyleController
        Me.ctxtNewclcode.TabIndex = 1
        '
        'lbloldClCode
        '
        Me.lbloldClCode.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbloldClCode.Location = New System.Drawing.Point(11, 36)
        Me.lbloldClCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lbloldClCode.Name = "lbloldClCode"
        Me.lbloldClCode.Size = New System.Drawing.Size(102, 18)
        Me.lbloldClCode.StyleController = Me.StyleController
        Me.lbloldClCode.TabIndex = 191
        Me.lbloldClCode.Text = "Old Client Code"
        '
        'lblnewClCode
        '
        Me.lblnewClCode.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnewClCode.Location = New System.Drawing.Point(11, 62)
        Me.lblnewClCode.Margin = New System.Windows.Forms.Padding(4)
        Me.lblnewClCode.Name = "lblnewClCode"
        Me.lblnewClCode.Size = New System.Drawing.Size(109, 18)
        Me.lblnewClCode.StyleController = Me.StyleController
        Me.lblnewClCode.TabIndex = 192
        Me.lblnewClCode.Text = "New Client Code"
        '
        'frmEditClientcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(286, 146)
        Me.Controls.Add(Me.grpChangeclcode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmEditClientcode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Change Client Code    "
        CType(Me.grpChangeclcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpChangeclcode.ResumeLayout(False)
        Me.grpChangeclcode.PerformLayout()
        CType(Me.ctxtOldclcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNewclcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents grpChangeclcode As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtOldclcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdChange As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtNewclcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbloldClCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblnewClCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
End Class
