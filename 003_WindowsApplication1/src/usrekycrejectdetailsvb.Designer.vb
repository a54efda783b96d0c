<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrekycrejectdetailsvb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrekycrejectdetailsvb))
        Me.lerejectreason = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblrejectreason = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtRejectiinRemark = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CmdExit = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.lerejectreason.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRejectiinRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lerejectreason
        '
        Me.lerejectreason.Location = New System.Drawing.Point(134, 10)
        Me.lerejectreason.Name = "lerejectreason"
        Me.lerejectreason.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lerejectreason.Properties.NullText = ""
        Me.lerejectreason.Size = New System.Drawing.Size(288, 22)
        Me.lerejectreason.StyleController = Me.StyleController1
        Me.lerejectreason.TabIndex = 44
        Me.lerejectreason.Visible = False
        '
        'lblrejectreason
        '
        Me.lblrejectreason.Location = New System.Drawing.Point(10, 13)
        Me.lblrejectreason.Name = "lblrejectreason"
        Me.lblrejectreason.Size = New System.Drawing.Size(106, 16)
        Me.lblrejectreason.StyleController = Me.StyleController1
        Me.lblrejectreason.TabIndex = 43
        Me.lblrejectreason.Text = "Reject Reason "
        Me.lblrejectreason.Visible = False
        '
        'ctxtRejectiinRemark
        '
        Me.ctxtRejectiinRemark.Location = New System.Drawing.Point(132, 39)
        Me.ctxtRejectiinRemark.Name = "ctxtRejectiinRemark"
        Me.ctxtRejectiinRemark.Size = New System.Drawing.Size(288, 22)
        Me.ctxtRejectiinRemark.StyleController = Me.StyleController1
        Me.ctxtRejectiinRemark.TabIndex = 42
        Me.ctxtRejectiinRemark.Visible = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 42)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(107, 16)
        Me.LabelControl1.StyleController = Me.StyleController1
        Me.LabelControl1.TabIndex = 45
        Me.LabelControl1.Text = "Rejection Remark "
        Me.LabelControl1.Visible = False
        '
        'CmdSave
        '
        Me.CmdSave.ImageOptions.Image = CType(resources.GetObject("CmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(137, 68)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(90, 30)
        Me.CmdSave.StyleController = Me.StyleController1
        Me.CmdSave.TabIndex = 46
        Me.CmdSave.Text = "OK"
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'CmdExit
        '
        Me.CmdExit.ImageOptions.Image = CType(resources.GetObject("CmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(233, 68)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(90, 30)
        Me.CmdExit.StyleController = Me.StyleController1
        Me.CmdExit.TabIndex = 47
        Me.CmdExit.Text = "Exit"
        '
        'usrekycrejectdetailsvb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.lerejectreason)
        Me.Controls.Add(Me.lblrejectreason)
        Me.Controls.Add(Me.ctxtRejectiinRemark)
        Me.Name = "usrekycrejectdetailsvb"
        Me.Size = New System.Drawing.Size(430, 108)
        CType(Me.lerejectreason.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRejectiinRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lerejectreason As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblrejectreason As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtRejectiinRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents CmdExit As DevExpress.XtraEditors.SimpleButton
End Class
