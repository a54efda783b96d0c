<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCMenuBar
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCMenuBar))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop_UcMenuBar = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom_UcMenuBar = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft_UcMenuBar = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight_UcMenuBar = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop_UcMenuBar)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom_UcMenuBar)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft_UcMenuBar)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight_UcMenuBar)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNewM
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "UTI-City Master "
        '
        'barDockControlTop_UcMenuBar
        '
        Me.barDockControlTop_UcMenuBar.CausesValidation = False
        Me.barDockControlTop_UcMenuBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop_UcMenuBar.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop_UcMenuBar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop_UcMenuBar.Size = New System.Drawing.Size(567, 29)
        '
        'barDockControlBottom_UcMenuBar
        '
        Me.barDockControlBottom_UcMenuBar.CausesValidation = False
        Me.barDockControlBottom_UcMenuBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom_UcMenuBar.Location = New System.Drawing.Point(0, 25)
        Me.barDockControlBottom_UcMenuBar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom_UcMenuBar.Size = New System.Drawing.Size(567, 0)
        '
        'barDockControlLeft_UcMenuBar
        '
        Me.barDockControlLeft_UcMenuBar.CausesValidation = False
        Me.barDockControlLeft_UcMenuBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft_UcMenuBar.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft_UcMenuBar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft_UcMenuBar.Size = New System.Drawing.Size(0, 0)
        '
        'barDockControlRight_UcMenuBar
        '
        Me.barDockControlRight_UcMenuBar.CausesValidation = False
        Me.barDockControlRight_UcMenuBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight_UcMenuBar.Location = New System.Drawing.Point(567, 29)
        Me.barDockControlRight_UcMenuBar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight_UcMenuBar.Size = New System.Drawing.Size(0, 0)
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = CType(resources.GetObject("ImageCollectionNewM.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNewM.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(4, "findcustomers_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(5, "viewonweb_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(6, "cancel_16x16.png")
        Me.ImageCollectionNewM.InsertGalleryImage("exporttoxls_16x16.png", "images/export/exporttoxls_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/exporttoxls_16x16.png"), 7)
        Me.ImageCollectionNewM.Images.SetKeyName(7, "exporttoxls_16x16.png")
        Me.ImageCollectionNewM.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 8)
        Me.ImageCollectionNewM.Images.SetKeyName(8, "refresh_16x16.png")
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Appearance.Options.UseForeColor = True
        Me.DNFillDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(400, 1)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(160, 23)
        Me.DNFillDisplay.TabIndex = 232
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'UCMenuBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft_UcMenuBar)
        Me.Controls.Add(Me.barDockControlRight_UcMenuBar)
        Me.Controls.Add(Me.barDockControlBottom_UcMenuBar)
        Me.Controls.Add(Me.barDockControlTop_UcMenuBar)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "UCMenuBar"
        Me.Size = New System.Drawing.Size(567, 25)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop_UcMenuBar As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom_UcMenuBar As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft_UcMenuBar As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight_UcMenuBar As DevExpress.XtraBars.BarDockControl
    Public WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ImageCollectionNewM As DevExpress.Utils.ImageCollection

End Class
