<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutosmsmailsetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutosmsmailsetting))
        Me.pnGrid = New DevExpress.XtraEditors.PanelControl()
        Me.gcDocumentProofDetails = New DevExpress.XtraEditors.GroupControl()
        Me.grConSMSsetting = New DevExpress.XtraGrid.GridControl()
        Me.grvwSMSsetting = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepSendDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepRecdDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepAgreementDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgClientfranking = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.gcDocumentProofDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDocumentProofDetails.SuspendLayout()
        CType(Me.grConSMSsetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSMSsetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepSendDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepSendDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepRecdDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepRecdDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepAgreementDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepAgreementDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgClientfranking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.gcDocumentProofDetails)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 29)
        Me.pnGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(1122, 393)
        Me.pnGrid.TabIndex = 15
        '
        'gcDocumentProofDetails
        '
        Me.gcDocumentProofDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcDocumentProofDetails.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.gcDocumentProofDetails.Appearance.Options.UseFont = True
        Me.gcDocumentProofDetails.Appearance.Options.UseForeColor = True
        Me.gcDocumentProofDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcDocumentProofDetails.AppearanceCaption.Options.UseFont = True
        Me.gcDocumentProofDetails.Controls.Add(Me.grConSMSsetting)
        Me.gcDocumentProofDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDocumentProofDetails.Location = New System.Drawing.Point(2, 2)
        Me.gcDocumentProofDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcDocumentProofDetails.Name = "gcDocumentProofDetails"
        Me.gcDocumentProofDetails.Size = New System.Drawing.Size(1118, 389)
        Me.gcDocumentProofDetails.TabIndex = 4
        Me.gcDocumentProofDetails.Text = "SMS Setting"
        '
        'grConSMSsetting
        '
        Me.grConSMSsetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSMSsetting.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSMSsetting.Location = New System.Drawing.Point(2, 21)
        Me.grConSMSsetting.MainView = Me.grvwSMSsetting
        Me.grConSMSsetting.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSMSsetting.Name = "grConSMSsetting"
        Me.grConSMSsetting.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepSendDate, Me.RepRecdDate, Me.RepAgreementDate})
        Me.grConSMSsetting.Size = New System.Drawing.Size(1114, 366)
        Me.grConSMSsetting.TabIndex = 0
        Me.grConSMSsetting.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSMSsetting})
        '
        'grvwSMSsetting
        '
        Me.grvwSMSsetting.ColumnPanelRowHeight = 25
        Me.grvwSMSsetting.GridControl = Me.grConSMSsetting
        Me.grvwSMSsetting.Name = "grvwSMSsetting"
        Me.grvwSMSsetting.OptionsFind.FindDelay = 100
        Me.grvwSMSsetting.OptionsView.ShowGroupPanel = False
        '
        'RepSendDate
        '
        Me.RepSendDate.AutoHeight = False
        Me.RepSendDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepSendDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepSendDate.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.RepSendDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepSendDate.EditFormat.FormatString = "dd/MM/yyyy"
        Me.RepSendDate.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepSendDate.Mask.EditMask = "dd/MM/yyyy"
        Me.RepSendDate.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepSendDate.Name = "RepSendDate"
        '
        'RepRecdDate
        '
        Me.RepRecdDate.AutoHeight = False
        Me.RepRecdDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepRecdDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepRecdDate.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.RepRecdDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepRecdDate.EditFormat.FormatString = "dd/MM/yyyy"
        Me.RepRecdDate.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepRecdDate.Mask.EditMask = "dd/MM/yyyy"
        Me.RepRecdDate.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepRecdDate.Name = "RepRecdDate"
        '
        'RepAgreementDate
        '
        Me.RepAgreementDate.AutoHeight = False
        Me.RepAgreementDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepAgreementDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepAgreementDate.Mask.EditMask = ""
        Me.RepAgreementDate.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.RepAgreementDate.Name = "RepAgreementDate"
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgClientfranking
        '
        Me.imgClientfranking.ImageStream = CType(resources.GetObject("imgClientfranking.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgClientfranking.Images.SetKeyName(0, "REFRESH.png")
        Me.imgClientfranking.Images.SetKeyName(1, "SAVE.png")
        Me.imgClientfranking.Images.SetKeyName(2, "LD_EXCEL.png")
        Me.imgClientfranking.Images.SetKeyName(3, "LD_SEARCH.png")
        Me.imgClientfranking.Images.SetKeyName(4, "NEW EXIT 24-1.png")
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "refresh_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "cancel_16x16.png")
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 393)
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Tools"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1122, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 422)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1122, 0)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1122, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 393)
        '
        'ToolTipController
        '
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'frmAutosmsmailsetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1122, 422)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAutosmsmailsetting"
        Me.Text = "Auto SMS Mail Setting"
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.gcDocumentProofDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDocumentProofDetails.ResumeLayout(False)
        CType(Me.grConSMSsetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSMSsetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepSendDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepSendDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepRecdDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepRecdDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepAgreementDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepAgreementDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgClientfranking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
