Partial Public Class frmFormInventory
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormInventory))
        Me.imgInOutDocs = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grconinventory = New DevExpress.XtraGrid.GridControl()
        Me.grvwinventory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repochk = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpinvinwdetails = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplayinventory = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtinvinwdoctype = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtinvinwseries = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl48 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtinvinwtotalforms = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl47 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtinvinwformto = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl46 = New DevExpress.XtraEditors.LabelControl()
        Me.ntxtinvinwformfrom = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl45 = New DevExpress.XtraEditors.LabelControl()
        Me.leactype = New DevExpress.XtraEditors.LookUpEdit()
        Me.ntxtinvinwardno = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl40 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.ddpinvinward = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl44 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.imgInOutDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconinventory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwinventory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repochk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpinvinwdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpinvinwdetails.SuspendLayout()
        CType(Me.ctxtinvinwdoctype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtinvinwseries.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtinvinwtotalforms.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtinvinwformto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtinvinwformfrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leactype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtinvinwardno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpinvinward.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpinvinward.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgInOutDocs
        '
        Me.imgInOutDocs.ImageStream = CType(resources.GetObject("imgInOutDocs.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgInOutDocs.Images.SetKeyName(0, "Address-Book-2.png")
        Me.imgInOutDocs.Images.SetKeyName(1, "Arrow-Down.png")
        Me.imgInOutDocs.Images.SetKeyName(2, "Arrow-Left.png")
        Me.imgInOutDocs.Images.SetKeyName(3, "Arrow-Right.png")
        Me.imgInOutDocs.Images.SetKeyName(4, "Arrow-Up.png")
        Me.imgInOutDocs.Images.SetKeyName(5, "stop.png")
        Me.imgInOutDocs.Images.SetKeyName(6, "Number-1.png")
        Me.imgInOutDocs.Images.SetKeyName(7, "Ball.png")
        Me.imgInOutDocs.Images.SetKeyName(8, "Clock.png")
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(588, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 407)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(588, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 378)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(588, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 378)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "1_50.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "1_41.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "1_52.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "1_51.png")
        Me.ImageCollectionNew.InsertGalleryImage("removerow_16x16.png", "images/actions/removerow_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/removerow_16x16.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "removerow_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "1_66.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "RemoveDiacritics_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "1_66.png")
        Me.ImageCollectionNew.InsertGalleryImage("newitem_32x32.png", "images/actions/newitem_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/newitem_32x32.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "newitem_32x32.png")
        '
        'grconinventory
        '
        Me.grconinventory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconinventory.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconinventory.Location = New System.Drawing.Point(0, 181)
        Me.grconinventory.MainView = Me.grvwinventory
        Me.grconinventory.Margin = New System.Windows.Forms.Padding(2)
        Me.grconinventory.Name = "grconinventory"
        Me.grconinventory.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repochk})
        Me.grconinventory.Size = New System.Drawing.Size(588, 226)
        Me.grconinventory.TabIndex = 16
        Me.grconinventory.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwinventory, Me.GridView5})
        '
        'grvwinventory
        '
        Me.grvwinventory.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwinventory.Appearance.Row.Options.UseFont = True
        Me.grvwinventory.ColumnPanelRowHeight = 30
        Me.grvwinventory.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn2, Me.GridColumn3, Me.GridColumn7, Me.GridColumn4, Me.GridColumn8, Me.GridColumn5})
        Me.grvwinventory.GridControl = Me.grconinventory
        Me.grvwinventory.Name = "grvwinventory"
        Me.grvwinventory.OptionsSelection.MultiSelect = True
        Me.grvwinventory.OptionsView.ShowAutoFilterRow = True
        Me.grvwinventory.OptionsView.ShowGroupPanel = False
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "Select"
        Me.GridColumn6.ColumnEdit = Me.repochk
        Me.GridColumn6.FieldName = "isselected"
        Me.GridColumn6.Name = "col_select"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        Me.GridColumn6.Width = 50
        '
        'repochk
        '
        Me.repochk.AutoHeight = False
        Me.repochk.Caption = "Check"
        Me.repochk.Name = "repochk"
        Me.repochk.ValueChecked = 1.0!
        Me.repochk.ValueGrayed = 0.0!
        Me.repochk.ValueUnchecked = 0.0!
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Document Type"
        Me.GridColumn2.FieldName = "doctype"
        Me.GridColumn2.Name = "col_doctype"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 86
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Series Range"
        Me.GridColumn3.FieldName = "seriesrange"
        Me.GridColumn3.Name = "col_seriesrange"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 70
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.Caption = "Form Count"
        Me.GridColumn7.FieldName = "formcount"
        Me.GridColumn7.Name = "col_formcount"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 3
        Me.GridColumn7.Width = 60
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.Caption = "From"
        Me.GridColumn4.FieldName = "fromno"
        Me.GridColumn4.Name = "col_from"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.Caption = "To"
        Me.GridColumn8.FieldName = "tono"
        Me.GridColumn8.Name = "col_to"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 5
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.Caption = "Remarks"
        Me.GridColumn5.FieldName = "remarks"
        Me.GridColumn5.Name = "col_remarks"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 6
        Me.GridColumn5.Width = 144
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.grconinventory
        Me.GridView5.Name = "GridView5"
        '
        'grpinvinwdetails
        '
        Me.grpinvinwdetails.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpinvinwdetails.Appearance.Options.UseFont = True
        Me.grpinvinwdetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpinvinwdetails.AppearanceCaption.Options.UseFont = True
        Me.grpinvinwdetails.Controls.Add(Me.DNFillDisplayinventory)
        Me.grpinvinwdetails.Controls.Add(Me.ctxtinvinwdoctype)
        Me.grpinvinwdetails.Controls.Add(Me.ctxtinvinwseries)
        Me.grpinvinwdetails.Controls.Add(Me.LabelControl48)
        Me.grpinvinwdetails.Controls.Add(Me.ntxtinvinwtotalforms)
        Me.grpinvinwdetails.Controls.Add(Me.LabelControl47)
        Me.grpinvinwdetails.Controls.Add(Me.ntxtinvinwformto)
        Me.grpinvinwdetails.Controls.Add(Me.LabelControl46)
        Me.grpinvinwdetails.Controls.Add(Me.ntxtinvinwformfrom)
        Me.grpinvinwdetails.Controls.Add(Me.LabelControl45)
        Me.grpinvinwdetails.Controls.Add(Me.leactype)
        Me.grpinvinwdetails.Controls.Add(Me.ntxtinvinwardno)
        Me.grpinvinwdetails.Controls.Add(Me.LabelControl40)
        Me.grpinvinwdetails.Controls.Add(Me.LabelControl42)
        Me.grpinvinwdetails.Controls.Add(Me.LabelControl43)
        Me.grpinvinwdetails.Controls.Add(Me.ddpinvinward)
        Me.grpinvinwdetails.Controls.Add(Me.LabelControl44)
        Me.grpinvinwdetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpinvinwdetails.Location = New System.Drawing.Point(0, 29)
        Me.grpinvinwdetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grpinvinwdetails.Name = "grpinvinwdetails"
        Me.grpinvinwdetails.Size = New System.Drawing.Size(588, 152)
        Me.grpinvinwdetails.TabIndex = 15
        Me.grpinvinwdetails.Text = "Inventory Details"
        '
        'DNFillDisplayinventory
        '
        Me.DNFillDisplayinventory.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplayinventory.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplayinventory.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplayinventory.Appearance.Options.UseBackColor = True
        Me.DNFillDisplayinventory.Appearance.Options.UseFont = True
        Me.DNFillDisplayinventory.Appearance.Options.UseForeColor = True
        Me.DNFillDisplayinventory.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplayinventory.Buttons.Append.Visible = False
        Me.DNFillDisplayinventory.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplayinventory.Buttons.EndEdit.Visible = False
        Me.DNFillDisplayinventory.Buttons.NextPage.Visible = False
        Me.DNFillDisplayinventory.Buttons.PrevPage.Visible = False
        Me.DNFillDisplayinventory.Buttons.Remove.Visible = False
        Me.DNFillDisplayinventory.Location = New System.Drawing.Point(420, 0)
        Me.DNFillDisplayinventory.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.DNFillDisplayinventory.Name = "DNFillDisplayinventory"
        Me.DNFillDisplayinventory.Size = New System.Drawing.Size(158, 22)
        Me.DNFillDisplayinventory.TabIndex = 180
        Me.DNFillDisplayinventory.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplayinventory.TextStringFormat = "Record {0} of {1}"
        '
        'ctxtinvinwdoctype
        '
        Me.ctxtinvinwdoctype.Enabled = False
        Me.ctxtinvinwdoctype.Location = New System.Drawing.Point(135, 76)
        Me.ctxtinvinwdoctype.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtinvinwdoctype.Name = "ctxtinvinwdoctype"
        Me.ctxtinvinwdoctype.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtinvinwdoctype.Size = New System.Drawing.Size(317, 22)
        Me.ctxtinvinwdoctype.StyleController = Me.stcTextController
        Me.ctxtinvinwdoctype.TabIndex = 17
        '
        'ctxtinvinwseries
        '
        Me.ctxtinvinwseries.Enabled = False
        Me.ctxtinvinwseries.Location = New System.Drawing.Point(327, 126)
        Me.ctxtinvinwseries.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtinvinwseries.Name = "ctxtinvinwseries"
        Me.ctxtinvinwseries.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtinvinwseries.Size = New System.Drawing.Size(125, 22)
        Me.ctxtinvinwseries.StyleController = Me.stcTextController
        Me.ctxtinvinwseries.TabIndex = 15
        Me.ctxtinvinwseries.Visible = False
        '
        'LabelControl48
        '
        Me.LabelControl48.Location = New System.Drawing.Point(245, 129)
        Me.LabelControl48.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl48.Name = "LabelControl48"
        Me.LabelControl48.Size = New System.Drawing.Size(72, 16)
        Me.LabelControl48.StyleController = Me.stcLabelController
        Me.LabelControl48.TabIndex = 16
        Me.LabelControl48.Text = "Series Range:"
        Me.LabelControl48.Visible = False
        '
        'ntxtinvinwtotalforms
        '
        Me.ntxtinvinwtotalforms.Enabled = False
        Me.ntxtinvinwtotalforms.Location = New System.Drawing.Point(135, 126)
        Me.ntxtinvinwtotalforms.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtinvinwtotalforms.Name = "ntxtinvinwtotalforms"
        Me.ntxtinvinwtotalforms.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtinvinwtotalforms.Size = New System.Drawing.Size(103, 22)
        Me.ntxtinvinwtotalforms.StyleController = Me.stcTextController
        Me.ntxtinvinwtotalforms.TabIndex = 13
        '
        'LabelControl47
        '
        Me.LabelControl47.Location = New System.Drawing.Point(14, 129)
        Me.LabelControl47.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(111, 16)
        Me.LabelControl47.StyleController = Me.stcLabelController
        Me.LabelControl47.TabIndex = 14
        Me.LabelControl47.Text = "Total Forms/Invoices:"
        '
        'ntxtinvinwformto
        '
        Me.ntxtinvinwformto.Enabled = False
        Me.ntxtinvinwformto.Location = New System.Drawing.Point(327, 101)
        Me.ntxtinvinwformto.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtinvinwformto.Name = "ntxtinvinwformto"
        Me.ntxtinvinwformto.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtinvinwformto.Size = New System.Drawing.Size(125, 22)
        Me.ntxtinvinwformto.StyleController = Me.stcTextController
        Me.ntxtinvinwformto.TabIndex = 11
        '
        'LabelControl46
        '
        Me.LabelControl46.Location = New System.Drawing.Point(245, 104)
        Me.LabelControl46.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl46.Name = "LabelControl46"
        Me.LabelControl46.Size = New System.Drawing.Size(73, 16)
        Me.LabelControl46.StyleController = Me.stcLabelController
        Me.LabelControl46.TabIndex = 12
        Me.LabelControl46.Text = "Form # To:"
        '
        'ntxtinvinwformfrom
        '
        Me.ntxtinvinwformfrom.Enabled = False
        Me.ntxtinvinwformfrom.Location = New System.Drawing.Point(135, 101)
        Me.ntxtinvinwformfrom.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtinvinwformfrom.Name = "ntxtinvinwformfrom"
        Me.ntxtinvinwformfrom.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtinvinwformfrom.Size = New System.Drawing.Size(103, 22)
        Me.ntxtinvinwformfrom.StyleController = Me.stcTextController
        Me.ntxtinvinwformfrom.TabIndex = 9
        '
        'LabelControl45
        '
        Me.LabelControl45.Location = New System.Drawing.Point(14, 104)
        Me.LabelControl45.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl45.StyleController = Me.stcLabelController
        Me.LabelControl45.TabIndex = 10
        Me.LabelControl45.Text = "Form # From:"
        '
        'leactype
        '
        Me.leactype.Enabled = False
        Me.leactype.Location = New System.Drawing.Point(135, 51)
        Me.leactype.Margin = New System.Windows.Forms.Padding(2)
        Me.leactype.MenuManager = Me.brMainMenu
        Me.leactype.Name = "leactype"
        Me.leactype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leactype.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("reftype_id", "reftype_id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("reftype_name", "Document Type")})
        Me.leactype.Properties.DisplayMember = "reftype_name"
        Me.leactype.Properties.NullText = ""
        Me.leactype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leactype.Properties.ValueMember = "reftype_id"
        Me.leactype.Size = New System.Drawing.Size(317, 22)
        Me.leactype.StyleController = Me.stcTextController
        Me.leactype.TabIndex = 2
        '
        'ntxtinvinwardno
        '
        Me.ntxtinvinwardno.Enabled = False
        Me.ntxtinvinwardno.Location = New System.Drawing.Point(135, 26)
        Me.ntxtinvinwardno.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtinvinwardno.Name = "ntxtinvinwardno"
        Me.ntxtinvinwardno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtinvinwardno.Size = New System.Drawing.Size(103, 22)
        Me.ntxtinvinwardno.StyleController = Me.stcTextController
        Me.ntxtinvinwardno.TabIndex = 0
        '
        'LabelControl40
        '
        Me.LabelControl40.Location = New System.Drawing.Point(14, 29)
        Me.LabelControl40.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(66, 16)
        Me.LabelControl40.StyleController = Me.stcLabelController
        Me.LabelControl40.TabIndex = 8
        Me.LabelControl40.Text = "Inward No:"
        '
        'LabelControl42
        '
        Me.LabelControl42.Location = New System.Drawing.Point(14, 54)
        Me.LabelControl42.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(79, 16)
        Me.LabelControl42.StyleController = Me.stcLabelController
        Me.LabelControl42.TabIndex = 6
        Me.LabelControl42.Text = "Acionador As*"
        '
        'LabelControl43
        '
        Me.LabelControl43.Location = New System.Drawing.Point(14, 79)
        Me.LabelControl43.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(54, 16)
        Me.LabelControl43.StyleController = Me.stcLabelController
        Me.LabelControl43.TabIndex = 4
        Me.LabelControl43.Text = "Doc. Type"
        '
        'ddpinvinward
        '
        Me.ddpinvinward.EditValue = Nothing
        Me.ddpinvinward.Enabled = False
        Me.ddpinvinward.Location = New System.Drawing.Point(327, 26)
        Me.ddpinvinward.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpinvinward.Name = "ddpinvinward"
        Me.ddpinvinward.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpinvinward.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpinvinward.Size = New System.Drawing.Size(125, 22)
        Me.ddpinvinward.StyleController = Me.stcTextController
        Me.ddpinvinward.TabIndex = 1
        '
        'LabelControl44
        '
        Me.LabelControl44.Location = New System.Drawing.Point(245, 29)
        Me.LabelControl44.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(29, 16)
        Me.LabelControl44.StyleController = Me.stcLabelController
        Me.LabelControl44.TabIndex = 0
        Me.LabelControl44.Text = "Date:"
        '
        'frmFormInventory
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 407)
        Me.Controls.Add(Me.grconinventory)
        Me.Controls.Add(Me.grpinvinwdetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmFormInventory"
        Me.Text = "Form Inventory"
        CType(Me.imgInOutDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconinventory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwinventory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repochk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpinvinwdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpinvinwdetails.ResumeLayout(False)
        Me.grpinvinwdetails.PerformLayout()
        CType(Me.ctxtinvinwdoctype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtinvinwseries.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtinvinwtotalforms.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtinvinwformto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtinvinwformfrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leactype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtinvinwardno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpinvinward.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpinvinward.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
