<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RadialMenuEditor
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
        RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        GridControl1 = New DevExpress.XtraGrid.GridControl()
        LayoutView1 = New DevExpress.XtraGrid.Views.Layout.LayoutView()
        LayoutViewCard1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewCard()
        LayoutViewColumn1 = New DevExpress.XtraGrid.Columns.LayoutViewColumn()
        layoutViewField_LayoutViewColumn1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewField()
        RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        CType(RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutViewCard1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(layoutViewField_LayoutViewColumn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' RibbonControl
        ' 
        RibbonControl.ExpandCollapseItem.Id = 0
        RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {RibbonControl.ExpandCollapseItem})
        RibbonControl.Location = New Point(0, 0)
        RibbonControl.MaxItemId = 1
        RibbonControl.Name = "RibbonControl"
        RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {RibbonPage1})
        RibbonControl.Size = New Size(645, 155)
        RibbonControl.StatusBar = RibbonStatusBar
        ' 
        ' RibbonPage1
        ' 
        RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {RibbonPageGroup1})
        RibbonPage1.Name = "RibbonPage1"
        RibbonPage1.Text = "RibbonPage1"
        ' 
        ' RibbonPageGroup1
        ' 
        RibbonPageGroup1.Name = "RibbonPageGroup1"
        RibbonPageGroup1.Text = "RibbonPageGroup1"
        ' 
        ' RibbonStatusBar
        ' 
        RibbonStatusBar.Location = New Point(0, 447)
        RibbonStatusBar.Name = "RibbonStatusBar"
        RibbonStatusBar.Ribbon = RibbonControl
        RibbonStatusBar.Size = New Size(645, 31)
        ' 
        ' GridControl1
        ' 
        GridControl1.Dock = DockStyle.Top
        GridControl1.Location = New Point(0, 155)
        GridControl1.MainView = LayoutView1
        GridControl1.MenuManager = RibbonControl
        GridControl1.Name = "GridControl1"
        GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemPictureEdit1})
        GridControl1.Size = New Size(645, 222)
        GridControl1.TabIndex = 2
        GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {LayoutView1})
        ' 
        ' LayoutView1
        ' 
        LayoutView1.CardMinSize = New Size(270, 178)
        LayoutView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.LayoutViewColumn() {LayoutViewColumn1})
        LayoutView1.GridControl = GridControl1
        LayoutView1.Name = "LayoutView1"
        LayoutView1.OptionsItemText.AlignMode = DevExpress.XtraGrid.Views.Layout.FieldTextAlignMode.AutoSize
        LayoutView1.OptionsItemText.TextToControlDistance = 15
        LayoutView1.OptionsView.ShowHeaderPanel = False
        LayoutView1.OptionsView.ViewMode = DevExpress.XtraGrid.Views.Layout.LayoutViewMode.Carousel
        LayoutView1.TemplateCard = LayoutViewCard1
        ' 
        ' LayoutViewCard1
        ' 
        LayoutViewCard1.CustomizationFormText = "TemplateCard"
        LayoutViewCard1.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        LayoutViewCard1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {layoutViewField_LayoutViewColumn1})
        LayoutViewCard1.Name = "LayoutViewCard1"
        LayoutViewCard1.OptionsItemText.TextToControlDistance = 15
        LayoutViewCard1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        LayoutViewCard1.Text = "TemplateCard"
        ' 
        ' LayoutViewColumn1
        ' 
        LayoutViewColumn1.Caption = "Pic_Name"
        LayoutViewColumn1.ColumnEdit = RepositoryItemPictureEdit1
        LayoutViewColumn1.LayoutViewField = layoutViewField_LayoutViewColumn1
        LayoutViewColumn1.Name = "Pic_Name"
        ' 
        ' layoutViewField_LayoutViewColumn1
        ' 
        layoutViewField_LayoutViewColumn1.EditorPreferredWidth = 10
        layoutViewField_LayoutViewColumn1.Location = New Point(0, 0)
        layoutViewField_LayoutViewColumn1.Name = "layoutViewField_LayoutViewColumn1"
        layoutViewField_LayoutViewColumn1.Size = New Size(268, 154)
        layoutViewField_LayoutViewColumn1.TextSize = New Size(0, 20)
        layoutViewField_LayoutViewColumn1.TextToControlDistance = 15
        ' 
        ' RepositoryItemPictureEdit1
        ' 
        RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        ' 
        ' RadialMenuEditor
        ' 
        AutoScaleDimensions = New SizeF(7F, 16F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New Size(645, 478)
        Controls.Add(GridControl1)
        Controls.Add(RibbonStatusBar)
        Controls.Add(RibbonControl)
        Name = "RadialMenuEditor"
        Ribbon = RibbonControl
        StatusBar = RibbonStatusBar
        Text = "RadialMenuEditor"
        CType(RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutViewCard1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(layoutViewField_LayoutViewColumn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents LayoutView1 As DevExpress.XtraGrid.Views.Layout.LayoutView
    Friend WithEvents LayoutViewColumn1 As DevExpress.XtraGrid.Columns.LayoutViewColumn
    Friend WithEvents RepositoryItemPictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents layoutViewField_LayoutViewColumn1 As DevExpress.XtraGrid.Views.Layout.LayoutViewField
    Friend WithEvents LayoutViewCard1 As DevExpress.XtraGrid.Views.Layout.LayoutViewCard
End Class
