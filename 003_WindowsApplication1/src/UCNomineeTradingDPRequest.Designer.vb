Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCNomineeTradingDPRequest
    Inherits WindowsApplication1.UCRequestModuleBase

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
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.UcNomineeRequest1 = New WindowsApplication1.UCNomineeRequest()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.UcNomineeRequest2 = New WindowsApplication1.UCNomineeRequest()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        Me.XtraTabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(619, 532)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabPage1.Appearance.Header.Options.UseFont = True
        Me.XtraTabPage1.Controls.Add(Me.UcNomineeRequest1)
        Me.XtraTabPage1.Image = Global.WindowsApplication1.My.Resources.Resources.publicfix_16x16
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(613, 501)
        Me.XtraTabPage1.Text = "Demat Account"
        '
        'UcNomineeRequest1
        '
        Me.UcNomineeRequest1.AccountType = WindowsApplication1.UCRequestModuleBase.AccountType.Dp
        Me.UcNomineeRequest1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcNomineeRequest1.Location = New System.Drawing.Point(0, 0)
        Me.UcNomineeRequest1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.UcNomineeRequest1.Name = "UcNomineeRequest1"
        Me.UcNomineeRequest1.Size = New System.Drawing.Size(613, 501)
        Me.UcNomineeRequest1.TabIndex = 0
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabPage2.Appearance.Header.Options.UseFont = True
        Me.XtraTabPage2.Controls.Add(Me.UcNomineeRequest2)
        Me.XtraTabPage2.Image = Global.WindowsApplication1.My.Resources.Resources.currency_16x16
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(613, 501)
        Me.XtraTabPage2.Text = "Trading Account"
        '
        'UcNomineeRequest2
        '
        Me.UcNomineeRequest2.AccountType = WindowsApplication1.UCRequestModuleBase.AccountType.Trading
        Me.UcNomineeRequest2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcNomineeRequest2.Location = New System.Drawing.Point(0, 0)
        Me.UcNomineeRequest2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.UcNomineeRequest2.Name = "UcNomineeRequest2"
        Me.UcNomineeRequest2.Size = New System.Drawing.Size(613, 501)
        Me.UcNomineeRequest2.TabIndex = 0
        '
        'UCNomineeTradingDPRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Name = "UCNomineeTradingDPRequest"
        Me.Size = New System.Drawing.Size(619, 532)
        Me.Controls.SetChildIndex(Me.XtraTabControl1, 0)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents UcNomineeRequest1 As WindowsApplication1.UCNomineeRequest
    Friend WithEvents UcNomineeRequest2 As WindowsApplication1.UCNomineeRequest
End Class
