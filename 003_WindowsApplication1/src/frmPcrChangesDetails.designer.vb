<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPcrChangesDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPcrChangesDetails))
        Me.grconpcrchangesdt = New DevExpress.XtraGrid.GridControl()
        Me.grvwpcrchangesdt = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.tabmain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagPCRChanges = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpagBank = New DevExpress.XtraTab.XtraTabPage()
        Me.GrconBankdetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwBankdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagDPdetails = New DevExpress.XtraTab.XtraTabPage()
        Me.grconDPdetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwDPdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tbpagSegment = New DevExpress.XtraTab.XtraTabPage()
        Me.grconSegment = New DevExpress.XtraGrid.GridControl()
        Me.grvwSegment = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.grconpcrchangesdt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwpcrchangesdt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmain.SuspendLayout()
        Me.tbpagPCRChanges.SuspendLayout()
        Me.tbpagBank.SuspendLayout()
        CType(Me.GrconBankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwBankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagDPdetails.SuspendLayout()
        CType(Me.grconDPdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwDPdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagSegment.SuspendLayout()
        CType(Me.grconSegment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSegment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grconpcrchangesdt
        '
        Me.grconpcrchangesdt.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.grconpcrchangesdt.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconpcrchangesdt.Location = New System.Drawing.Point(0, 0)
        Me.grconpcrchangesdt.MainView = Me.grvwpcrchangesdt
        Me.grconpcrchangesdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconpcrchangesdt.Name = "grconpcrchangesdt"
        Me.grconpcrchangesdt.Size = New System.Drawing.Size(872, 432)
        Me.grconpcrchangesdt.TabIndex = 1
        Me.grconpcrchangesdt.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwpcrchangesdt})
        '
        'grvwpcrchangesdt
        '
        Me.grvwpcrchangesdt.GridControl = Me.grconpcrchangesdt
        Me.grvwpcrchangesdt.Name = "grvwpcrchangesdt"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.tabmain)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(882, 464)
        Me.PanelControl1.TabIndex = 2
        '
        'tabmain
        '
        Me.tabmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabmain.Location = New System.Drawing.Point(2, 2)
        Me.tabmain.Name = "tabmain"
        Me.tabmain.SelectedTabPage = Me.tbpagPCRChanges
        Me.tabmain.Size = New System.Drawing.Size(878, 460)
        Me.tabmain.TabIndex = 2
        Me.tabmain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagPCRChanges, Me.tbpagBank, Me.tbpagDPdetails, Me.tbpagSegment})
        '
        'tbpagPCRChanges
        '
        Me.tbpagPCRChanges.Controls.Add(Me.grconpcrchangesdt)
        Me.tbpagPCRChanges.Name = "tbpagPCRChanges"
        Me.tbpagPCRChanges.Size = New System.Drawing.Size(872, 432)
        Me.tbpagPCRChanges.Text = "PCR Changes"
        '
        'tbpagBank
        '
        Me.tbpagBank.Controls.Add(Me.GrconBankdetails)
        Me.tbpagBank.Name = "tbpagBank"
        Me.tbpagBank.Size = New System.Drawing.Size(872, 432)
        Me.tbpagBank.Text = "Bank Changes"
        '
        'GrconBankdetails
        '
        Me.GrconBankdetails.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.GrconBankdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrconBankdetails.Location = New System.Drawing.Point(0, 0)
        Me.GrconBankdetails.MainView = Me.grvwBankdetails
        Me.GrconBankdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrconBankdetails.Name = "GrconBankdetails"
        Me.GrconBankdetails.Size = New System.Drawing.Size(872, 432)
        Me.GrconBankdetails.TabIndex = 3
        Me.GrconBankdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwBankdetails})
        '
        'grvwBankdetails
        '
        Me.grvwBankdetails.GridControl = Me.GrconBankdetails
        Me.grvwBankdetails.Name = "grvwBankdetails"
        '
        'tbpagDPdetails
        '
        Me.tbpagDPdetails.Controls.Add(Me.grconDPdetails)
        Me.tbpagDPdetails.Name = "tbpagDPdetails"
        Me.tbpagDPdetails.Size = New System.Drawing.Size(872, 432)
        Me.tbpagDPdetails.Text = "DP Details"
        '
        'grconDPdetails
        '
        Me.grconDPdetails.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.grconDPdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconDPdetails.Location = New System.Drawing.Point(0, 0)
        Me.grconDPdetails.MainView = Me.grvwDPdetails
        Me.grconDPdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconDPdetails.Name = "grconDPdetails"
        Me.grconDPdetails.Size = New System.Drawing.Size(872, 432)
        Me.grconDPdetails.TabIndex = 4
        Me.grconDPdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwDPdetails})
        '
        'grvwDPdetails
        '
        Me.grvwDPdetails.GridControl = Me.grconDPdetails
        Me.grvwDPdetails.Name = "grvwDPdetails"
        '
        'tbpagSegment
        '
        Me.tbpagSegment.Controls.Add(Me.grconSegment)
        Me.tbpagSegment.Name = "tbpagSegment"
        Me.tbpagSegment.Size = New System.Drawing.Size(872, 432)
        Me.tbpagSegment.Text = "Segment Details"
        '
        'grconSegment
        '
        Me.grconSegment.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.grconSegment.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconSegment.Location = New System.Drawing.Point(0, 0)
        Me.grconSegment.MainView = Me.grvwSegment
        Me.grconSegment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconSegment.Name = "grconSegment"
        Me.grconSegment.Size = New System.Drawing.Size(872, 432)
        Me.grconSegment.TabIndex = 5
        Me.grconSegment.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSegment})
        '
        'grvwSegment
        '
        Me.grvwSegment.GridControl = Me.grconSegment
        Me.grvwSegment.Name = "grvwSegment"
        '
        'frmPcrChangesDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(882, 464)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPcrChangesDetails"
        Me.Text = "PCR Changes Details"
        CType(Me.grconpcrchangesdt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwpcrchangesdt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmain.ResumeLayout(False)
        Me.tbpagPCRChanges.ResumeLayout(False)
        Me.tbpagBank.ResumeLayout(False)
        CType(Me.GrconBankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwBankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagDPdetails.ResumeLayout(False)
        CType(Me.grconDPdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwDPdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagSegment.ResumeLayout(False)
        CType(Me.grconSegment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSegment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grconpcrchangesdt As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwpcrchangesdt As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents tabmain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagPCRChanges As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagBank As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagDPdetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagSegment As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GrconBankdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwBankdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grconDPdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwDPdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grconSegment As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSegment As DevExpress.XtraGrid.Views.Grid.GridView
End Class
