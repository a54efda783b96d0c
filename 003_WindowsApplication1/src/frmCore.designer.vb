Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit
Imports System.ComponentModel
Imports CCMService.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCore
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCore))
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.mnuBarAutomate = New WindowsApplication1.UCMenuBar()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.itemStatusLbl = New DevExpress.XtraBars.BarStaticItem()
        Me.BarMdiChildrenListItem1 = New DevExpress.XtraBars.BarMdiChildrenListItem()
        Me.itemRowCntGrvAllData = New DevExpress.XtraBars.BarStaticItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop_Base = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom_Base = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft_Base = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight_Base = New DevExpress.XtraBars.BarDockControl()
        Me.RepositoryItemFontEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemFontEdit()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemPictureEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemMemoEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.grConAllData = New CcmLDMasterGrid()
        Me.grVWAllData = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MainPanel = New DevExpress.XtraEditors.PanelControl()
        Me.tmLblClear = New System.Windows.Forms.Timer(Me.components)
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVWAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'mnuBarAutomate
        '
        Me.mnuBarAutomate.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnuBarAutomate.Location = New System.Drawing.Point(0, 0)
        Me.mnuBarAutomate.Margin = New System.Windows.Forms.Padding(2, 2, 2, 0)
        Me.mnuBarAutomate.mnuParentFrm = Nothing
        Me.mnuBarAutomate.Name = "mnuBarAutomate"
        Me.mnuBarAutomate.Size = New System.Drawing.Size(760, 28)
        Me.mnuBarAutomate.TabIndex = 0
        Me.mnuBarAutomate.ValidForSave = False
        '
        'BarManager1
        '
        Me.BarManager1.AllowCustomization = False
        Me.BarManager1.AllowQuickCustomization = False
        Me.BarManager1.AllowShowToolbarsPopup = False
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop_Base)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom_Base)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft_Base)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight_Base)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.itemStatusLbl, Me.BarStaticItem1, Me.BarMdiChildrenListItem1, Me.itemRowCntGrvAllData, Me.BarButtonItem1})
        Me.BarManager1.MaxItemId = 13
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemFontEdit1, Me.RepositoryItemPictureEdit1, Me.RepositoryItemPictureEdit2, Me.RepositoryItemMemoEdit1})
        Me.BarManager1.ShowCloseButton = True
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar3
        '
        Me.Bar3.BarName = "Custom 3"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1, True), New DevExpress.XtraBars.LinkPersistInfo(Me.itemStatusLbl), New DevExpress.XtraBars.LinkPersistInfo(Me.BarMdiChildrenListItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.itemRowCntGrvAllData), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Custom 3"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Id = 3
        Me.BarStaticItem1.Name = "BarStaticItem1"
        '
        'itemStatusLbl
        '
        Me.itemStatusLbl.Id = 0
        Me.itemStatusLbl.ImageOptions.Image = CType(resources.GetObject("itemStatusLbl.ImageOptions.Image"), System.Drawing.Image)
        Me.itemStatusLbl.ImageOptions.LargeImage = CType(resources.GetObject("itemStatusLbl.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.itemStatusLbl.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemStatusLbl.ItemAppearance.Normal.Options.UseFont = True
        Me.itemStatusLbl.ItemAppearance.Normal.Options.UseTextOptions = True
        Me.itemStatusLbl.ItemAppearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.itemStatusLbl.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.itemStatusLbl.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.itemStatusLbl.ItemInMenuAppearance.Normal.Options.UseTextOptions = True
        Me.itemStatusLbl.ItemInMenuAppearance.Normal.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.itemStatusLbl.Name = "itemStatusLbl"
        Me.itemStatusLbl.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.itemStatusLbl.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarMdiChildrenListItem1
        '
        Me.BarMdiChildrenListItem1.Caption = "Window"
        Me.BarMdiChildrenListItem1.Id = 4
        Me.BarMdiChildrenListItem1.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.BarMdiChildrenListItem1.ItemAppearance.Normal.Options.UseFont = True
        Me.BarMdiChildrenListItem1.ItemInMenuAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.BarMdiChildrenListItem1.ItemInMenuAppearance.Normal.Options.UseFont = True
        Me.BarMdiChildrenListItem1.MenuAppearance.AppearanceMenu.Normal.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.BarMdiChildrenListItem1.MenuAppearance.AppearanceMenu.Normal.Options.UseFont = True
        Me.BarMdiChildrenListItem1.MenuAppearance.MenuBar.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.BarMdiChildrenListItem1.MenuAppearance.MenuBar.Options.UseFont = True
        Me.BarMdiChildrenListItem1.MenuAppearance.MenuCaption.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.BarMdiChildrenListItem1.MenuAppearance.MenuCaption.Options.UseFont = True
        Me.BarMdiChildrenListItem1.MenuAppearance.SideStrip.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.BarMdiChildrenListItem1.MenuAppearance.SideStrip.Options.UseFont = True
        Me.BarMdiChildrenListItem1.MenuAppearance.SideStripNonRecent.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.BarMdiChildrenListItem1.MenuAppearance.SideStripNonRecent.Options.UseFont = True
        Me.BarMdiChildrenListItem1.Name = "BarMdiChildrenListItem1"
        Me.BarMdiChildrenListItem1.ShowCheckMode = DevExpress.XtraBars.BarMdiChildrenListShowCheckMode.Never
        Me.BarMdiChildrenListItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'itemRowCntGrvAllData
        '
        Me.itemRowCntGrvAllData.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.itemRowCntGrvAllData.Border = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.itemRowCntGrvAllData.Caption = "Row Cnt : 0"
        Me.itemRowCntGrvAllData.Id = 7
        Me.itemRowCntGrvAllData.ItemAppearance.Normal.BackColor = System.Drawing.Color.White
        Me.itemRowCntGrvAllData.ItemAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemRowCntGrvAllData.ItemAppearance.Normal.Options.UseBackColor = True
        Me.itemRowCntGrvAllData.ItemAppearance.Normal.Options.UseFont = True
        Me.itemRowCntGrvAllData.Name = "itemRowCntGrvAllData"
        Me.itemRowCntGrvAllData.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 10
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'barDockControlTop_Base
        '
        Me.barDockControlTop_Base.CausesValidation = False
        Me.barDockControlTop_Base.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop_Base.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop_Base.Manager = Me.BarManager1
        Me.barDockControlTop_Base.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlTop_Base.Size = New System.Drawing.Size(760, 0)
        '
        'barDockControlBottom_Base
        '
        Me.barDockControlBottom_Base.CausesValidation = False
        Me.barDockControlBottom_Base.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom_Base.Location = New System.Drawing.Point(0, 438)
        Me.barDockControlBottom_Base.Manager = Me.BarManager1
        Me.barDockControlBottom_Base.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlBottom_Base.Size = New System.Drawing.Size(760, 27)
        '
        'barDockControlLeft_Base
        '
        Me.barDockControlLeft_Base.CausesValidation = False
        Me.barDockControlLeft_Base.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft_Base.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft_Base.Manager = Me.BarManager1
        Me.barDockControlLeft_Base.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlLeft_Base.Size = New System.Drawing.Size(0, 438)
        '
        'barDockControlRight_Base
        '
        Me.barDockControlRight_Base.CausesValidation = False
        Me.barDockControlRight_Base.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight_Base.Location = New System.Drawing.Point(760, 0)
        Me.barDockControlRight_Base.Manager = Me.BarManager1
        Me.barDockControlRight_Base.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.barDockControlRight_Base.Size = New System.Drawing.Size(0, 438)
        '
        'RepositoryItemFontEdit1
        '
        Me.RepositoryItemFontEdit1.AutoHeight = False
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFontEdit1.Name = "RepositoryItemFontEdit1"
        '
        'RepositoryItemPictureEdit1
        '
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        '
        'RepositoryItemPictureEdit2
        '
        Me.RepositoryItemPictureEdit2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemPictureEdit2.Name = "RepositoryItemPictureEdit2"
        '
        'RepositoryItemMemoEdit1
        '
        Me.RepositoryItemMemoEdit1.Name = "RepositoryItemMemoEdit1"
        '
        'grConAllData
        '
        Me.grConAllData.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 268)
        Me.grConAllData.MainView = Me.grVWAllData
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grConAllData.Name = "grConAllData"
        Me.grConAllData.Size = New System.Drawing.Size(756, 140)
        Me.grConAllData.TabIndex = 17
        Me.grConAllData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVWAllData, Me.GridView1})
        '
        'grVWAllData
        '
        Me.grVWAllData.GridControl = Me.grConAllData
        Me.grVWAllData.Name = "grVWAllData"
        Me.grVWAllData.OptionsBehavior.Editable = False
        Me.grVWAllData.OptionsBehavior.FocusLeaveOnTab = True
        Me.grVWAllData.OptionsBehavior.ReadOnly = True
        Me.grVWAllData.OptionsView.ShowGroupPanel = False
        Me.grVWAllData.OptionsView.WaitAnimationOptions = DevExpress.XtraEditors.WaitAnimationOptions.Panel
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grConAllData
        Me.GridView1.Name = "GridView1"
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.grConAllData)
        Me.MainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainPanel.Location = New System.Drawing.Point(0, 28)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MainPanel.Name = "MainPanel"
        Me.MainPanel.Size = New System.Drawing.Size(760, 410)
        Me.MainPanel.TabIndex = 1
        '
        'tmLblClear
        '
        Me.tmLblClear.Interval = 3500
        '
        'FrmCore
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 465)
        Me.Controls.Add(Me.MainPanel)
        Me.Controls.Add(Me.mnuBarAutomate)
        Me.Controls.Add(Me.barDockControlLeft_Base)
        Me.Controls.Add(Me.barDockControlRight_Base)
        Me.Controls.Add(Me.barDockControlBottom_Base)
        Me.Controls.Add(Me.barDockControlTop_Base)
        Me.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.MaximizeBox = False
        Me.Name = "FrmCore"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVWAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuBarAutomate As UCMenuBar
    Public WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarMdiChildrenListItem1 As DevExpress.XtraBars.BarMdiChildrenListItem
    Friend WithEvents barDockControlTop_Base As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom_Base As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft_Base As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight_Base As DevExpress.XtraBars.BarDockControl
    Friend WithEvents RepositoryItemFontEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Public WithEvents MainPanel As DevExpress.XtraEditors.PanelControl
    Public WithEvents grConAllData As CcmLDMasterGrid
    Public WithEvents grVWAllData As GridView
    Friend WithEvents GridView1 As GridView
    Public WithEvents itemStatusLbl As BarStaticItem
    Friend WithEvents RepositoryItemPictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents RepositoryItemPictureEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents tmLblClear As System.Windows.Forms.Timer
    Friend WithEvents itemRowCntGrvAllData As BarStaticItem
    Friend WithEvents BarButtonItem1 As BarButtonItem
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
End Class
