<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUCCConsentSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUCCConsentSetting))
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.btnUCCMismatch = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl77 = New DevExpress.XtraEditors.LabelControl()
        Me.leucctype = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.grconConsent = New DevExpress.XtraGrid.GridControl()
        Me.grvwConsent = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.chkSelectAL = New System.Windows.Forms.CheckBox()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.leucctype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconConsent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwConsent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Appearance.Options.UseFont = True
        Me.btnSave.ImageOptions.Image = CType(resources.GetObject("btnSave.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(18, 12)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 28)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save"
        Me.btnSave.ToolTip = "Save"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.btnUCCMismatch)
        Me.PanelControl1.Controls.Add(Me.LabelControl77)
        Me.PanelControl1.Controls.Add(Me.leucctype)
        Me.PanelControl1.Controls.Add(Me.btnExit)
        Me.PanelControl1.Controls.Add(Me.btnSave)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(497, 96)
        Me.PanelControl1.TabIndex = 3
        '
        'btnUCCMismatch
        '
        Me.btnUCCMismatch.Location = New System.Drawing.Point(180, 12)
        Me.btnUCCMismatch.Name = "btnUCCMismatch"
        Me.btnUCCMismatch.Size = New System.Drawing.Size(90, 28)
        Me.btnUCCMismatch.TabIndex = 11
        Me.btnUCCMismatch.Text = "View UCC Cat"
        '
        'LabelControl77
        '
        Me.LabelControl77.Location = New System.Drawing.Point(18, 63)
        Me.LabelControl77.Name = "LabelControl77"
        Me.LabelControl77.Size = New System.Drawing.Size(51, 13)
        Me.LabelControl77.TabIndex = 10
        Me.LabelControl77.Text = "Consent"
        '
        'leucctype
        '
        Me.leucctype.Location = New System.Drawing.Point(75, 60)
        Me.leucctype.Name = "leucctype"
        Me.leucctype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leucctype.Properties.NullText = ""
        Me.leucctype.Size = New System.Drawing.Size(144, 20)
        Me.leucctype.TabIndex = 9
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.ImageOptions.Image = CType(resources.GetObject("btnExit.ImageOptions.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(99, 12)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 28)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "E&xit"
        Me.btnExit.ToolTip = "Close"
        '
        'grconConsent
        '
        Me.grconConsent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconConsent.Location = New System.Drawing.Point(0, 96)
        Me.grconConsent.MainView = Me.grvwConsent
        Me.grconConsent.Name = "grconConsent"
        Me.grconConsent.Size = New System.Drawing.Size(497, 459)
        Me.grconConsent.TabIndex = 4
        Me.grconConsent.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwConsent})
        '
        'grvwConsent
        '
        Me.grvwConsent.ColumnPanelRowHeight = 40
        Me.grvwConsent.GridControl = Me.grconConsent
        Me.grvwConsent.Name = "grvwConsent"
        Me.grvwConsent.OptionsBehavior.Editable = False
        Me.grvwConsent.OptionsView.ShowAutoFilterRow = True
        Me.grvwConsent.OptionsView.ShowFooter = True
        Me.grvwConsent.OptionsView.ShowGroupedColumns = True
        Me.grvwConsent.OptionsView.ShowGroupPanel = False
        '
        'chkSelectAL
        '
        Me.chkSelectAL.AutoSize = True
        Me.chkSelectAL.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.chkSelectAL.Location = New System.Drawing.Point(406, 102)
        Me.chkSelectAL.Name = "chkSelectAL"
        Me.chkSelectAL.Size = New System.Drawing.Size(79, 19)
        Me.chkSelectAL.TabIndex = 22
        Me.chkSelectAL.Text = "Select All"
        Me.chkSelectAL.UseVisualStyleBackColor = True
        '
        'frmUCCConsentSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 555)
        Me.Controls.Add(Me.chkSelectAL)
        Me.Controls.Add(Me.grconConsent)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUCCConsentSetting"
        Me.Text = "UCC Consent Setting"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.leucctype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconConsent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwConsent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grconConsent As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwConsent As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl77 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leucctype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnUCCMismatch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkSelectAL As CheckBox
End Class
