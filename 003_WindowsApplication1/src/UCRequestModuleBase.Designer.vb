<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UCRequestModuleBase
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCRequestModuleBase))
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.butAddRow = New DevExpress.XtraBars.BarButtonItem()
        Me.butDelRow = New DevExpress.XtraBars.BarButtonItem()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.butAddRow, Me.butDelRow})
        Me.BarManager1.MaxItemId = 2
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(150, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 150)
        Me.barDockControlBottom.Size = New System.Drawing.Size(150, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 150)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(150, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 150)
        '
        'butAddRow
        '
        Me.butAddRow.Caption = "Add Row"
        Me.butAddRow.Glyph = CType(resources.GetObject("butAddRow.Glyph"), System.Drawing.Image)
        Me.butAddRow.Id = 0
        Me.butAddRow.ItemAppearance.Disabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.butAddRow.ItemAppearance.Disabled.Options.UseFont = True
        Me.butAddRow.ItemAppearance.Hovered.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.butAddRow.ItemAppearance.Hovered.Options.UseFont = True
        Me.butAddRow.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.butAddRow.ItemAppearance.Normal.Options.UseFont = True
        Me.butAddRow.ItemAppearance.Pressed.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.butAddRow.ItemAppearance.Pressed.Options.UseFont = True
        Me.butAddRow.LargeGlyph = CType(resources.GetObject("butAddRow.LargeGlyph"), System.Drawing.Image)
        Me.butAddRow.Name = "butAddRow"
        '
        'butDelRow
        '
        Me.butDelRow.Caption = "Delete Row"
        Me.butDelRow.Glyph = CType(resources.GetObject("butDelRow.Glyph"), System.Drawing.Image)
        Me.butDelRow.Id = 1
        Me.butDelRow.ItemAppearance.Disabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.butDelRow.ItemAppearance.Disabled.Options.UseFont = True
        Me.butDelRow.ItemAppearance.Hovered.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.butDelRow.ItemAppearance.Hovered.Options.UseFont = True
        Me.butDelRow.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDelRow.ItemAppearance.Normal.Options.UseFont = True
        Me.butDelRow.ItemAppearance.Pressed.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.butDelRow.ItemAppearance.Pressed.Options.UseFont = True
        Me.butDelRow.LargeGlyph = CType(resources.GetObject("butDelRow.LargeGlyph"), System.Drawing.Image)
        Me.butDelRow.Name = "butDelRow"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.butAddRow), New DevExpress.XtraBars.LinkPersistInfo(Me.butDelRow)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'UCRequestModuleBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "UCRequestModuleBase"
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents butAddRow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents butDelRow As DevExpress.XtraBars.BarButtonItem
End Class
