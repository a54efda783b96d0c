<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEkycrejection
    Inherits frmREKYCdetails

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEkycrejection))
        Me.lerejectreason = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblrejectreason = New DevExpress.XtraEditors.LabelControl()
        Me.CmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.CmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtRejectiinRemark = New DevExpress.XtraEditors.TextEdit()
        CType(Me.lerejectreason.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRejectiinRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lerejectreason
        '
        Me.lerejectreason.Location = New System.Drawing.Point(118, 9)
        Me.lerejectreason.Name = "lerejectreason"
        Me.lerejectreason.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lerejectreason.Properties.NullText = ""
        Me.lerejectreason.Size = New System.Drawing.Size(304, 20)
        Me.lerejectreason.TabIndex = 46
        '
        'lblrejectreason
        '
        Me.lblrejectreason.Location = New System.Drawing.Point(12, 12)
        Me.lblrejectreason.Name = "lblrejectreason"
        Me.lblrejectreason.Size = New System.Drawing.Size(84, 13)
        Me.lblrejectreason.TabIndex = 45
        Me.lblrejectreason.Text = "Reject Reason"
        '
        'CmdExit
        '
        Me.CmdExit.ImageOptions.Image = CType(resources.GetObject("CmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdExit.Location = New System.Drawing.Point(216, 76)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(75, 30)
        Me.CmdExit.TabIndex = 51
        Me.CmdExit.Text = "Exit"
        '
        'CmdSave
        '
        Me.CmdSave.ImageOptions.Image = CType(resources.GetObject("CmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(118, 76)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(75, 30)
        Me.CmdSave.TabIndex = 50
        Me.CmdSave.Text = "Save"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 44)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(84, 13)
        Me.LabelControl1.TabIndex = 49
        Me.LabelControl1.Text = "Reject Remark"
        '
        'ctxtRejectiinRemark
        '
        Me.ctxtRejectiinRemark.Location = New System.Drawing.Point(118, 41)
        Me.ctxtRejectiinRemark.Name = "ctxtRejectiinRemark"
        Me.ctxtRejectiinRemark.Size = New System.Drawing.Size(304, 20)
        Me.ctxtRejectiinRemark.TabIndex = 48
        '
        'frmEkycrejection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 118)
        Me.Controls.Add(Me.CmdExit)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.ctxtRejectiinRemark)
        Me.Controls.Add(Me.lerejectreason)
        Me.Controls.Add(Me.lblrejectreason)
        Me.Name = "frmEkycrejection"
        Me.Text = "frmEkycrejection"
        CType(Me.lerejectreason.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRejectiinRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lerejectreason As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblrejectreason As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtRejectiinRemark As DevExpress.XtraEditors.TextEdit
End Class
