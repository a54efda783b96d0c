Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDpChanging
    Inherits DevExpress.XtraSplashScreen.SplashScreen

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.DpNavCtrl = New DevExpress.XtraNavBar.NavBarControl()
        Me.CDSLNavGrp = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.CmdCDSL = New DevExpress.XtraEditors.SimpleButton()
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.CmdLD = New DevExpress.XtraEditors.SimpleButton()
        Me.NavBarGroupControlContainer3 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.CmdNSDL = New DevExpress.XtraEditors.SimpleButton()
        Me.LdNavGrp = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NSDLNavGrp = New DevExpress.XtraNavBar.NavBarGroup()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.DpNavCtrl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DpNavCtrl.SuspendLayout()
        Me.NavBarGroupControlContainer2.SuspendLayout()
        Me.NavBarGroupControlContainer1.SuspendLayout()
        Me.NavBarGroupControlContainer3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(11, 7)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(218, 25)
        Me.LabelControl1.TabIndex = 11
        Me.LabelControl1.Text = "Change Form Depository"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.DpNavCtrl)
        Me.PanelControl1.Location = New System.Drawing.Point(10, 35)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(401, 175)
        Me.PanelControl1.TabIndex = 12
        '
        'DpNavCtrl
        '
        Me.DpNavCtrl.ActiveGroup = Me.CDSLNavGrp
        Me.DpNavCtrl.Controls.Add(Me.NavBarGroupControlContainer1)
        Me.DpNavCtrl.Controls.Add(Me.NavBarGroupControlContainer2)
        Me.DpNavCtrl.Controls.Add(Me.NavBarGroupControlContainer3)
        Me.DpNavCtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DpNavCtrl.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DpNavCtrl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.LdNavGrp, Me.CDSLNavGrp, Me.NSDLNavGrp})
        Me.DpNavCtrl.Location = New System.Drawing.Point(2, 2)
        Me.DpNavCtrl.Name = "DpNavCtrl"
        Me.DpNavCtrl.OptionsNavPane.ExpandedWidth = 397
        Me.DpNavCtrl.Size = New System.Drawing.Size(397, 171)
        Me.DpNavCtrl.StoreDefaultPaintStyleName = True
        Me.DpNavCtrl.TabIndex = 0
        Me.DpNavCtrl.Text = "NavBarControl1"
        '
        'CDSLNavGrp
        '
        Me.CDSLNavGrp.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.CDSLNavGrp.Appearance.Options.UseFont = True
        Me.CDSLNavGrp.Caption = "CDSL ( Central Depository Services Limited )"
        Me.CDSLNavGrp.ControlContainer = Me.NavBarGroupControlContainer2
        Me.CDSLNavGrp.GroupClientHeight = 47
        Me.CDSLNavGrp.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.CDSLNavGrp.Name = "CDSLNavGrp"
        '
        'NavBarGroupControlContainer2
        '
        Me.NavBarGroupControlContainer2.Controls.Add(Me.CmdCDSL)
        Me.NavBarGroupControlContainer2.Name = "NavBarGroupControlContainer2"
        Me.NavBarGroupControlContainer2.Size = New System.Drawing.Size(397, 99)
        Me.NavBarGroupControlContainer2.TabIndex = 1
        '
        'CmdCDSL
        '
        Me.CmdCDSL.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.CmdCDSL.Appearance.Options.UseFont = True
        Me.CmdCDSL.Location = New System.Drawing.Point(96, 4)
        Me.CmdCDSL.Name = "CmdCDSL"
        Me.CmdCDSL.Size = New System.Drawing.Size(199, 34)
        Me.CmdCDSL.TabIndex = 2
        Me.CmdCDSL.Text = "O.K ( CTRL + D )"
        '
        'NavBarGroupControlContainer1
        '
        Me.NavBarGroupControlContainer1.Controls.Add(Me.CmdLD)
        Me.NavBarGroupControlContainer1.Name = "NavBarGroupControlContainer1"
        Me.NavBarGroupControlContainer1.Size = New System.Drawing.Size(389, 43)
        Me.NavBarGroupControlContainer1.TabIndex = 0
        '
        'CmdLD
        '
        Me.CmdLD.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.CmdLD.Appearance.Options.UseFont = True
        Me.CmdLD.Location = New System.Drawing.Point(96, 5)
        Me.CmdLD.Name = "CmdLD"
        Me.CmdLD.Size = New System.Drawing.Size(199, 34)
        Me.CmdLD.TabIndex = 1
        Me.CmdLD.Text = " O.K ( CTRL + L )"
        '
        'NavBarGroupControlContainer3
        '
        Me.NavBarGroupControlContainer3.Controls.Add(Me.CmdNSDL)
        Me.NavBarGroupControlContainer3.Name = "NavBarGroupControlContainer3"
        Me.NavBarGroupControlContainer3.Size = New System.Drawing.Size(389, 47)
        Me.NavBarGroupControlContainer3.TabIndex = 2
        '
        'CmdNSDL
        '
        Me.CmdNSDL.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.CmdNSDL.Appearance.Options.UseFont = True
        Me.CmdNSDL.Location = New System.Drawing.Point(96, 5)
        Me.CmdNSDL.Name = "CmdNSDL"
        Me.CmdNSDL.Size = New System.Drawing.Size(199, 34)
        Me.CmdNSDL.TabIndex = 3
        Me.CmdNSDL.Text = "O.K ( CTRL + Q )"
        '
        'LdNavGrp
        '
        Me.LdNavGrp.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.LdNavGrp.Appearance.Options.UseFont = True
        Me.LdNavGrp.Caption = "LD ( Lidha Didha )"
        Me.LdNavGrp.ControlContainer = Me.NavBarGroupControlContainer1
        Me.LdNavGrp.GroupClientHeight = 50
        Me.LdNavGrp.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.LdNavGrp.Name = "LdNavGrp"
        '
        'NSDLNavGrp
        '
        Me.NSDLNavGrp.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.NSDLNavGrp.Appearance.Options.UseFont = True
        Me.NSDLNavGrp.Caption = "NSDL ( National Securities Depository Limited )"
        Me.NSDLNavGrp.ControlContainer = Me.NavBarGroupControlContainer3
        Me.NSDLNavGrp.Expanded = True
        Me.NSDLNavGrp.GroupClientHeight = 54
        Me.NSDLNavGrp.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NSDLNavGrp.Name = "NSDLNavGrp"
        '
        'cmdClose
        '
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(367, 5)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(44, 25)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "X"
        '
        'FrmDpChanging
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 222)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmDpChanging"
        Me.Text = "Form1"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.DpNavCtrl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DpNavCtrl.ResumeLayout(False)
        Me.NavBarGroupControlContainer2.ResumeLayout(False)
        Me.NavBarGroupControlContainer1.ResumeLayout(False)
        Me.NavBarGroupControlContainer3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
