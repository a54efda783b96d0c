<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSSLDummydisable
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSSLDummydisable))
        Me.grvwColumns = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GrConColumns = New DevExpress.XtraGrid.GridControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CcmdxValidationProvider1 = New CCMDXValidationProvider(Me.components)
        Me.ImgBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.grvwColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grvwColumns
        '
        Me.grvwColumns.GridControl = Me.GrConColumns
        Me.grvwColumns.Name = "grvwColumns"
        Me.grvwColumns.OptionsView.AutoCalcPreviewLineCount = True
        Me.grvwColumns.OptionsView.ShowAutoFilterRow = True
        Me.grvwColumns.OptionsView.ShowFooter = True
        Me.grvwColumns.OptionsView.ShowGroupedColumns = True
        Me.grvwColumns.OptionsView.ShowGroupPanel = False
        Me.grvwColumns.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[True]
        '
        'GrConColumns
        '
        Me.GrConColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConColumns.Location = New System.Drawing.Point(2, 20)
        Me.GrConColumns.MainView = Me.grvwColumns
        Me.GrConColumns.Name = "GrConColumns"
        Me.GrConColumns.Size = New System.Drawing.Size(663, 402)
        Me.GrConColumns.TabIndex = 272
        Me.GrConColumns.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwColumns})
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.GrConColumns)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 29)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(667, 424)
        Me.GroupControl1.TabIndex = 274
        Me.GroupControl1.Text = "Entry Point Form List"
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(667, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 453)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(667, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 424)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(667, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 424)
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "User id :"
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.Name = "BarStaticItem1"
        '
        'stbarstatus
        '
        Me.stbarstatus.Id = 1
        Me.stbarstatus.Name = "stbarstatus"
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "Inout Date"
        Me.BarStaticItem2.Id = 2
        Me.BarStaticItem2.Name = "BarStaticItem2"
        '
        'barStaticItemfrmInwardDate
        '
        Me.barStaticItemfrmInwardDate.Id = 3
        Me.barStaticItemfrmInwardDate.Name = "barStaticItemfrmInwardDate"
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "Maker \ Checker :"
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = "BarStaticItem3"
        '
        'stbarMaker
        '
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = "stbarMaker"
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'ImgBankMaster
        '
        Me.ImgBankMaster.ImageStream = CType(resources.GetObject("ImgBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgBankMaster.Images.SetKeyName(0, "B_Administration.bmp")
        Me.ImgBankMaster.Images.SetKeyName(1, "edit-undo-.png")
        Me.ImgBankMaster.Images.SetKeyName(2, "forward-icon.png")
        Me.ImgBankMaster.Images.SetKeyName(3, "Trash-Empty.png")
        Me.ImgBankMaster.InsertImage(Global.WindowsApplication1.My.Resources.Resources.LD_SEARCH, "search", GetType(Global.WindowsApplication1.My.Resources.Resources), 4)
        Me.ImgBankMaster.Images.SetKeyName(4, "search")
        Me.ImgBankMaster.Images.SetKeyName(5, "2011-12-22_14-17-50.png")
        Me.ImgBankMaster.InsertGalleryImage("apply_16x16.png", "images/actions/apply_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png"), 6)
        Me.ImgBankMaster.Images.SetKeyName(6, "apply_16x16.png")
        '
        'frmSSLDummydisable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 453)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSSLDummydisable"
        Me.Text = "Entry Form List"
        CType(Me.grvwColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grvwColumns As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GrConColumns As DevExpress.XtraGrid.GridControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarstatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barStaticItemfrmInwardDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarMaker As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents CcmdxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents ImgBankMaster As DevExpress.Utils.ImageCollection
End Class
