<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanDocument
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScanDocument))
        Me.repCheckSelection = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.grConClient = New DevExpress.XtraGrid.GridControl()
        Me.grViewClient = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnStartScan = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSelectScanner = New DevExpress.XtraEditors.SimpleButton()
        Me.AxImgMain = New AxImgeditLibCtl.AxImgEdit()
        Me.AxImgThumbnail1 = New AxThumbnailLibCtl.AxImgThumbnail()
        Me.AxImgScan = New AxScanLibCtl.AxImgScan()
        Me.lblscanoptions = New DevExpress.XtraEditors.LabelControl()
        Me.pnlscanoptions = New DevExpress.XtraEditors.PanelControl()
        Me.btnRotateleft = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRotateRight = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCont = New DevExpress.XtraEditors.SimpleButton()
        Me.btnEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.btndelete = New DevExpress.XtraEditors.SimpleButton()
        Me.lblactype = New DevExpress.XtraEditors.LabelControl()
        Me.leActype = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnReset = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAttach = New DevExpress.XtraEditors.SimpleButton()
        Me.btnBrowse = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.repCheckSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grViewClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImgThumbnail1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxImgScan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlscanoptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlscanoptions.SuspendLayout()
        CType(Me.leActype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'repCheckSelection
        '
        Me.repCheckSelection.AutoHeight = False
        Me.repCheckSelection.Caption = "Check"
        Me.repCheckSelection.Name = "repCheckSelection"
        Me.repCheckSelection.ValueChecked = 1
        Me.repCheckSelection.ValueGrayed = 0
        Me.repCheckSelection.ValueUnchecked = 0
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "LD_REFRESH.png")
        Me.ImageCollection1.Images.SetKeyName(1, "LD_Browse.png")
        Me.ImageCollection1.Images.SetKeyName(2, "LD_ADD.png")
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.Image = My.Resources.Resources.LD_EXIT
        Me.btnExit.ImageIndex = 2
        Me.btnExit.ImageList = Me.ImageCollection1
        Me.btnExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnExit.Location = New System.Drawing.Point(215, 5)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(53, 57)
        Me.btnExit.StyleController = Me.StyleController1
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "Exit"
        Me.btnExit.ToolTip = "Exit (Ctrl+X)"
        '
        'btnRefresh
        '
        Me.btnRefresh.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Appearance.Options.UseFont = True
        Me.btnRefresh.ImageIndex = 0
        Me.btnRefresh.ImageList = Me.ImageCollection1
        Me.btnRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnRefresh.Location = New System.Drawing.Point(5, 5)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(57, 57)
        Me.btnRefresh.StyleController = Me.StyleController1
        Me.btnRefresh.TabIndex = 1
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.ToolTip = "Refresh(Ctrl + R)"
        '
        'grConClient
        '
        Me.grConClient.Location = New System.Drawing.Point(5, 109)
        Me.grConClient.MainView = Me.grViewClient
        Me.grConClient.Name = "grConClient"
        Me.grConClient.Size = New System.Drawing.Size(374, 443)
        Me.grConClient.TabIndex = 12
        Me.grConClient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grViewClient})
        '
        'grViewClient
        '
        Me.grViewClient.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn6, Me.GridColumn4})
        Me.grViewClient.GridControl = Me.grConClient
        Me.grViewClient.Name = "grViewClient"
        Me.grViewClient.OptionsBehavior.AllowIncrementalSearch = True
        Me.grViewClient.OptionsFind.AllowFindPanel = False
        Me.grViewClient.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Code"
        Me.GridColumn1.FieldName = "CCLIENTCODE"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 74
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Client Name"
        Me.GridColumn2.FieldName = "CCLIENTNAME"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 106
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Scan"
        Me.GridColumn3.ColumnEdit = Me.repCheckSelection
        Me.GridColumn3.FieldName = "SCAN"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 37
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "ClientNum"
        Me.GridColumn6.FieldName = "NCOMMONCLIENTNUMBER"
        Me.GridColumn6.Name = "GridColumn6"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Attach"
        Me.GridColumn4.FieldName = "ATTACH"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'btnStartScan
        '
        Me.btnStartScan.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartScan.Appearance.Options.UseFont = True
        Me.btnStartScan.Location = New System.Drawing.Point(384, 27)
        Me.btnStartScan.Name = "btnStartScan"
        Me.btnStartScan.Size = New System.Drawing.Size(50, 33)
        Me.btnStartScan.StyleController = Me.StyleController1
        Me.btnStartScan.TabIndex = 6
        Me.btnStartScan.Text = "&Start"
        Me.btnStartScan.ToolTip = "Start Scanning"
        '
        'btnSelectScanner
        '
        Me.btnSelectScanner.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.btnSelectScanner.Appearance.Options.UseFont = True
        Me.btnSelectScanner.Appearance.Options.UseTextOptions = True
        Me.btnSelectScanner.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.btnSelectScanner.Location = New System.Drawing.Point(435, 27)
        Me.btnSelectScanner.Name = "btnSelectScanner"
        Me.btnSelectScanner.Size = New System.Drawing.Size(50, 33)
        Me.btnSelectScanner.StyleController = Me.StyleController1
        Me.btnSelectScanner.TabIndex = 7
        Me.btnSelectScanner.Text = "S&elect"
        Me.btnSelectScanner.ToolTip = "Select Scanner"
        '
        'AxImgMain
        '
        Me.AxImgMain.Location = New System.Drawing.Point(384, 66)
        Me.AxImgMain.Name = "AxImgMain"
        Me.AxImgMain.OcxState = CType(resources.GetObject("AxImgMain.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxImgMain.Size = New System.Drawing.Size(375, 214)
        Me.AxImgMain.TabIndex = 25
        '
        'AxImgThumbnail1
        '
        Me.AxImgThumbnail1.Location = New System.Drawing.Point(384, 282)
        Me.AxImgThumbnail1.Name = "AxImgThumbnail1"
        Me.AxImgThumbnail1.OcxState = CType(resources.GetObject("AxImgThumbnail1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxImgThumbnail1.Size = New System.Drawing.Size(375, 270)
        Me.AxImgThumbnail1.TabIndex = 31
        '
        'AxImgScan
        '
        Me.AxImgScan.Enabled = True
        Me.AxImgScan.Location = New System.Drawing.Point(321, 66)
        Me.AxImgScan.Name = "AxImgScan"
        Me.AxImgScan.OcxState = CType(resources.GetObject("AxImgScan.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxImgScan.Size = New System.Drawing.Size(47, 42)
        Me.AxImgScan.TabIndex = 32
        '
        'lblscanoptions
        '
        Me.lblscanoptions.Location = New System.Drawing.Point(130, 0)
        Me.lblscanoptions.Name = "lblscanoptions"
        Me.lblscanoptions.Size = New System.Drawing.Size(117, 18)
        Me.lblscanoptions.StyleController = Me.StyleController1
        Me.lblscanoptions.TabIndex = 33
        Me.lblscanoptions.Text = "Scanning Options"
        '
        'pnlscanoptions
        '
        Me.pnlscanoptions.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlscanoptions.Controls.Add(Me.lblscanoptions)
        Me.pnlscanoptions.Location = New System.Drawing.Point(384, 3)
        Me.pnlscanoptions.Name = "pnlscanoptions"
        Me.pnlscanoptions.Size = New System.Drawing.Size(375, 22)
        Me.pnlscanoptions.TabIndex = 34
        '
        'btnRotateleft
        '
        Me.btnRotateleft.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotateleft.Appearance.Options.UseFont = True
        Me.btnRotateleft.Location = New System.Drawing.Point(561, 27)
        Me.btnRotateleft.Name = "btnRotateleft"
        Me.btnRotateleft.Size = New System.Drawing.Size(50, 33)
        Me.btnRotateleft.StyleController = Me.StyleController1
        Me.btnRotateleft.TabIndex = 9
        Me.btnRotateleft.Text = "&Left"
        Me.btnRotateleft.ToolTip = "Rotate Left"
        '
        'btnRotateRight
        '
        Me.btnRotateRight.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRotateRight.Appearance.Options.UseFont = True
        Me.btnRotateRight.Location = New System.Drawing.Point(614, 27)
        Me.btnRotateRight.Name = "btnRotateRight"
        Me.btnRotateRight.Size = New System.Drawing.Size(64, 33)
        Me.btnRotateRight.StyleController = Me.StyleController1
        Me.btnRotateRight.TabIndex = 10
        Me.btnRotateRight.Text = "Ri&ght"
        Me.btnRotateRight.ToolTip = "Rotate Right"
        '
        'btnSave
        '
        Me.btnSave.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.btnSave.Appearance.Options.UseFont = True
        Me.btnSave.Image = My.Resources.Resources.LD_SAVE
        Me.btnSave.ImageIndex = 3
        Me.btnSave.ImageList = Me.ImageCollection1
        Me.btnSave.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnSave.Location = New System.Drawing.Point(110, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(47, 57)
        Me.btnSave.StyleController = Me.StyleController1
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save"
        Me.btnSave.ToolTip = "save (Ctrl + S)"
        '
        'btnCont
        '
        Me.btnCont.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCont.Appearance.Options.UseFont = True
        Me.btnCont.Location = New System.Drawing.Point(681, 27)
        Me.btnCont.Name = "btnCont"
        Me.btnCont.Size = New System.Drawing.Size(72, 33)
        Me.btnCont.StyleController = Me.StyleController1
        Me.btnCont.TabIndex = 11
        Me.btnCont.Text = "&Continue"
        Me.btnCont.ToolTip = "Start Scanning"
        '
        'btnEdit
        '
        Me.btnEdit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.btnEdit.Appearance.Options.UseFont = True
        Me.btnEdit.Image = My.Resources.Resources.LD_EDIT
        Me.btnEdit.ImageIndex = 3
        Me.btnEdit.ImageList = Me.ImageCollection1
        Me.btnEdit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnEdit.Location = New System.Drawing.Point(64, 5)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(44, 57)
        Me.btnEdit.StyleController = Me.StyleController1
        Me.btnEdit.TabIndex = 2
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.ToolTip = "save (Ctrl + E)"
        '
        'btndelete
        '
        Me.btndelete.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.btndelete.Appearance.Options.UseFont = True
        Me.btndelete.Image = My.Resources.Resources.LD_DELETE
        Me.btndelete.ImageIndex = 3
        Me.btndelete.ImageList = Me.ImageCollection1
        Me.btndelete.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btndelete.Location = New System.Drawing.Point(160, 5)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(49, 57)
        Me.btndelete.StyleController = Me.StyleController1
        Me.btndelete.TabIndex = 4
        Me.btndelete.Text = "Delete"
        Me.btndelete.ToolTip = "save (Ctrl + S)"
        '
        'lblactype
        '
        Me.lblactype.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblactype.Location = New System.Drawing.Point(6, 76)
        Me.lblactype.Name = "lblactype"
        Me.lblactype.Size = New System.Drawing.Size(59, 18)
        Me.lblactype.TabIndex = 44
        Me.lblactype.Text = "A/c Type"
        '
        'leActype
        '
        Me.leActype.Location = New System.Drawing.Point(76, 75)
        Me.leActype.Name = "leActype"
        Me.leActype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leActype.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", "Acctdesc"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", "Actype")})
        Me.leActype.Properties.DisplayMember = "CACCOUNTDESC"
        Me.leActype.Properties.NullText = ""
        Me.leActype.Properties.ValueMember = "NACCOUNTTYPE"
        Me.leActype.Size = New System.Drawing.Size(192, 22)
        Me.leActype.TabIndex = 0
        '
        'btnReset
        '
        Me.btnReset.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.Appearance.Options.UseFont = True
        Me.btnReset.Location = New System.Drawing.Point(487, 27)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(71, 33)
        Me.btnReset.StyleController = Me.StyleController1
        Me.btnReset.TabIndex = 8
        Me.btnReset.Text = "&Rescan"
        Me.btnReset.ToolTip = "Start Scanning"
        '
        'btnAttach
        '
        Me.btnAttach.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.btnAttach.Appearance.Options.UseFont = True
        Me.btnAttach.ImageIndex = 2
        Me.btnAttach.ImageList = Me.ImageCollection1
        Me.btnAttach.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnAttach.Location = New System.Drawing.Point(274, 5)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(44, 55)
        Me.btnAttach.StyleController = Me.StyleController1
        Me.btnAttach.TabIndex = 45
        Me.btnAttach.Text = "Attach"
        Me.btnAttach.ToolTip = "Exit (Ctrl+X)"
        Me.btnAttach.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.btnBrowse.Appearance.Options.UseFont = True
        Me.btnBrowse.ImageIndex = 1
        Me.btnBrowse.ImageList = Me.ImageCollection1
        Me.btnBrowse.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnBrowse.Location = New System.Drawing.Point(324, 5)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(55, 55)
        Me.btnBrowse.StyleController = Me.StyleController1
        Me.btnBrowse.TabIndex = 46
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.ToolTip = "Exit (Ctrl+X)"
        Me.btnBrowse.Visible = False
        '
        'frmScanDocument
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 556)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnAttach)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.lblactype)
        Me.Controls.Add(Me.leActype)
        Me.Controls.Add(Me.btndelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnCont)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnRotateRight)
        Me.Controls.Add(Me.btnRotateleft)
        Me.Controls.Add(Me.pnlscanoptions)
        Me.Controls.Add(Me.AxImgScan)
        Me.Controls.Add(Me.AxImgThumbnail1)
        Me.Controls.Add(Me.btnStartScan)
        Me.Controls.Add(Me.btnSelectScanner)
        Me.Controls.Add(Me.AxImgMain)
        Me.Controls.Add(Me.grConClient)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnRefresh)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmScanDocument"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Scan Document"
        CType(Me.repCheckSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grViewClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImgMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImgThumbnail1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxImgScan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlscanoptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlscanoptions.ResumeLayout(False)
        Me.pnlscanoptions.PerformLayout()
        CType(Me.leActype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grConClient As DevExpress.XtraGrid.GridControl
    Friend WithEvents grViewClient As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnStartScan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSelectScanner As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AxImgMain As AxImgeditLibCtl.AxImgEdit
    Friend WithEvents AxImgThumbnail1 As AxThumbnailLibCtl.AxImgThumbnail
    Friend WithEvents AxImgScan As AxScanLibCtl.AxImgScan
    Friend WithEvents lblscanoptions As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlscanoptions As DevExpress.XtraEditors.PanelControl
    Friend WithEvents repCheckSelection As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents btnRotateleft As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRotateRight As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCont As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btndelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblactype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leActype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnReset As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAttach As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnBrowse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
End Class
