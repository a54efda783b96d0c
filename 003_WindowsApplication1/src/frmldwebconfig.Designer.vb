<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmldwebconfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmldwebconfig))
        Me.BrMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.brcmdrefresh = New DevExpress.XtraBars.BarButtonItem()
        Me.brcmdedit = New DevExpress.XtraBars.BarButtonItem()
        Me.brcmdsave = New DevExpress.XtraBars.BarButtonItem()
        Me.brcmdexit = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lesoftwaretype = New DevExpress.XtraEditors.LookUpEdit()
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblsoftwaretype = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.grconwebconfig = New DevExpress.XtraGrid.GridControl()
        Me.grvwwebconfig = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grColkey = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grColdesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grColVal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repotxtvalue = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.lesoftwaretype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconwebconfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwwebconfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repotxtvalue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BrMainMenu
        '
        Me.BrMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BrMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.BrMainMenu.Form = Me
        Me.BrMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.brcmdrefresh, Me.brcmdedit, Me.brcmdsave, Me.brcmdexit})
        Me.BrMainMenu.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.brcmdrefresh), New DevExpress.XtraBars.LinkPersistInfo(Me.brcmdedit), New DevExpress.XtraBars.LinkPersistInfo(Me.brcmdsave), New DevExpress.XtraBars.LinkPersistInfo(Me.brcmdexit)})
        Me.Bar1.Text = "Tools"
        '
        'brcmdrefresh
        '
        Me.brcmdrefresh.Caption = "Re&fresh"
        Me.brcmdrefresh.Id = 0
        Me.brcmdrefresh.ImageOptions.Image = CType(resources.GetObject("brcmdrefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.brcmdrefresh.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brcmdrefresh.ItemAppearance.Normal.Options.UseFont = True
        Me.brcmdrefresh.Name = "brcmdrefresh"
        Me.brcmdrefresh.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'brcmdedit
        '
        Me.brcmdedit.Caption = "&Edit"
        Me.brcmdedit.Id = 1
        Me.brcmdedit.ImageOptions.Image = CType(resources.GetObject("brcmdedit.ImageOptions.Image"), System.Drawing.Image)
        Me.brcmdedit.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brcmdedit.ItemAppearance.Normal.Options.UseFont = True
        Me.brcmdedit.Name = "brcmdedit"
        Me.brcmdedit.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'brcmdsave
        '
        Me.brcmdsave.Caption = "&Create"
        Me.brcmdsave.Id = 2
        Me.brcmdsave.ImageOptions.Image = CType(resources.GetObject("brcmdsave.ImageOptions.Image"), System.Drawing.Image)
        Me.brcmdsave.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brcmdsave.ItemAppearance.Normal.Options.UseFont = True
        Me.brcmdsave.Name = "brcmdsave"
        Me.brcmdsave.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'brcmdexit
        '
        Me.brcmdexit.Caption = "E&xit"
        Me.brcmdexit.Id = 3
        Me.brcmdexit.ImageOptions.Image = CType(resources.GetObject("brcmdexit.ImageOptions.Image"), System.Drawing.Image)
        Me.brcmdexit.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brcmdexit.ItemAppearance.Normal.Options.UseFont = True
        Me.brcmdexit.Name = "brcmdexit"
        Me.brcmdexit.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BrMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(945, 39)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 502)
        Me.barDockControlBottom.Manager = Me.BrMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(945, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 39)
        Me.barDockControlLeft.Manager = Me.BrMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 463)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(945, 39)
        Me.barDockControlRight.Manager = Me.BrMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 463)
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        Me.GroupControl1.AppearanceCaption.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.lesoftwaretype)
        Me.GroupControl1.Controls.Add(Me.lblsoftwaretype)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 39)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(945, 62)
        Me.GroupControl1.TabIndex = 5
        Me.GroupControl1.Text = "Criteria"
        '
        'lesoftwaretype
        '
        Me.lesoftwaretype.Location = New System.Drawing.Point(108, 32)
        Me.lesoftwaretype.Name = "lesoftwaretype"
        Me.lesoftwaretype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lesoftwaretype.Properties.NullText = ""
        Me.lesoftwaretype.Size = New System.Drawing.Size(182, 18)
        Me.lesoftwaretype.StyleController = Me.stcTextController
        Me.lesoftwaretype.TabIndex = 3
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.White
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
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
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
        'lblsoftwaretype
        '
        Me.lblsoftwaretype.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsoftwaretype.Appearance.Options.UseFont = True
        Me.lblsoftwaretype.Location = New System.Drawing.Point(12, 35)
        Me.lblsoftwaretype.Name = "lblsoftwaretype"
        Me.lblsoftwaretype.Size = New System.Drawing.Size(71, 11)
        Me.lblsoftwaretype.StyleController = Me.stccLabelController
        Me.lblsoftwaretype.TabIndex = 2
        Me.lblsoftwaretype.Text = "Software Type"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'grconwebconfig
        '
        Me.grconwebconfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconwebconfig.EmbeddedNavigator.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grconwebconfig.EmbeddedNavigator.Appearance.Options.UseFont = True
        Me.grconwebconfig.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grconwebconfig.Location = New System.Drawing.Point(0, 101)
        Me.grconwebconfig.MainView = Me.grvwwebconfig
        Me.grconwebconfig.Name = "grconwebconfig"
        Me.grconwebconfig.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repotxtvalue})
        Me.grconwebconfig.Size = New System.Drawing.Size(945, 401)
        Me.grconwebconfig.TabIndex = 12
        Me.grconwebconfig.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwwebconfig})
        '
        'grvwwebconfig
        '
        Me.grvwwebconfig.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grColkey, Me.grColdesc, Me.grColVal})
        Me.grvwwebconfig.GridControl = Me.grconwebconfig
        Me.grvwwebconfig.Name = "grvwwebconfig"
        Me.grvwwebconfig.OptionsView.ShowAutoFilterRow = True
        '
        'grColkey
        '
        Me.grColkey.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColkey.AppearanceCell.Options.UseFont = True
        Me.grColkey.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grColkey.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.grColkey.AppearanceHeader.Options.UseFont = True
        Me.grColkey.Caption = "Config Code"
        Me.grColkey.FieldName = "key"
        Me.grColkey.Name = "grColkey"
        Me.grColkey.OptionsColumn.AllowEdit = False
        Me.grColkey.Visible = True
        Me.grColkey.VisibleIndex = 0
        '
        'grColdesc
        '
        Me.grColdesc.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grColdesc.AppearanceCell.Options.UseFont = True
        Me.grColdesc.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.grColdesc.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.grColdesc.AppearanceHeader.Options.UseFont = True
        Me.grColdesc.Caption = "Config Name"
        Me.grColdesc.FieldName = "desc"
        Me.grColdesc.Name = "grColdesc"
        Me.grColdesc.OptionsColumn.AllowEdit = False
        Me.grColdesc.Visible = True
        Me.grColdesc.VisibleIndex = 1
        '
        'grColVal
        '
        Me.grColVal.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.grColVal.AppearanceCell.Options.UseFont = True
        Me.grColVal.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.grColVal.AppearanceHeader.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.grColVal.AppearanceHeader.Options.UseFont = True
        Me.grColVal.Caption = "Config Value"
        Me.grColVal.ColumnEdit = Me.repotxtvalue
        Me.grColVal.FieldName = "value"
        Me.grColVal.Name = "grColVal"
        Me.grColVal.Visible = True
        Me.grColVal.VisibleIndex = 2
        '
        'repotxtvalue
        '
        Me.repotxtvalue.AutoHeight = False
        Me.repotxtvalue.Name = "repotxtvalue"
        '
        'frmldwebconfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(945, 502)
        Me.Controls.Add(Me.grconwebconfig)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmldwebconfig"
        Me.Text = "Configuration"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.lesoftwaretype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconwebconfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwwebconfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repotxtvalue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BrMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents brcmdrefresh As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brcmdedit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents brcmdsave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents brcmdexit As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents grconwebconfig As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwwebconfig As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grColkey As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grColdesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grColVal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repotxtvalue As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lesoftwaretype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblsoftwaretype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
End Class
