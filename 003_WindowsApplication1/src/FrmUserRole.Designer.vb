<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUserRole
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUserRole))
        Me.RepoItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl3 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl4 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl5 = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.imgcollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.grpUserRole = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.LblUserRole = New DevExpress.XtraEditors.LabelControl()
        Me.leUserRole = New DevExpress.XtraEditors.LookUpEdit()
        Me.grConUserRole = New DevExpress.XtraGrid.GridControl()
        Me.grVwUserRole = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.coperator = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.nselected = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RepoItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpUserRole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUserRole.SuspendLayout()
        CType(Me.leUserRole.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConUserRole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwUserRole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepoItemCheckEdit
        '
        Me.RepoItemCheckEdit.AutoHeight = False
        Me.RepoItemCheckEdit.Caption = "Check"
        Me.RepoItemCheckEdit.Name = "RepoItemCheckEdit"
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.BarDockControl2)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl3)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl4)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl5)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1})
        Me.brMainMenu.MaxItemId = 1
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Main menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.Text = "Main menu"
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl2.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl2.Size = New System.Drawing.Size(504, 29)
        '
        'BarDockControl3
        '
        Me.BarDockControl3.CausesValidation = False
        Me.BarDockControl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl3.Location = New System.Drawing.Point(0, 536)
        Me.BarDockControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl3.Size = New System.Drawing.Size(504, 0)
        '
        'BarDockControl4
        '
        Me.BarDockControl4.CausesValidation = False
        Me.BarDockControl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl4.Location = New System.Drawing.Point(0, 29)
        Me.BarDockControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl4.Size = New System.Drawing.Size(0, 507)
        '
        'BarDockControl5
        '
        Me.BarDockControl5.CausesValidation = False
        Me.BarDockControl5.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl5.Location = New System.Drawing.Point(504, 29)
        Me.BarDockControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl5.Size = New System.Drawing.Size(0, 507)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "image_9.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "image_10.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "image_11.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "image_12.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "image_13.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "save_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "image_15.png")
        Me.ImageCollectionNew.InsertGalleryImage("apply.png", "images/actions/apply.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply.png"), 7)
        Me.ImageCollectionNew.Images.SetKeyName(7, "apply.png")
        Me.ImageCollectionNew.Images.SetKeyName(8, "image_sm.gif")
        Me.ImageCollectionNew.InsertGalleryImage("close2_16x16.png", "images/actions/close2_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/close2_16x16.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "close2_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("save_16x16.png", "images/save/save_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/save/save_16x16.png"), 10)
        Me.ImageCollectionNew.Images.SetKeyName(10, "save_16x16.png")
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'imgcollection
        '
        Me.imgcollection.ImageStream = CType(resources.GetObject("imgcollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgcollection.Images.SetKeyName(0, "1.bmp")
        Me.imgcollection.Images.SetKeyName(1, "2.bmp")
        Me.imgcollection.Images.SetKeyName(2, "3.bmp")
        Me.imgcollection.Images.SetKeyName(3, "4.bmp")
        Me.imgcollection.Images.SetKeyName(4, "5.bmp")
        Me.imgcollection.Images.SetKeyName(5, "6.bmp")
        Me.imgcollection.Images.SetKeyName(6, "7.bmp")
        Me.imgcollection.Images.SetKeyName(7, "8.bmp")
        Me.imgcollection.Images.SetKeyName(8, "9.bmp")
        Me.imgcollection.Images.SetKeyName(9, "10.bmp")
        Me.imgcollection.Images.SetKeyName(10, "11.bmp")
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'grpUserRole
        '
        Me.grpUserRole.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUserRole.AppearanceCaption.Options.UseFont = True
        Me.grpUserRole.Controls.Add(Me.DNFillDisplay)
        Me.grpUserRole.Controls.Add(Me.LblUserRole)
        Me.grpUserRole.Controls.Add(Me.leUserRole)
        Me.grpUserRole.Location = New System.Drawing.Point(1, 38)
        Me.grpUserRole.Name = "grpUserRole"
        Me.grpUserRole.Size = New System.Drawing.Size(535, 78)
        Me.grpUserRole.TabIndex = 0
        Me.grpUserRole.Text = "User Role"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(296, 0)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(206, 24)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 235
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "Record {0} of {1}"
        '
        'LblUserRole
        '
        Me.LblUserRole.Location = New System.Drawing.Point(11, 39)
        Me.LblUserRole.Name = "LblUserRole"
        Me.LblUserRole.Size = New System.Drawing.Size(63, 18)
        Me.LblUserRole.StyleController = Me.stccLabelController
        Me.LblUserRole.TabIndex = 1
        Me.LblUserRole.Text = "User Role"
        '
        'leUserRole
        '
        Me.leUserRole.Location = New System.Drawing.Point(84, 36)
        Me.leUserRole.MenuManager = Me.brMainMenu
        Me.leUserRole.Name = "leUserRole"
        Me.leUserRole.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leUserRole.Properties.Appearance.Options.UseFont = True
        Me.leUserRole.Properties.AutoHeight = False
        Me.leUserRole.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leUserRole.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.leUserRole.Properties.DisplayMember = "userrole"
        Me.leUserRole.Properties.NullText = ""
        Me.leUserRole.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leUserRole.Properties.ShowHeader = False
        Me.leUserRole.Size = New System.Drawing.Size(407, 25)
        Me.leUserRole.StyleController = Me.stccTextController
        Me.leUserRole.TabIndex = 0
        '
        'grConUserRole
        '
        Me.grConUserRole.Location = New System.Drawing.Point(5, 123)
        Me.grConUserRole.MainView = Me.grVwUserRole
        Me.grConUserRole.MenuManager = Me.brMainMenu
        Me.grConUserRole.Name = "grConUserRole"
        Me.grConUserRole.Size = New System.Drawing.Size(498, 411)
        Me.grConUserRole.TabIndex = 9
        Me.grConUserRole.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUserRole})
        '
        'grVwUserRole
        '
        Me.grVwUserRole.ColumnPanelRowHeight = 30
        Me.grVwUserRole.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.coperator, Me.nselected})
        Me.grVwUserRole.GridControl = Me.grConUserRole
        Me.grVwUserRole.Name = "grVwUserRole"
        Me.grVwUserRole.OptionsCustomization.AllowColumnMoving = False
        Me.grVwUserRole.OptionsCustomization.AllowGroup = False
        Me.grVwUserRole.OptionsMenu.EnableColumnMenu = False
        Me.grVwUserRole.OptionsView.ColumnAutoWidth = False
        Me.grVwUserRole.OptionsView.ShowAutoFilterRow = True
        Me.grVwUserRole.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwUserRole.OptionsView.ShowGroupPanel = False
        '
        'coperator
        '
        Me.coperator.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.coperator.AppearanceCell.Options.UseFont = True
        Me.coperator.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.coperator.AppearanceHeader.Options.UseFont = True
        Me.coperator.AppearanceHeader.Options.UseTextOptions = True
        Me.coperator.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.coperator.Caption = "Operator"
        Me.coperator.FieldName = "COPERATOR"
        Me.coperator.Name = "coperator"
        Me.coperator.OptionsColumn.AllowSize = False
        Me.coperator.OptionsFilter.AllowFilter = False
        Me.coperator.Visible = True
        Me.coperator.VisibleIndex = 0
        Me.coperator.Width = 280
        '
        'nselected
        '
        Me.nselected.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nselected.AppearanceCell.Options.UseFont = True
        Me.nselected.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nselected.AppearanceHeader.Options.UseFont = True
        Me.nselected.AppearanceHeader.Options.UseTextOptions = True
        Me.nselected.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.nselected.Caption = "Select"
        Me.nselected.ColumnEdit = Me.RepoItemCheckEdit
        Me.nselected.FieldName = "nselected"
        Me.nselected.Name = "nselected"
        Me.nselected.OptionsColumn.AllowSize = False
        Me.nselected.OptionsFilter.AllowFilter = False
        Me.nselected.Visible = True
        Me.nselected.VisibleIndex = 1
        Me.nselected.Width = 170
        '
        'FrmUserRole
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 536)
        Me.Controls.Add(Me.grConUserRole)
        Me.Controls.Add(Me.grpUserRole)
        Me.Controls.Add(Me.BarDockControl4)
        Me.Controls.Add(Me.BarDockControl5)
        Me.Controls.Add(Me.BarDockControl3)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmUserRole"
        Me.Text = "User Role"
        CType(Me.RepoItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpUserRole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUserRole.ResumeLayout(False)
        Me.grpUserRole.PerformLayout()
        CType(Me.leUserRole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConUserRole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwUserRole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl5 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
    Friend WithEvents grpUserRole As DevExpress.XtraEditors.GroupControl
    Friend WithEvents leUserRole As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LblUserRole As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConUserRole As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwUserRole As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents coperator As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents nselected As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepoItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class
