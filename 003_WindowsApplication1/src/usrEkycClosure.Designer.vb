<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrEkycClosure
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
        Me.ctxtldcode = New DevExpress.XtraEditors.TextEdit()
        Me.chkNsdlHoldingFlag = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCDSLHoldingflag = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtcdslboid = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNsdlBoid = New DevExpress.XtraEditors.TextEdit()
        Me.chkTradeAcClose = New DevExpress.XtraEditors.CheckEdit()
        Me.chkNSDLAcClose = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCDSLAcClose = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNsdlHoldingFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCDSLHoldingflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslboid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNsdlBoid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTradeAcClose.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNSDLAcClose.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCDSLAcClose.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.ctxtldcode)
        Me.GroupControl1.Controls.Add(Me.chkNsdlHoldingFlag)
        Me.GroupControl1.Controls.Add(Me.chkCDSLHoldingflag)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.ctxtcdslboid)
        Me.GroupControl1.Controls.Add(Me.ctxtNsdlBoid)
        Me.GroupControl1.Controls.Add(Me.chkTradeAcClose)
        Me.GroupControl1.Controls.Add(Me.chkNSDLAcClose)
        Me.GroupControl1.Controls.Add(Me.chkCDSLAcClose)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(488, 186)
        Me.GroupControl1.TabIndex = 4
        Me.GroupControl1.Text = "Account CloseDown"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(212, 33)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(51, 16)
        Me.LabelControl3.StyleController = Me.StyleController1
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "LD Code"
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'ctxtldcode
        '
        Me.ctxtldcode.Location = New System.Drawing.Point(295, 30)
        Me.ctxtldcode.Name = "ctxtldcode"
        Me.ctxtldcode.Properties.ReadOnly = True
        Me.ctxtldcode.Size = New System.Drawing.Size(155, 20)
        Me.ctxtldcode.TabIndex = 9
        '
        'chkNsdlHoldingFlag
        '
        Me.chkNsdlHoldingFlag.Location = New System.Drawing.Point(13, 130)
        Me.chkNsdlHoldingFlag.Name = "chkNsdlHoldingFlag"
        Me.chkNsdlHoldingFlag.Properties.Caption = "Nsdl Holding Flag"
        Me.chkNsdlHoldingFlag.Properties.ReadOnly = True
        Me.chkNsdlHoldingFlag.Size = New System.Drawing.Size(141, 20)
        Me.chkNsdlHoldingFlag.StyleController = Me.StyleController1
        Me.chkNsdlHoldingFlag.TabIndex = 8
        '
        'chkCDSLHoldingflag
        '
        Me.chkCDSLHoldingflag.Location = New System.Drawing.Point(13, 164)
        Me.chkCDSLHoldingflag.Name = "chkCDSLHoldingflag"
        Me.chkCDSLHoldingflag.Properties.Caption = "Cdsl Holding Flag"
        Me.chkCDSLHoldingflag.Properties.ReadOnly = True
        Me.chkCDSLHoldingflag.Size = New System.Drawing.Size(141, 20)
        Me.chkCDSLHoldingflag.StyleController = Me.StyleController1
        Me.chkCDSLHoldingflag.TabIndex = 7
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(212, 97)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl2.StyleController = Me.StyleController1
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Cdsl Boid "
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(212, 65)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(72, 16)
        Me.LabelControl1.StyleController = Me.StyleController1
        Me.LabelControl1.TabIndex = 5
        Me.LabelControl1.Text = "Nsdl. Boid "
        '
        'ctxtcdslboid
        '
        Me.ctxtcdslboid.Location = New System.Drawing.Point(295, 96)
        Me.ctxtcdslboid.Name = "ctxtcdslboid"
        Me.ctxtcdslboid.Properties.ReadOnly = True
        Me.ctxtcdslboid.Size = New System.Drawing.Size(155, 20)
        Me.ctxtcdslboid.TabIndex = 4
        '
        'ctxtNsdlBoid
        '
        Me.ctxtNsdlBoid.Location = New System.Drawing.Point(295, 63)
        Me.ctxtNsdlBoid.Name = "ctxtNsdlBoid"
        Me.ctxtNsdlBoid.Properties.ReadOnly = True
        Me.ctxtNsdlBoid.Size = New System.Drawing.Size(155, 20)
        Me.ctxtNsdlBoid.TabIndex = 3
        '
        'chkTradeAcClose
        '
        Me.chkTradeAcClose.Location = New System.Drawing.Point(13, 30)
        Me.chkTradeAcClose.Name = "chkTradeAcClose"
        Me.chkTradeAcClose.Properties.Caption = "Trading A/c Closed"
        Me.chkTradeAcClose.Properties.ReadOnly = True
        Me.chkTradeAcClose.Size = New System.Drawing.Size(75, 20)
        Me.chkTradeAcClose.StyleController = Me.StyleController1
        Me.chkTradeAcClose.TabIndex = 0
        '
        'chkNSDLAcClose
        '
        Me.chkNSDLAcClose.Location = New System.Drawing.Point(13, 62)
        Me.chkNSDLAcClose.Name = "chkNSDLAcClose"
        Me.chkNSDLAcClose.Properties.Caption = "NSDL A/c Closed"
        Me.chkNSDLAcClose.Properties.ReadOnly = True
        Me.chkNSDLAcClose.Size = New System.Drawing.Size(75, 20)
        Me.chkNSDLAcClose.StyleController = Me.StyleController1
        Me.chkNSDLAcClose.TabIndex = 1
        '
        'chkCDSLAcClose
        '
        Me.chkCDSLAcClose.Location = New System.Drawing.Point(13, 95)
        Me.chkCDSLAcClose.Name = "chkCDSLAcClose"
        Me.chkCDSLAcClose.Properties.Caption = "CDSL A/c Closed"
        Me.chkCDSLAcClose.Properties.ReadOnly = True
        Me.chkCDSLAcClose.Size = New System.Drawing.Size(75, 20)
        Me.chkCDSLAcClose.StyleController = Me.StyleController1
        Me.chkCDSLAcClose.TabIndex = 2
        '
        'usrEkycClosure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrEkycClosure"
        Me.Size = New System.Drawing.Size(488, 186)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNsdlHoldingFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCDSLHoldingflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslboid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNsdlBoid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTradeAcClose.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNSDLAcClose.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCDSLAcClose.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkNsdlHoldingFlag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCDSLHoldingflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtcdslboid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNsdlBoid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkTradeAcClose As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNSDLAcClose As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCDSLAcClose As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController

End Class
