<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuImage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MenuImage))
        Me.PictureEdit24 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit23 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit22 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit21 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit20 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit19 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit18 = New DevExpress.XtraEditors.PictureEdit()
        Me.PictureEdit17 = New DevExpress.XtraEditors.PictureEdit()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem14 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem15 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem16 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem17 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem18 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl6 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl7 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl8 = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItem19 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem20 = New DevExpress.XtraBars.BarButtonItem()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.PictureEdit24.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit23.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit22.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit21.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit20.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit19.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit18.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit17.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureEdit24
        '
        Me.PictureEdit24.EditValue = Global.WindowsApplication1.My.Resources.Resources.add_16x16
        Me.PictureEdit24.Location = New System.Drawing.Point(240, 97)
        Me.PictureEdit24.Name = "PictureEdit24"
        Me.PictureEdit24.Size = New System.Drawing.Size(39, 34)
        Me.PictureEdit24.TabIndex = 66
        '
        'PictureEdit23
        '
        Me.PictureEdit23.EditValue = Global.WindowsApplication1.My.Resources.Resources.edit_16x16
        Me.PictureEdit23.Location = New System.Drawing.Point(240, 137)
        Me.PictureEdit23.Name = "PictureEdit23"
        Me.PictureEdit23.Size = New System.Drawing.Size(39, 34)
        Me.PictureEdit23.TabIndex = 65
        '
        'PictureEdit22
        '
        Me.PictureEdit22.EditValue = Global.WindowsApplication1.My.Resources.Resources.delete_16x16
        Me.PictureEdit22.Location = New System.Drawing.Point(240, 177)
        Me.PictureEdit22.Name = "PictureEdit22"
        Me.PictureEdit22.Size = New System.Drawing.Size(39, 34)
        Me.PictureEdit22.TabIndex = 64
        '
        'PictureEdit21
        '
        Me.PictureEdit21.EditValue = Global.WindowsApplication1.My.Resources.Resources.saveall_16x16
        Me.PictureEdit21.Location = New System.Drawing.Point(295, 97)
        Me.PictureEdit21.Name = "PictureEdit21"
        Me.PictureEdit21.Size = New System.Drawing.Size(39, 34)
        Me.PictureEdit21.TabIndex = 63
        '
        'PictureEdit20
        '
        Me.PictureEdit20.EditValue = Global.WindowsApplication1.My.Resources.Resources.sendxls_16x16
        Me.PictureEdit20.Location = New System.Drawing.Point(295, 137)
        Me.PictureEdit20.Name = "PictureEdit20"
        Me.PictureEdit20.Size = New System.Drawing.Size(39, 34)
        Me.PictureEdit20.TabIndex = 62
        '
        'PictureEdit19
        '
        Me.PictureEdit19.EditValue = Global.WindowsApplication1.My.Resources.Resources.findcustomers_16x16
        Me.PictureEdit19.Location = New System.Drawing.Point(295, 177)
        Me.PictureEdit19.Name = "PictureEdit19"
        Me.PictureEdit19.Size = New System.Drawing.Size(39, 34)
        Me.PictureEdit19.TabIndex = 61
        '
        'PictureEdit18
        '
        Me.PictureEdit18.EditValue = Global.WindowsApplication1.My.Resources.Resources.viewonweb_16x16
        Me.PictureEdit18.Location = New System.Drawing.Point(352, 97)
        Me.PictureEdit18.Name = "PictureEdit18"
        Me.PictureEdit18.Size = New System.Drawing.Size(39, 34)
        Me.PictureEdit18.TabIndex = 60
        '
        'PictureEdit17
        '
        Me.PictureEdit17.EditValue = Global.WindowsApplication1.My.Resources.Resources.cancel_16x16
        Me.PictureEdit17.Location = New System.Drawing.Point(352, 137)
        Me.PictureEdit17.Name = "PictureEdit17"
        Me.PictureEdit17.Size = New System.Drawing.Size(39, 34)
        Me.PictureEdit17.TabIndex = 59
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.BarDockControl5)
        Me.BarManager1.DockControls.Add(Me.BarDockControl6)
        Me.BarManager1.DockControls.Add(Me.BarDockControl7)
        Me.BarManager1.DockControls.Add(Me.BarDockControl8)
        Me.BarManager1.Form = Me
        Me.BarManager1.HideBarsWhenMerging = False
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem11, Me.BarButtonItem19, Me.BarButtonItem20, Me.BarButtonItem12, Me.BarButtonItem13, Me.BarButtonItem14, Me.BarButtonItem15, Me.BarButtonItem16, Me.BarButtonItem17, Me.BarButtonItem18, Me.BarButtonItem1, Me.BarButtonItem2})
        Me.BarManager1.MaxItemId = 12
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Calibri", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem11, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem12, "", False, False, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem13, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem14, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem15, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem16, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem17, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem18, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem2, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "&Disabilita"
        Me.BarButtonItem11.Glyph = CType(resources.GetObject("BarButtonItem11.Glyph"), System.Drawing.Image)
        Me.BarButtonItem11.Id = 0
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "&Edit"
        Me.BarButtonItem12.Glyph = CType(resources.GetObject("BarButtonItem12.Glyph"), System.Drawing.Image)
        Me.BarButtonItem12.Id = 3
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "Cancella"
        Me.BarButtonItem13.Glyph = CType(resources.GetObject("BarButtonItem13.Glyph"), System.Drawing.Image)
        Me.BarButtonItem13.Id = 4
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'BarButtonItem14
        '
        Me.BarButtonItem14.Caption = "SalvaTutto"
        Me.BarButtonItem14.Glyph = CType(resources.GetObject("BarButtonItem14.Glyph"), System.Drawing.Image)
        Me.BarButtonItem14.Id = 5
        Me.BarButtonItem14.Name = "BarButtonItem14"
        '
        'BarButtonItem15
        '
        Me.BarButtonItem15.Caption = "Веб система"
        Me.BarButtonItem15.Glyph = CType(resources.GetObject("BarButtonItem15.Glyph"), System.Drawing.Image)
        Me.BarButtonItem15.Id = 6
        Me.BarButtonItem15.Name = "BarButtonItem15"
        '
        'BarButtonItem16
        '
        Me.BarButtonItem16.Caption = "&Annulla"
        Me.BarButtonItem16.Glyph = CType(resources.GetObject("BarButtonItem16.Glyph"), System.Drawing.Image)
        Me.BarButtonItem16.Id = 7
        Me.BarButtonItem16.Name = "BarButtonItem16"
        '
        'BarButtonItem17
        '
        Me.BarButtonItem17.Caption = "Æäîæåäíåâèê"
        Me.BarButtonItem17.Glyph = CType(resources.GetObject("BarButtonItem17.Glyph"), System.Drawing.Image)
        Me.BarButtonItem17.Id = 8
        Me.BarButtonItem17.Name = "BarButtonItem17"
        '
        'BarButtonItem18
        '
        Me.BarButtonItem18.Caption = "BarButtonItem18"
        Me.BarButtonItem18.Glyph = CType(resources.GetObject("BarButtonItem18.Glyph"), System.Drawing.Image)
        Me.BarButtonItem18.Id = 9
        Me.BarButtonItem18.Name = "BarButtonItem18"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Search"
        Me.BarButtonItem1.Glyph = CType(resources.GetObject("BarButtonItem1.Glyph"), System.Drawing.Image)
        Me.BarButtonItem1.Id = 10
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Close"
        Me.BarButtonItem2.Glyph = CType(resources.GetObject("BarButtonItem2.Glyph"), System.Drawing.Image)
        Me.BarButtonItem2.Id = 11
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarDockControl5
        '
        Me.BarDockControl5.CausesValidation = False
        Me.BarDockControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl5.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BarDockControl5.Size = New System.Drawing.Size(1102, 55)
        '
        'BarDockControl6
        '
        Me.BarDockControl6.CausesValidation = False
        Me.BarDockControl6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl6.Location = New System.Drawing.Point(0, 327)
        Me.BarDockControl6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BarDockControl6.Size = New System.Drawing.Size(1102, 0)
        '
        'BarDockControl7
        '
        Me.BarDockControl7.CausesValidation = False
        Me.BarDockControl7.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl7.Location = New System.Drawing.Point(0, 55)
        Me.BarDockControl7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BarDockControl7.Size = New System.Drawing.Size(0, 272)
        '
        'BarDockControl8
        '
        Me.BarDockControl8.CausesValidation = False
        Me.BarDockControl8.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl8.Location = New System.Drawing.Point(1102, 55)
        Me.BarDockControl8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.BarDockControl8.Size = New System.Drawing.Size(0, 272)
        '
        'BarButtonItem19
        '
        Me.BarButtonItem19.Caption = "&New"
        Me.BarButtonItem19.Id = 1
        Me.BarButtonItem19.Name = "BarButtonItem19"
        '
        'BarButtonItem20
        '
        Me.BarButtonItem20.Caption = "&New"
        Me.BarButtonItem20.Id = 2
        Me.BarButtonItem20.Name = "BarButtonItem20"
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "new_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "new2_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "refresh2_16x16.png")
        '
        'MenuImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1102, 327)
        Me.Controls.Add(Me.PictureEdit24)
        Me.Controls.Add(Me.PictureEdit23)
        Me.Controls.Add(Me.PictureEdit22)
        Me.Controls.Add(Me.PictureEdit21)
        Me.Controls.Add(Me.PictureEdit20)
        Me.Controls.Add(Me.PictureEdit19)
        Me.Controls.Add(Me.PictureEdit18)
        Me.Controls.Add(Me.PictureEdit17)
        Me.Controls.Add(Me.BarDockControl7)
        Me.Controls.Add(Me.BarDockControl8)
        Me.Controls.Add(Me.BarDockControl6)
        Me.Controls.Add(Me.BarDockControl5)
        Me.Name = "MenuImage"
        Me.Text = "MenuImage"
        CType(Me.PictureEdit24.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit23.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit22.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit21.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit20.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit19.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit18.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit17.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureEdit24 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit23 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit22 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit21 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit20 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit19 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit18 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit17 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem15 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem16 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem17 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem18 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarDockControl5 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl6 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl7 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl8 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarButtonItem19 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem20 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class
