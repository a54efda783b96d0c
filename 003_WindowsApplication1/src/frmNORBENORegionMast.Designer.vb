<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORBENORegionMast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNORBENORegionMast))
        Me.cTxtRegionName = New DevExpress.XtraEditors.TextEdit()
        Me.barmgridbiregion = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.txtStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.cTxtRegionCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblRegionName = New DevExpress.XtraEditors.LabelControl()
        Me.lblStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblRegionCode = New DevExpress.XtraEditors.LabelControl()
        Me.grconEntry = New DevExpress.XtraEditors.GroupControl()
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grConMaindata = New DevExpress.XtraGrid.GridControl()
        Me.grVwmaindata = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.cTxtRegionName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.barmgridbiregion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grconEntry.SuspendLayout()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConMaindata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwmaindata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cTxtRegionName
        '
        Me.cTxtRegionName.Enabled = False
        Me.cTxtRegionName.Location = New System.Drawing.Point(50, 54)
        Me.cTxtRegionName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtRegionName.MenuManager = Me.barmgridbiregion
        Me.cTxtRegionName.Name = "cTxtRegionName"
        Me.cTxtRegionName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtRegionName.Size = New System.Drawing.Size(369, 22)
        Me.cTxtRegionName.StyleController = Me.txtStyleController
        Me.cTxtRegionName.TabIndex = 3
        '
        'barmgridbiregion
        '
        Me.barmgridbiregion.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.barmgridbiregion.DockControls.Add(Me.barDockControlTop)
        Me.barmgridbiregion.DockControls.Add(Me.barDockControlBottom)
        Me.barmgridbiregion.DockControls.Add(Me.barDockControlLeft)
        Me.barmgridbiregion.DockControls.Add(Me.barDockControlRight)
        Me.barmgridbiregion.Form = Me
        Me.barmgridbiregion.HideBarsWhenMerging = False
        Me.barmgridbiregion.Images = Me.ImageCollection1
        Me.barmgridbiregion.MaxItemId = 0
        Me.barmgridbiregion.ToolTipController = Me.ToolTipController1
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Consolas", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.barmgridbiregion
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(459, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 353)
        Me.barDockControlBottom.Manager = Me.barmgridbiregion
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(459, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.barmgridbiregion
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 324)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(459, 29)
        Me.barDockControlRight.Manager = Me.barmgridbiregion
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 324)
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "cancel.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "minus.ico")
        Me.ImageCollection1.Images.SetKeyName(2, "plus.ico")
        Me.ImageCollection1.Images.SetKeyName(3, "left_arrow.ico")
        Me.ImageCollection1.Images.SetKeyName(4, "right_arrow.ico")
        Me.ImageCollection1.Images.SetKeyName(5, "printer_1.ico")
        Me.ImageCollection1.Images.SetKeyName(6, "help.ico")
        Me.ImageCollection1.Images.SetKeyName(7, "logout.ico")
        '
        'ToolTipController1
        '
        Me.ToolTipController1.ImageList = Me.ImageCollection1
        Me.ToolTipController1.InitialDelay = 1
        Me.ToolTipController1.Rounded = True
        Me.ToolTipController1.RoundRadius = 9
        Me.ToolTipController1.ShowBeak = True
        Me.ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController1.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'txtStyleController
        '
        Me.txtStyleController.Appearance.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.Appearance.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStyleController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtStyleController.Appearance.Options.UseBackColor = True
        Me.txtStyleController.Appearance.Options.UseFont = True
        Me.txtStyleController.Appearance.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.txtStyleController.AppearanceDisabled.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.txtStyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.txtStyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.txtStyleController.AppearanceDisabled.Options.UseFont = True
        Me.txtStyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.txtStyleController.AppearanceDropDown.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.txtStyleController.AppearanceDropDown.Options.UseFont = True
        Me.txtStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.txtStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.txtStyleController.AppearanceFocused.BackColor = System.Drawing.Color.FloralWhite
        Me.txtStyleController.AppearanceFocused.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.txtStyleController.AppearanceFocused.Options.UseBackColor = True
        Me.txtStyleController.AppearanceFocused.Options.UseFont = True
        Me.txtStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.txtStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'cTxtRegionCode
        '
        Me.cTxtRegionCode.Enabled = False
        Me.cTxtRegionCode.Location = New System.Drawing.Point(50, 29)
        Me.cTxtRegionCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtRegionCode.MenuManager = Me.barmgridbiregion
        Me.cTxtRegionCode.Name = "cTxtRegionCode"
        Me.cTxtRegionCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtRegionCode.Size = New System.Drawing.Size(101, 22)
        Me.cTxtRegionCode.StyleController = Me.txtStyleController
        Me.cTxtRegionCode.TabIndex = 2
        Me.cTxtRegionCode.ToolTip = "Region Code "
        Me.cTxtRegionCode.ToolTipController = Me.ToolTipController1
        '
        'lblRegionName
        '
        Me.lblRegionName.Location = New System.Drawing.Point(10, 57)
        Me.lblRegionName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRegionName.Name = "lblRegionName"
        Me.lblRegionName.Size = New System.Drawing.Size(39, 16)
        Me.lblRegionName.StyleController = Me.lblStyleController
        Me.lblRegionName.TabIndex = 1
        Me.lblRegionName.Text = "Name"
        '
        'lblStyleController
        '
        Me.lblStyleController.Appearance.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.lblStyleController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblStyleController.Appearance.Options.UseFont = True
        Me.lblStyleController.Appearance.Options.UseForeColor = True
        Me.lblStyleController.AppearanceDisabled.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.lblStyleController.AppearanceDisabled.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDown.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.lblStyleController.AppearanceDropDown.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.lblStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.lblStyleController.AppearanceFocused.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.lblStyleController.AppearanceFocused.Options.UseFont = True
        Me.lblStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.lblStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblRegionCode
        '
        Me.lblRegionCode.Location = New System.Drawing.Point(11, 33)
        Me.lblRegionCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRegionCode.Name = "lblRegionCode"
        Me.lblRegionCode.Size = New System.Drawing.Size(38, 16)
        Me.lblRegionCode.StyleController = Me.lblStyleController
        Me.lblRegionCode.TabIndex = 0
        Me.lblRegionCode.Text = "Code"
        '
        'grconEntry
        '
        Me.grconEntry.Appearance.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.grconEntry.Appearance.Options.UseFont = True
        Me.grconEntry.AppearanceCaption.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.grconEntry.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.grconEntry.AppearanceCaption.Options.UseFont = True
        Me.grconEntry.AppearanceCaption.Options.UseForeColor = True
        Me.grconEntry.Controls.Add(Me.cTxtRegionCode)
        Me.grconEntry.Controls.Add(Me.cTxtRegionName)
        Me.grconEntry.Controls.Add(Me.lblRegionCode)
        Me.grconEntry.Controls.Add(Me.lblRegionName)
        Me.grconEntry.Dock = System.Windows.Forms.DockStyle.Top
        Me.grconEntry.Location = New System.Drawing.Point(0, 29)
        Me.grconEntry.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconEntry.Name = "grconEntry"
        Me.grconEntry.Size = New System.Drawing.Size(459, 82)
        Me.grconEntry.TabIndex = 6
        Me.grconEntry.Text = "Data Entry"
        '
        'ImageCollection2
        '
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection2.Images.SetKeyName(0, "edit.ico")
        Me.ImageCollection2.Images.SetKeyName(1, "add.ico")
        Me.ImageCollection2.Images.SetKeyName(2, "list.ico")
        '
        'grConMaindata
        '
        Me.grConMaindata.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.grConMaindata.EmbeddedNavigator.Buttons.Append.Visible = False
        Me.grConMaindata.EmbeddedNavigator.Buttons.CancelEdit.Visible = False
        Me.grConMaindata.EmbeddedNavigator.Buttons.Edit.Visible = False
        Me.grConMaindata.EmbeddedNavigator.Buttons.EndEdit.Visible = False
        Me.grConMaindata.EmbeddedNavigator.Buttons.Remove.Visible = False
        Me.grConMaindata.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMaindata.EmbeddedNavigator.Text = "NO.of Records "
        Me.grConMaindata.Font = New System.Drawing.Font("Consolas", 9.0!)
        Me.grConMaindata.Location = New System.Drawing.Point(0, 111)
        Me.grConMaindata.MainView = Me.grVwmaindata
        Me.grConMaindata.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMaindata.MenuManager = Me.barmgridbiregion
        Me.grConMaindata.Name = "grConMaindata"
        Me.grConMaindata.Size = New System.Drawing.Size(459, 242)
        Me.grConMaindata.TabIndex = 11
        Me.grConMaindata.UseEmbeddedNavigator = True
        Me.grConMaindata.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwmaindata})
        '
        'grVwmaindata
        '
        Me.grVwmaindata.GridControl = Me.grConMaindata
        Me.grVwmaindata.Name = "grVwmaindata"
        Me.grVwmaindata.OptionsCustomization.AllowColumnMoving = False
        Me.grVwmaindata.OptionsCustomization.AllowGroup = False
        Me.grVwmaindata.OptionsView.ShowGroupPanel = False
        '
        'frmNORBENORegionMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 353)
        Me.Controls.Add(Me.grConMaindata)
        Me.Controls.Add(Me.grconEntry)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmNORBENORegionMast"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NORBENO Region Master"
        CType(Me.cTxtRegionName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.barmgridbiregion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grconEntry.ResumeLayout(False)
        Me.grconEntry.PerformLayout()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConMaindata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwmaindata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents barmgridbiregion As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents lblRegionCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRegionName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents cTxtRegionName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtRegionCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents grconEntry As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents ImageCollection2 As DevExpress.Utils.ImageCollection
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents grConMaindata As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwmaindata As DevExpress.XtraGrid.Views.Grid.GridView
End Class
