<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLDJVTransfer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDJVTransfer))
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.imgcollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.grConTransmit = New DevExpress.XtraGrid.GridControl()
        Me.grVwTransmit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCHK1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryTransmit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Status = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.commonno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Actype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Tdate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.nchkTransmitAll = New DevExpress.XtraEditors.CheckEdit()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkTransmitAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageIndex = 2
        Me.cmdExit.ImageList = Me.imgcollection
        Me.cmdExit.Location = New System.Drawing.Point(86, 1)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(37, 30)
        Me.cmdExit.TabIndex = 242
        Me.cmdExit.ToolTip = "Exit"
        '
        'imgcollection
        '
        Me.imgcollection.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgcollection.ImageStream = CType(resources.GetObject("imgcollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgcollection.Images.SetKeyName(0, "refresh.ico")
        Me.imgcollection.Images.SetKeyName(1, "Save.ico")
        Me.imgcollection.Images.SetKeyName(2, "Exit.ico")
        Me.imgcollection.Images.SetKeyName(3, "save.jpg")
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageIndex = 3
        Me.cmdSave.ImageList = Me.imgcollection
        Me.cmdSave.Location = New System.Drawing.Point(44, 1)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(36, 30)
        Me.cmdSave.TabIndex = 241
        Me.cmdSave.ToolTip = "Save"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageIndex = 0
        Me.cmdRefresh.ImageList = Me.imgcollection
        Me.cmdRefresh.Location = New System.Drawing.Point(5, 1)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(35, 30)
        Me.cmdRefresh.TabIndex = 240
        Me.cmdRefresh.ToolTip = "Refresh"
        '
        'grConTransmit
        '
        Me.grConTransmit.Location = New System.Drawing.Point(5, 40)
        Me.grConTransmit.MainView = Me.grVwTransmit
        Me.grConTransmit.Name = "grConTransmit"
        Me.grConTransmit.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryTransmit})
        Me.grConTransmit.Size = New System.Drawing.Size(608, 231)
        Me.grConTransmit.TabIndex = 274
        Me.grConTransmit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTransmit, Me.GridView2})
        '
        'grVwTransmit
        '
        Me.grVwTransmit.ColumnPanelRowHeight = 30
        Me.grVwTransmit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCLIENTCODE, Me.CCLIENTNAME, Me.CCHK1, Me.Status, Me.commonno, Me.Actype, Me.Tdate})
        Me.grVwTransmit.GridControl = Me.grConTransmit
        Me.grVwTransmit.Name = "grVwTransmit"
        Me.grVwTransmit.OptionsDetail.AutoZoomDetail = True
        Me.grVwTransmit.OptionsMenu.EnableColumnMenu = False
        Me.grVwTransmit.OptionsPrint.AutoWidth = False
        Me.grVwTransmit.OptionsView.ColumnAutoWidth = False
        Me.grVwTransmit.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwTransmit.OptionsView.ShowGroupPanel = False
        '
        'CCLIENTCODE
        '
        Me.CCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTCODE.Caption = "Code"
        Me.CCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCLIENTCODE.Name = "CCLIENTCODE"
        Me.CCLIENTCODE.OptionsFilter.AllowFilter = False
        Me.CCLIENTCODE.Visible = True
        Me.CCLIENTCODE.VisibleIndex = 0
        Me.CCLIENTCODE.Width = 100
        '
        'CCLIENTNAME
        '
        Me.CCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTNAME.Caption = "Particulars"
        Me.CCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCLIENTNAME.Name = "CCLIENTNAME"
        Me.CCLIENTNAME.OptionsFilter.AllowFilter = False
        Me.CCLIENTNAME.Visible = True
        Me.CCLIENTNAME.VisibleIndex = 1
        Me.CCLIENTNAME.Width = 400
        '
        'CCHK1
        '
        Me.CCHK1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCHK1.AppearanceCell.Options.UseFont = True
        Me.CCHK1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCHK1.AppearanceHeader.Options.UseFont = True
        Me.CCHK1.AppearanceHeader.Options.UseTextOptions = True
        Me.CCHK1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCHK1.Caption = "Export"
        Me.CCHK1.ColumnEdit = Me.RepositoryTransmit
        Me.CCHK1.FieldName = "CCHK1"
        Me.CCHK1.Name = "CCHK1"
        Me.CCHK1.OptionsFilter.AllowFilter = False
        Me.CCHK1.Visible = True
        Me.CCHK1.VisibleIndex = 2
        Me.CCHK1.Width = 90
        '
        'RepositoryTransmit
        '
        Me.RepositoryTransmit.AutoHeight = False
        Me.RepositoryTransmit.Caption = "Check"
        Me.RepositoryTransmit.Name = "RepositoryTransmit"
        Me.RepositoryTransmit.ValueChecked = 1
        Me.RepositoryTransmit.ValueGrayed = 0
        Me.RepositoryTransmit.ValueUnchecked = 0
        '
        'Status
        '
        Me.Status.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.AppearanceCell.Options.UseFont = True
        Me.Status.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.AppearanceHeader.Options.UseFont = True
        Me.Status.Caption = "Status"
        Me.Status.FieldName = "chk2"
        Me.Status.Name = "Status"
        '
        'commonno
        '
        Me.commonno.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.commonno.AppearanceCell.Options.UseFont = True
        Me.commonno.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.commonno.AppearanceHeader.Options.UseFont = True
        Me.commonno.Caption = "commonno"
        Me.commonno.FieldName = "COMMONNO"
        Me.commonno.Name = "commonno"
        '
        'Actype
        '
        Me.Actype.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Actype.AppearanceCell.Options.UseFont = True
        Me.Actype.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Actype.AppearanceHeader.Options.UseFont = True
        Me.Actype.Caption = "Actype"
        Me.Actype.FieldName = "cinvoiceno"
        Me.Actype.Name = "Actype"
        '
        'Tdate
        '
        Me.Tdate.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tdate.AppearanceCell.Options.UseFont = True
        Me.Tdate.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tdate.AppearanceHeader.Options.UseFont = True
        Me.Tdate.Caption = "Tdate"
        Me.Tdate.FieldName = "chk2datetime"
        Me.Tdate.Name = "Tdate"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConTransmit
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'nchkTransmitAll
        '
        Me.nchkTransmitAll.Location = New System.Drawing.Point(496, 10)
        Me.nchkTransmitAll.Name = "nchkTransmitAll"
        Me.nchkTransmitAll.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkTransmitAll.Properties.Appearance.Options.UseBackColor = True
        Me.nchkTransmitAll.Properties.Caption = "Export All"
        Me.nchkTransmitAll.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkTransmitAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkTransmitAll.Size = New System.Drawing.Size(109, 22)
        Me.nchkTransmitAll.StyleController = Me.StyleController
        Me.nchkTransmitAll.TabIndex = 275
        Me.nchkTransmitAll.Tag = ""
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'frmLDJVTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(617, 277)
        Me.Controls.Add(Me.nchkTransmitAll)
        Me.Controls.Add(Me.grConTransmit)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdRefresh)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLDJVTransfer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PH Transfer"
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkTransmitAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
    Friend WithEvents grConTransmit As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwTransmit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCHK1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryTransmit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Status As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents commonno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Actype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Tdate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents nchkTransmitAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
End Class
