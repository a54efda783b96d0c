<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessStatus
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
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.ctxtPercError = New DevExpress.XtraEditors.TextEdit()
        Me.stcTextcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtErrorRec = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPercCorrect = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCorrectRec = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPercComple = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRecOver = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtTotalRec = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.stcLabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PgBarProcess = New DevExpress.XtraEditors.ProgressBarControl()
        Me.tmProcess = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ctxtPercError.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtErrorRec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPercCorrect.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCorrectRec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPercComple.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRecOver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTotalRec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PgBarProcess.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.ctxtPercError)
        Me.PanelControl1.Controls.Add(Me.ctxtErrorRec)
        Me.PanelControl1.Controls.Add(Me.ctxtPercCorrect)
        Me.PanelControl1.Controls.Add(Me.ctxtCorrectRec)
        Me.PanelControl1.Controls.Add(Me.ctxtPercComple)
        Me.PanelControl1.Controls.Add(Me.ctxtRecOver)
        Me.PanelControl1.Controls.Add(Me.ctxtTotalRec)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.LabelControl5)
        Me.PanelControl1.Controls.Add(Me.LabelControl4)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Location = New System.Drawing.Point(11, 8)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(283, 220)
        Me.PanelControl1.TabIndex = 0
        '
        'ctxtPercError
        '
        Me.ctxtPercError.Enabled = False
        Me.ctxtPercError.Location = New System.Drawing.Point(148, 179)
        Me.ctxtPercError.Name = "ctxtPercError"
        Me.ctxtPercError.Properties.Mask.EditMask = "n2"
        Me.ctxtPercError.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPercError.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPercError.Size = New System.Drawing.Size(120, 24)
        Me.ctxtPercError.StyleController = Me.stcTextcontroller
        Me.ctxtPercError.TabIndex = 13
        '
        'stcTextcontroller
        '
        Me.stcTextcontroller.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.Appearance.Options.UseBackColor = True
        Me.stcTextcontroller.Appearance.Options.UseFont = True
        Me.stcTextcontroller.Appearance.Options.UseForeColor = True
        Me.stcTextcontroller.Appearance.Options.UseTextOptions = True
        Me.stcTextcontroller.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.stcTextcontroller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtErrorRec
        '
        Me.ctxtErrorRec.Enabled = False
        Me.ctxtErrorRec.Location = New System.Drawing.Point(148, 151)
        Me.ctxtErrorRec.Name = "ctxtErrorRec"
        Me.ctxtErrorRec.Size = New System.Drawing.Size(120, 24)
        Me.ctxtErrorRec.StyleController = Me.stcTextcontroller
        Me.ctxtErrorRec.TabIndex = 12
        '
        'ctxtPercCorrect
        '
        Me.ctxtPercCorrect.Enabled = False
        Me.ctxtPercCorrect.Location = New System.Drawing.Point(148, 123)
        Me.ctxtPercCorrect.Name = "ctxtPercCorrect"
        Me.ctxtPercCorrect.Properties.Mask.EditMask = "n2"
        Me.ctxtPercCorrect.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPercCorrect.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPercCorrect.Size = New System.Drawing.Size(120, 24)
        Me.ctxtPercCorrect.StyleController = Me.stcTextcontroller
        Me.ctxtPercCorrect.TabIndex = 11
        '
        'ctxtCorrectRec
        '
        Me.ctxtCorrectRec.Enabled = False
        Me.ctxtCorrectRec.Location = New System.Drawing.Point(148, 95)
        Me.ctxtCorrectRec.Name = "ctxtCorrectRec"
        Me.ctxtCorrectRec.Size = New System.Drawing.Size(120, 24)
        Me.ctxtCorrectRec.StyleController = Me.stcTextcontroller
        Me.ctxtCorrectRec.TabIndex = 10
        '
        'ctxtPercComple
        '
        Me.ctxtPercComple.Enabled = False
        Me.ctxtPercComple.Location = New System.Drawing.Point(148, 67)
        Me.ctxtPercComple.Name = "ctxtPercComple"
        Me.ctxtPercComple.Properties.Mask.EditMask = "n2"
        Me.ctxtPercComple.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPercComple.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPercComple.Size = New System.Drawing.Size(120, 24)
        Me.ctxtPercComple.StyleController = Me.stcTextcontroller
        Me.ctxtPercComple.TabIndex = 9
        '
        'ctxtRecOver
        '
        Me.ctxtRecOver.Enabled = False
        Me.ctxtRecOver.Location = New System.Drawing.Point(148, 39)
        Me.ctxtRecOver.Name = "ctxtRecOver"
        Me.ctxtRecOver.Size = New System.Drawing.Size(120, 24)
        Me.ctxtRecOver.StyleController = Me.stcTextcontroller
        Me.ctxtRecOver.TabIndex = 8
        '
        'ctxtTotalRec
        '
        Me.ctxtTotalRec.Enabled = False
        Me.ctxtTotalRec.Location = New System.Drawing.Point(148, 12)
        Me.ctxtTotalRec.Name = "ctxtTotalRec"
        Me.ctxtTotalRec.Size = New System.Drawing.Size(120, 24)
        Me.ctxtTotalRec.StyleController = Me.stcTextcontroller
        Me.ctxtTotalRec.TabIndex = 7
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(19, 182)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(50, 18)
        Me.LabelControl7.StyleController = Me.stcLabelcontroller
        Me.LabelControl7.TabIndex = 6
        Me.LabelControl7.Text = "% Error:"
        '
        'stcLabelcontroller
        '
        Me.stcLabelcontroller.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.Appearance.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceReadOnly.Options.UseFont = True
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(19, 154)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(88, 18)
        Me.LabelControl6.StyleController = Me.stcLabelcontroller
        Me.LabelControl6.TabIndex = 5
        Me.LabelControl6.Text = "Error Record :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(19, 126)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(66, 18)
        Me.LabelControl5.StyleController = Me.stcLabelcontroller
        Me.LabelControl5.TabIndex = 4
        Me.LabelControl5.Text = "% Correct:"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(19, 98)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(104, 18)
        Me.LabelControl4.StyleController = Me.stcLabelcontroller
        Me.LabelControl4.TabIndex = 3
        Me.LabelControl4.Text = "Correct Record :"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(19, 70)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(91, 18)
        Me.LabelControl3.StyleController = Me.stcLabelcontroller
        Me.LabelControl3.TabIndex = 2
        Me.LabelControl3.Text = "% Complete :"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(19, 42)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(86, 18)
        Me.LabelControl2.StyleController = Me.stcLabelcontroller
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Rec Over     :"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(19, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(88, 18)
        Me.LabelControl1.StyleController = Me.stcLabelcontroller
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Total Record :"
        '
        'PgBarProcess
        '
        Me.PgBarProcess.Location = New System.Drawing.Point(11, 236)
        Me.PgBarProcess.Name = "PgBarProcess"
        Me.PgBarProcess.Properties.Appearance.BackColor = System.Drawing.Color.LawnGreen
        Me.PgBarProcess.Properties.AppearanceFocused.BackColor = System.Drawing.Color.LawnGreen
        Me.PgBarProcess.Properties.EndColor = System.Drawing.Color.LawnGreen
        Me.PgBarProcess.Properties.Maximum = 300
        Me.PgBarProcess.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
        Me.PgBarProcess.Properties.StartColor = System.Drawing.Color.LawnGreen
        Me.PgBarProcess.Properties.Step = 1
        Me.PgBarProcess.Size = New System.Drawing.Size(283, 30)
        Me.PgBarProcess.TabIndex = 1
        '
        'tmProcess
        '
        Me.tmProcess.Interval = 5
        '
        'frmProcessStatus
        '
        Me.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(306, 281)
        Me.Controls.Add(Me.PgBarProcess)
        Me.Controls.Add(Me.PanelControl1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(324, 326)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(312, 309)
        Me.Name = "frmProcessStatus"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Process Status"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.ctxtPercError.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtErrorRec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPercCorrect.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCorrectRec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPercComple.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRecOver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtTotalRec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PgBarProcess.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PgBarProcess As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents ctxtTotalRec As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stcLabelcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stcTextcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents ctxtPercError As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtErrorRec As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPercCorrect As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrectRec As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPercComple As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtRecOver As DevExpress.XtraEditors.TextEdit
    Friend WithEvents tmProcess As System.Windows.Forms.Timer
End Class
