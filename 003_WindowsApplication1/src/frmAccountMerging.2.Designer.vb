<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountMerging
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountMerging))
        Me.ctxtpannumber = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdrefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grConAccMerging = New DevExpress.XtraGrid.GridControl()
        Me.grVwAccMerging = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdsave = New DevExpress.XtraEditors.SimpleButton()
        Me.ctxtnewaccount = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtoldaccount = New DevExpress.XtraEditors.TextEdit()
        Me.lefirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblfirm = New DevExpress.XtraEditors.LabelControl()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.CboReport = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tbPageAccMerging = New DevExpress.XtraTab.XtraTabPage()
        Me.tbPageAccSpliting = New DevExpress.XtraTab.XtraTabPage()
        Me.grConAccSpliting = New DevExpress.XtraGrid.GridControl()
        Me.grVwAccSpliting = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.ctxtpannumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConAccMerging, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAccMerging, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtnewaccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtoldaccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CboReport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tbPageAccMerging.SuspendLayout()
        Me.tbPageAccSpliting.SuspendLayout()
        CType(Me.grConAccSpliting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAccSpliting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ctxtpannumber
        '
        Me.ctxtpannumber.Location = New System.Drawing.Point(598, 16)
        Me.ctxtpannumber.Name = "ctxtpannumber"
        Me.ctxtpannumber.Size = New System.Drawing.Size(128, 20)
        Me.ctxtpannumber.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(526, 20)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "PAN Number"
        '
        'cmdrefresh
        '
        Me.cmdrefresh.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cmdrefresh.Appearance.Options.UseFont = True
        Me.cmdrefresh.ImageOptions.ImageIndex = 0
        Me.cmdrefresh.ImageOptions.ImageList = Me.ImageCollectionNew
        Me.cmdrefresh.Location = New System.Drawing.Point(741, 4)
        Me.cmdrefresh.Name = "cmdrefresh"
        Me.cmdrefresh.Size = New System.Drawing.Size(40, 35)
        Me.cmdrefresh.TabIndex = 2
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("refresh_32x32.png", "images/actions/refresh_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_32x32.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "refresh_32x32.png")
        Me.ImageCollectionNew.InsertGalleryImage("saveall_32x32.png", "images/save/saveall_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/save/saveall_32x32.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "saveall_32x32.png")
        Me.ImageCollectionNew.InsertGalleryImage("cancel_32x32.png", "images/actions/cancel_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/cancel_32x32.png"), 2)
        Me.ImageCollectionNew.Images.SetKeyName(2, "cancel_32x32.png")
        '
        'grConAccMerging
        '
        Me.grConAccMerging.Location = New System.Drawing.Point(5, 3)
        Me.grConAccMerging.MainView = Me.grVwAccMerging
        Me.grConAccMerging.Name = "grConAccMerging"
        Me.grConAccMerging.Size = New System.Drawing.Size(853, 233)
        Me.grConAccMerging.TabIndex = 3
        Me.grConAccMerging.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAccMerging})
        '
        'grVwAccMerging
        '
        Me.grVwAccMerging.GridControl = Me.grConAccMerging
        Me.grVwAccMerging.Name = "grVwAccMerging"
        Me.grVwAccMerging.OptionsView.ShowGroupPanel = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(292, 249)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(101, 14)
        Me.LabelControl2.TabIndex = 4
        Me.LabelControl2.Text = "Account Merge With"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(26, 249)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(89, 14)
        Me.LabelControl3.TabIndex = 5
        Me.LabelControl3.Text = "CLOSE ACCOUNT"
        '
        'cmdsave
        '
        Me.cmdsave.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cmdsave.Appearance.Options.UseFont = True
        Me.cmdsave.ImageOptions.ImageIndex = 1
        Me.cmdsave.ImageOptions.ImageList = Me.ImageCollectionNew
        Me.cmdsave.Location = New System.Drawing.Point(787, 5)
        Me.cmdsave.Name = "cmdsave"
        Me.cmdsave.Size = New System.Drawing.Size(40, 34)
        Me.cmdsave.TabIndex = 6
        '
        'ctxtnewaccount
        '
        Me.ctxtnewaccount.Location = New System.Drawing.Point(408, 245)
        Me.ctxtnewaccount.Name = "ctxtnewaccount"
        Me.ctxtnewaccount.Size = New System.Drawing.Size(130, 20)
        Me.ctxtnewaccount.TabIndex = 7
        '
        'ctxtoldaccount
        '
        Me.ctxtoldaccount.Location = New System.Drawing.Point(124, 246)
        Me.ctxtoldaccount.Name = "ctxtoldaccount"
        Me.ctxtoldaccount.Size = New System.Drawing.Size(130, 20)
        Me.ctxtoldaccount.TabIndex = 8
        '
        'lefirm
        '
        Me.lefirm.Location = New System.Drawing.Point(67, 13)
        Me.lefirm.Name = "lefirm"
        Me.lefirm.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lefirm.Properties.Appearance.Options.UseFont = True
        Me.lefirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefirm.Properties.NullText = ""
        Me.lefirm.Size = New System.Drawing.Size(208, 22)
        Me.lefirm.TabIndex = 15
        '
        'lblfirm
        '
        Me.lblfirm.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfirm.Appearance.Options.UseFont = True
        Me.lblfirm.Location = New System.Drawing.Point(7, 18)
        Me.lblfirm.Name = "lblfirm"
        Me.lblfirm.Size = New System.Drawing.Size(53, 14)
        Me.lblfirm.TabIndex = 16
        Me.lblfirm.Text = "Firm Name"
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.ImageOptions.ImageIndex = 2
        Me.cmdExit.ImageOptions.ImageList = Me.ImageCollectionNew
        Me.cmdExit.Location = New System.Drawing.Point(833, 5)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(41, 34)
        Me.cmdExit.TabIndex = 17
        '
        'CboReport
        '
        Me.CboReport.EditValue = ""
        Me.CboReport.Location = New System.Drawing.Point(332, 15)
        Me.CboReport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CboReport.Name = "CboReport"
        Me.CboReport.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboReport.Properties.Appearance.Options.UseFont = True
        Me.CboReport.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboReport.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CboReport.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CboReport.Size = New System.Drawing.Size(183, 22)
        Me.CboReport.TabIndex = 24
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(284, 17)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(35, 14)
        Me.LabelControl4.TabIndex = 25
        Me.LabelControl4.Text = "Option"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(5, 7)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tbPageAccMerging
        Me.XtraTabControl1.Size = New System.Drawing.Size(868, 304)
        Me.XtraTabControl1.TabIndex = 26
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbPageAccMerging, Me.tbPageAccSpliting})
        '
        'tbPageAccMerging
        '
        Me.tbPageAccMerging.Controls.Add(Me.grConAccMerging)
        Me.tbPageAccMerging.Controls.Add(Me.LabelControl3)
        Me.tbPageAccMerging.Controls.Add(Me.LabelControl2)
        Me.tbPageAccMerging.Controls.Add(Me.ctxtnewaccount)
        Me.tbPageAccMerging.Controls.Add(Me.ctxtoldaccount)
        Me.tbPageAccMerging.Name = "tbPageAccMerging"
        Me.tbPageAccMerging.Size = New System.Drawing.Size(862, 276)
        Me.tbPageAccMerging.Text = "Account Merging"
        '
        'tbPageAccSpliting
        '
        Me.tbPageAccSpliting.Controls.Add(Me.grConAccSpliting)
        Me.tbPageAccSpliting.Name = "tbPageAccSpliting"
        Me.tbPageAccSpliting.Size = New System.Drawing.Size(862, 276)
        Me.tbPageAccSpliting.Text = "Account Spliting"
        '
        'grConAccSpliting
        '
        Me.grConAccSpliting.Location = New System.Drawing.Point(4, 5)
        Me.grConAccSpliting.MainView = Me.grVwAccSpliting
        Me.grConAccSpliting.Name = "grConAccSpliting"
        Me.grConAccSpliting.Size = New System.Drawing.Size(853, 267)
        Me.grConAccSpliting.TabIndex = 4
        Me.grConAccSpliting.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAccSpliting})
        '
        'grVwAccSpliting
        '
        Me.grVwAccSpliting.GridControl = Me.grConAccSpliting
        Me.grVwAccSpliting.Name = "grVwAccSpliting"
        Me.grVwAccSpliting.OptionsView.ShowGroupPanel = False
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.XtraTabControl1)
        Me.PanelControl1.Location = New System.Drawing.Point(1, 46)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(877, 315)
        Me.PanelControl1.TabIndex = 27
        '
        'frmAccountMerging
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(876, 362)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.CboReport)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.lblfirm)
        Me.Controls.Add(Me.lefirm)
        Me.Controls.Add(Me.cmdsave)
        Me.Controls.Add(Me.cmdrefresh)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.ctxtpannumber)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAccountMerging"
        Me.Text = "frmAccountMerging"
        CType(Me.ctxtpannumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConAccMerging, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAccMerging, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtnewaccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtoldaccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CboReport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tbPageAccMerging.ResumeLayout(False)
        Me.tbPageAccMerging.PerformLayout()
        Me.tbPageAccSpliting.ResumeLayout(False)
        CType(Me.grConAccSpliting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAccSpliting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ctxtpannumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdrefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grConAccMerging As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAccMerging As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grVwClientList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdsave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtnewaccount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtoldaccount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lefirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblfirm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CboReport As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbPageAccMerging As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbPageAccSpliting As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConAccSpliting As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAccSpliting As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
End Class
