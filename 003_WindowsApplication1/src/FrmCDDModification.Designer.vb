<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCDDModification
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDDModification))
        Me.imgBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grpnsdladdressdetails = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem()
        Me.GrpTop = New DevExpress.XtraEditors.GroupControl()
        Me.LePEP = New DevExpress.XtraEditors.LookUpEdit()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LeRiskType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LblPEP = New DevExpress.XtraEditors.LabelControl()
        Me.LblRiskType = New DevExpress.XtraEditors.LabelControl()
        Me.LblPanNo = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtPANNo = New DevExpress.XtraEditors.TextEdit()
        Me.PnlMain = New DevExpress.XtraEditors.PanelControl()
        Me.chkselectall = New DevExpress.XtraEditors.CheckEdit()
        Me.GrConMain = New DevExpress.XtraGrid.GridControl()
        Me.GrVwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.imgBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpnsdladdressdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpTop.SuspendLayout()
        CType(Me.LePEP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeRiskType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPANNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlMain.SuspendLayout()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgBankMaster
        '
        Me.imgBankMaster.ImageStream = CType(resources.GetObject("imgBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgBankMaster.Images.SetKeyName(0, "Add.ico")
        Me.imgBankMaster.Images.SetKeyName(1, "Edit.ico")
        Me.imgBankMaster.Images.SetKeyName(2, "Delete.ico")
        Me.imgBankMaster.Images.SetKeyName(3, "PersonsearchS-16x16.png")
        Me.imgBankMaster.Images.SetKeyName(4, "Botexit.ico")
        Me.imgBankMaster.Images.SetKeyName(5, "ZENSATRO_Excel.png")
        '
        'grpnsdladdressdetails
        '
        Me.grpnsdladdressdetails.CustomizationFormText = "Address Details"
        Me.grpnsdladdressdetails.Location = New System.Drawing.Point(0, 62)
        Me.grpnsdladdressdetails.Name = "grpnsdladdressdetails"
        Me.grpnsdladdressdetails.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.grpnsdladdressdetails.Size = New System.Drawing.Size(514, 312)
        Me.grpnsdladdressdetails.Text = "Address Details"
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
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Tools"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1061, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 446)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1061, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 417)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1061, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 417)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "printer_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "exit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "refresh_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "unfind_32x32.png")
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "."
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'stbarstatus
        '
        Me.stbarstatus.Id = 1
        Me.stbarstatus.Name = "stbarstatus"
        Me.stbarstatus.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "Inward Date :"
        Me.BarStaticItem2.Id = 2
        Me.BarStaticItem2.Name = "BarStaticItem2"
        Me.BarStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barStaticItemfrmInwardDate
        '
        Me.barStaticItemfrmInwardDate.Id = 3
        Me.barStaticItemfrmInwardDate.Name = "barStaticItemfrmInwardDate"
        Me.barStaticItemfrmInwardDate.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "Inward Date :"
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = "BarStaticItem3"
        Me.BarStaticItem3.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'stbarMaker
        '
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = "stbarMaker"
        Me.stbarMaker.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'GrpTop
        '
        Me.GrpTop.Controls.Add(Me.LePEP)
        Me.GrpTop.Controls.Add(Me.LeRiskType)
        Me.GrpTop.Controls.Add(Me.LblPEP)
        Me.GrpTop.Controls.Add(Me.LblRiskType)
        Me.GrpTop.Controls.Add(Me.LblPanNo)
        Me.GrpTop.Controls.Add(Me.cTxtPANNo)
        Me.GrpTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpTop.Location = New System.Drawing.Point(0, 29)
        Me.GrpTop.Name = "GrpTop"
        Me.GrpTop.Size = New System.Drawing.Size(1061, 64)
        Me.GrpTop.TabIndex = 4
        '
        'LePEP
        '
        Me.LePEP.Location = New System.Drawing.Point(543, 31)
        Me.LePEP.MenuManager = Me.brMainMenu
        Me.LePEP.Name = "LePEP"
        Me.LePEP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LePEP.Properties.NullText = ""
        Me.LePEP.Size = New System.Drawing.Size(149, 22)
        Me.LePEP.StyleController = Me.StyleController1
        Me.LePEP.TabIndex = 5
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'LeRiskType
        '
        Me.LeRiskType.Location = New System.Drawing.Point(315, 31)
        Me.LeRiskType.MenuManager = Me.brMainMenu
        Me.LeRiskType.Name = "LeRiskType"
        Me.LeRiskType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeRiskType.Properties.NullText = ""
        Me.LeRiskType.Size = New System.Drawing.Size(149, 22)
        Me.LeRiskType.StyleController = Me.StyleController1
        Me.LeRiskType.TabIndex = 4
        '
        'LblPEP
        '
        Me.LblPEP.Location = New System.Drawing.Point(478, 34)
        Me.LblPEP.Name = "LblPEP"
        Me.LblPEP.Size = New System.Drawing.Size(55, 16)
        Me.LblPEP.StyleController = Me.StyleController1
        Me.LblPEP.TabIndex = 3
        Me.LblPEP.Text = "PEP Flag"
        '
        'LblRiskType
        '
        Me.LblRiskType.Location = New System.Drawing.Point(251, 34)
        Me.LblRiskType.Name = "LblRiskType"
        Me.LblRiskType.Size = New System.Drawing.Size(58, 16)
        Me.LblRiskType.StyleController = Me.StyleController1
        Me.LblRiskType.TabIndex = 2
        Me.LblRiskType.Text = "Risk Type"
        '
        'LblPanNo
        '
        Me.LblPanNo.Location = New System.Drawing.Point(25, 34)
        Me.LblPanNo.Name = "LblPanNo"
        Me.LblPanNo.Size = New System.Drawing.Size(47, 16)
        Me.LblPanNo.StyleController = Me.StyleController1
        Me.LblPanNo.TabIndex = 1
        Me.LblPanNo.Text = "Pan No."
        '
        'cTxtPANNo
        '
        Me.cTxtPANNo.Location = New System.Drawing.Point(80, 31)
        Me.cTxtPANNo.MenuManager = Me.brMainMenu
        Me.cTxtPANNo.Name = "cTxtPANNo"
        Me.cTxtPANNo.Properties.CharacterCasing = CharacterCasing.Upper
        Me.cTxtPANNo.Size = New System.Drawing.Size(162, 22)
        Me.cTxtPANNo.StyleController = Me.StyleController1
        Me.cTxtPANNo.TabIndex = 0
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.chkselectall)
        Me.PnlMain.Controls.Add(Me.GrConMain)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 93)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(1061, 353)
        Me.PnlMain.TabIndex = 5
        '
        'chkselectall
        '
        Me.chkselectall.Location = New System.Drawing.Point(22, 37)
        Me.chkselectall.MenuManager = Me.brMainMenu
        Me.chkselectall.Name = "chkselectall"
        Me.chkselectall.Properties.Caption = "All"
        Me.chkselectall.Size = New System.Drawing.Size(65, 19)
        Me.chkselectall.TabIndex = 1
        '
        'GrConMain
        '
        Me.GrConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConMain.Location = New System.Drawing.Point(2, 2)
        Me.GrConMain.MainView = Me.GrVwMain
        Me.GrConMain.MenuManager = Me.brMainMenu
        Me.GrConMain.Name = "GrConMain"
        Me.GrConMain.Size = New System.Drawing.Size(1057, 349)
        Me.GrConMain.TabIndex = 0
        Me.GrConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwMain})
        '
        'GrVwMain
        '
        Me.GrVwMain.GridControl = Me.GrConMain
        Me.GrVwMain.Name = "GrVwMain"
        '
        'FrmCDDModification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1061, 446)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.GrpTop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmCDDModification"
        Me.Text = "CDD Modification"
        CType(Me.imgBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpnsdladdressdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpTop.ResumeLayout(False)
        Me.GrpTop.PerformLayout()
        CType(Me.LePEP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeRiskType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPANNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlMain.ResumeLayout(False)
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
