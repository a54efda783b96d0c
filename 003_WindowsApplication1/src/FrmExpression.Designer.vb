<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmExpression
    Inherits DevExpress.XtraEditors.XtraForm

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。   
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExpression))
        Me.imageComboBoxEdit1 = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.labelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.checkEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.panelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.labelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.FormatItemList = New DevExpress.XtraEditors.ListBoxControl()
        Me.labelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.propertyGrid1 = New DevExpress.DXperience.Demos.XtraPropertyGrid()
        CType(Me.imageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.checkEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelControl1.SuspendLayout()
        CType(Me.FormatItemList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imageComboBoxEdit1
        '
        Me.imageComboBoxEdit1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imageComboBoxEdit1.Location = New System.Drawing.Point(59, 10)
        Me.imageComboBoxEdit1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.imageComboBoxEdit1.Name = "imageComboBoxEdit1"
        Me.imageComboBoxEdit1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.imageComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.imageComboBoxEdit1.Size = New System.Drawing.Size(229, 22)
        Me.imageComboBoxEdit1.TabIndex = 0
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(0, "clone.ico")
        Me.imageCollection1.Images.SetKeyName(1, "pdf.ico")
        Me.imageCollection1.Images.SetKeyName(2, "pdf_16x16.png")
        '
        'labelControl3
        '
        Me.labelControl3.Location = New System.Drawing.Point(0, 14)
        Me.labelControl3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.labelControl3.Name = "labelControl3"
        Me.labelControl3.Size = New System.Drawing.Size(48, 16)
        Me.labelControl3.TabIndex = 10
        Me.labelControl3.Text = "Format :"
        '
        'checkEdit1
        '
        Me.checkEdit1.Location = New System.Drawing.Point(57, 42)
        Me.checkEdit1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.checkEdit1.Name = "checkEdit1"
        Me.checkEdit1.Properties.Caption = "Apply To Entire Row"
        Me.checkEdit1.Size = New System.Drawing.Size(162, 21)
        Me.checkEdit1.TabIndex = 1
        '
        'panelControl1
        '
        Me.panelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.panelControl1.Controls.Add(Me.imageComboBoxEdit1)
        Me.panelControl1.Controls.Add(Me.labelControl3)
        Me.panelControl1.Controls.Add(Me.checkEdit1)
        Me.panelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelControl1.Location = New System.Drawing.Point(0, 456)
        Me.panelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panelControl1.Name = "panelControl1"
        Me.panelControl1.Size = New System.Drawing.Size(289, 70)
        Me.panelControl1.TabIndex = 15
        '
        'labelControl2
        '
        Me.labelControl2.AllowHtmlString = True
        Me.labelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.labelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.labelControl2.Location = New System.Drawing.Point(0, 192)
        Me.labelControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.labelControl2.Name = "labelControl2"
        Me.labelControl2.Size = New System.Drawing.Size(289, 25)
        Me.labelControl2.TabIndex = 14
        Me.labelControl2.Text = "Properties (Highlighting…)"
        '
        'FormatItemList
        '
        Me.FormatItemList.Appearance.Options.UseTextOptions = True
        Me.FormatItemList.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.FormatItemList.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.FormatItemList.Dock = System.Windows.Forms.DockStyle.Top
        Me.FormatItemList.HighlightedItemStyle = DevExpress.XtraEditors.HighlightStyle.Skinned
        Me.FormatItemList.ItemHeight = 16
        Me.FormatItemList.Location = New System.Drawing.Point(0, 53)
        Me.FormatItemList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FormatItemList.Name = "FormatItemList"
        Me.FormatItemList.Size = New System.Drawing.Size(289, 139)
        Me.FormatItemList.TabIndex = 11
        '
        'labelControl1
        '
        Me.labelControl1.AllowHtmlString = True
        Me.labelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.labelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.labelControl1.Location = New System.Drawing.Point(0, 28)
        Me.labelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.labelControl1.Name = "labelControl1"
        Me.labelControl1.Size = New System.Drawing.Size(289, 25)
        Me.labelControl1.TabIndex = 12
        Me.labelControl1.Text = "Expressions :"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.HideBarsWhenMerging = False
        Me.BarManager1.Images = Me.imageCollection1
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3})
        Me.BarManager1.MainMenu = Me.Bar2
        Me.BarManager1.MaxItemId = 4
        '
        'Bar2
        '
        Me.Bar2.BarName = "Tools"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem3)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Tools"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "New"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.ImageIndex = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Delete"
        Me.BarButtonItem2.Id = 1
        Me.BarButtonItem2.ImageIndex = 1
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Edit"
        Me.BarButtonItem3.Id = 3
        Me.BarButtonItem3.ImageIndex = 2
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(289, 28)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 526)
        Me.barDockControlBottom.Size = New System.Drawing.Size(289, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 28)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 498)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(289, 28)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 498)
        '
        'propertyGrid1
        '
        Me.propertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.propertyGrid1.Location = New System.Drawing.Point(0, 217)
        Me.propertyGrid1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.propertyGrid1.Name = "propertyGrid1"
        Me.propertyGrid1.Size = New System.Drawing.Size(289, 239)
        Me.propertyGrid1.TabIndex = 25
        '
        'FrmExpression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(289, 526)
        Me.ControlBox = False
        Me.Controls.Add(Me.propertyGrid1)
        Me.Controls.Add(Me.panelControl1)
        Me.Controls.Add(Me.labelControl2)
        Me.Controls.Add(Me.FormatItemList)
        Me.Controls.Add(Me.labelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(50, 10)
        Me.Name = "FrmExpression"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Format Rules"
        CType(Me.imageComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.checkEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelControl1.ResumeLayout(False)
        Me.panelControl1.PerformLayout()
        CType(Me.FormatItemList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents imageComboBoxEdit1 As DevExpress.XtraEditors.ImageComboBoxEdit
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Private WithEvents labelControl3 As DevExpress.XtraEditors.LabelControl
    Private WithEvents checkEdit1 As DevExpress.XtraEditors.CheckEdit
    Private WithEvents panelControl1 As DevExpress.XtraEditors.PanelControl
    Private WithEvents labelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents FormatItemList As DevExpress.XtraEditors.ListBoxControl
    Private WithEvents labelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Private WithEvents propertyGrid1 As DevExpress.DXperience.Demos.XtraPropertyGrid
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
End Class
