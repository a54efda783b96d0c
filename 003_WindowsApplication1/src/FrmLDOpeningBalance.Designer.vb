Partial Class FrmLDOpeningBalance
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLDOpeningBalance))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.BtnRefresh1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnFind = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnPrinter = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BtnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl6 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControl7 = New DevExpress.XtraLayout.LayoutControl()
        Me.cTxtCreditTotal = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDebitTotal = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ChkcmbFirm = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.leexchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.LeBranch = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grConOpeningBalance = New DevExpress.XtraGrid.GridControl()
        Me.grVwOpeningBalance = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepoDrCr = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.imgAuditLdBankDetailsEdit = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl8 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl6.SuspendLayout()
        CType(Me.LayoutControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl7.SuspendLayout()
        CType(Me.cTxtCreditTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDebitTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkcmbFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConOpeningBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwOpeningBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoDrCr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl8.SuspendLayout()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.LayoutControl3)
        Me.LayoutControl1.Controls.Add(Me.LayoutControl6)
        Me.LayoutControl1.Controls.Add(Me.grConOpeningBalance)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(69, 201, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1004, 436)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.LayoutControl8)
        Me.LayoutControl3.Controls.Add(Me.BtnRefresh1)
        Me.LayoutControl3.Controls.Add(Me.BtnFind)
        Me.LayoutControl3.Controls.Add(Me.BtnPrinter)
        Me.LayoutControl3.Controls.Add(Me.BtnSave)
        Me.LayoutControl3.Controls.Add(Me.BtnExit)
        Me.LayoutControl3.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.Root = Me.Root
        Me.LayoutControl3.Size = New System.Drawing.Size(1000, 60)
        Me.LayoutControl3.TabIndex = 29
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'BtnRefresh1
        '
        Me.BtnRefresh1.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.convert_32x32
        Me.BtnRefresh1.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnRefresh1.Location = New System.Drawing.Point(762, 2)
        Me.BtnRefresh1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnRefresh1.Name = "BtnRefresh1"
        Me.BtnRefresh1.Size = New System.Drawing.Size(47, 55)
        Me.BtnRefresh1.StyleController = Me.LayoutControl3
        Me.BtnRefresh1.TabIndex = 32
        Me.BtnRefresh1.Text = "&Refresh"
        '
        'BtnFind
        '
        Me.BtnFind.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnFind.Appearance.Options.UseFont = True
        Me.BtnFind.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.findcustomers_32x32
        Me.BtnFind.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnFind.Location = New System.Drawing.Point(864, 2)
        Me.BtnFind.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(46, 56)
        Me.BtnFind.StyleController = Me.LayoutControl3
        Me.BtnFind.TabIndex = 30
        Me.BtnFind.Text = "Find"
        Me.BtnFind.ToolTip = "One Sheet Entry"
        '
        'BtnPrinter
        '
        Me.BtnPrinter.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrinter.Appearance.Options.UseFont = True
        Me.BtnPrinter.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.print_32x32
        Me.BtnPrinter.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnPrinter.Location = New System.Drawing.Point(813, 2)
        Me.BtnPrinter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnPrinter.Name = "BtnPrinter"
        Me.BtnPrinter.Size = New System.Drawing.Size(47, 56)
        Me.BtnPrinter.StyleController = Me.LayoutControl3
        Me.BtnPrinter.TabIndex = 29
        Me.BtnPrinter.Text = "Print"
        Me.BtnPrinter.ToolTip = "Print F7"
        '
        'BtnSave
        '
        Me.BtnSave.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.saveall_32x32
        Me.BtnSave.ImageOptions.ImageList = Me.ImageCollection1
        Me.BtnSave.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnSave.Location = New System.Drawing.Point(914, 2)
        Me.BtnSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(40, 55)
        Me.BtnSave.StyleController = Me.LayoutControl3
        Me.BtnSave.TabIndex = 30
        Me.BtnSave.Text = "&Save"
        Me.BtnSave.ToolTip = "Alt + S"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "No")
        Me.ImageCollection1.Images.SetKeyName(1, "cancel_32x32.png")
        Me.ImageCollection1.Images.SetKeyName(2, "atod.gif")
        Me.ImageCollection1.Images.SetKeyName(3, "bmpd.gif")
        Me.ImageCollection1.Images.SetKeyName(4, "Save.gif")
        '
        'BtnExit
        '
        Me.BtnExit.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.cancel_32x32
        Me.BtnExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnExit.Location = New System.Drawing.Point(958, 2)
        Me.BtnExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(40, 55)
        Me.BtnExit.StyleController = Me.LayoutControl3
        Me.BtnExit.TabIndex = 31
        Me.BtnExit.Text = "E&xit"
        Me.BtnExit.ToolTip = "Esc"
        '
        'Root
        '
        Me.Root.CustomizationFormText = "LayoutControlGroup7"
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem25, Me.LayoutControlItem2, Me.LayoutControlItem6})
        Me.Root.Name = "LayoutControlGroup7"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Root.Size = New System.Drawing.Size(1000, 60)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.BtnPrinter
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(811, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem6"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(51, 60)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.BtnFind
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(862, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem7"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(50, 60)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.BtnSave
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(912, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem8"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(44, 60)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.BtnExit
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem29"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(956, 0)
        Me.LayoutControlItem25.Name = "LayoutControlItem29"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(44, 60)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.BtnRefresh1
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(760, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(51, 60)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControl6
        '
        Me.LayoutControl6.Controls.Add(Me.LayoutControl7)
        Me.LayoutControl6.Location = New System.Drawing.Point(2, 386)
        Me.LayoutControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl6.Name = "LayoutControl6"
        Me.LayoutControl6.Root = Me.LayoutControlGroup5
        Me.LayoutControl6.Size = New System.Drawing.Size(1000, 48)
        Me.LayoutControl6.TabIndex = 25
        Me.LayoutControl6.Text = "LayoutControl6"
        '
        'LayoutControl7
        '
        Me.LayoutControl7.Controls.Add(Me.cTxtCreditTotal)
        Me.LayoutControl7.Controls.Add(Me.cTxtDebitTotal)
        Me.LayoutControl7.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl7.Name = "LayoutControl7"
        Me.LayoutControl7.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(192, 139, 250, 350)
        Me.LayoutControl7.Padding = New System.Windows.Forms.Padding(9, 8, 9, 8)
        Me.LayoutControl7.Root = Me.LayoutControlGroup6
        Me.LayoutControl7.Size = New System.Drawing.Size(996, 44)
        Me.LayoutControl7.TabIndex = 24
        Me.LayoutControl7.Text = "LayoutControl7"
        '
        'cTxtCreditTotal
        '
        Me.cTxtCreditTotal.Location = New System.Drawing.Point(595, 10)
        Me.cTxtCreditTotal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtCreditTotal.Name = "cTxtCreditTotal"
        Me.cTxtCreditTotal.Size = New System.Drawing.Size(288, 20)
        Me.cTxtCreditTotal.StyleController = Me.LayoutControl7
        Me.cTxtCreditTotal.TabIndex = 7
        '
        'cTxtDebitTotal
        '
        Me.cTxtDebitTotal.Location = New System.Drawing.Point(89, 10)
        Me.cTxtDebitTotal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtDebitTotal.Name = "cTxtDebitTotal"
        Me.cTxtDebitTotal.Size = New System.Drawing.Size(301, 20)
        Me.cTxtDebitTotal.StyleController = Me.LayoutControl7
        Me.cTxtDebitTotal.TabIndex = 6
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "LayoutControlGroup7"
        Me.LayoutControlGroup6.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup6.GroupBordersVisible = False
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem1, Me.EmptySpaceItem2})
        Me.LayoutControlGroup6.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(996, 44)
        Me.LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.Control = Me.cTxtDebitTotal
        Me.LayoutControlItem3.CustomizationFormText = "Debit Total"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem6"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(383, 28)
        Me.LayoutControlItem3.Text = "Debit Total"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(75, 12)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.cTxtCreditTotal
        Me.LayoutControlItem4.CustomizationFormText = "Credit Total"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(506, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem7"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(370, 28)
        Me.LayoutControlItem4.Text = "Credit Total"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(75, 12)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(876, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(102, 28)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(383, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(123, 28)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup8"
        Me.LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup5.GroupBordersVisible = False
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem22})
        Me.LayoutControlGroup5.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(1000, 48)
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.LayoutControl7
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem5"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(1000, 48)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextVisible = False
        '
        'ChkcmbFirm
        '
        Me.ChkcmbFirm.Location = New System.Drawing.Point(123, 12)
        Me.ChkcmbFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkcmbFirm.Name = "ChkcmbFirm"
        Me.ChkcmbFirm.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.ChkcmbFirm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkcmbFirm.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.ChkcmbFirm.Properties.Appearance.Options.UseBackColor = True
        Me.ChkcmbFirm.Properties.Appearance.Options.UseFont = True
        Me.ChkcmbFirm.Properties.Appearance.Options.UseForeColor = True
        Me.ChkcmbFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ChkcmbFirm.Size = New System.Drawing.Size(124, 20)
        Me.ChkcmbFirm.StyleController = Me.LayoutControl8
        Me.ChkcmbFirm.TabIndex = 6
        '
        'leexchange
        '
        Me.leexchange.Location = New System.Drawing.Point(634, 12)
        Me.leexchange.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leexchange.Name = "leexchange"
        Me.leexchange.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.leexchange.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leexchange.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.leexchange.Properties.Appearance.Options.UseBackColor = True
        Me.leexchange.Properties.Appearance.Options.UseFont = True
        Me.leexchange.Properties.Appearance.Options.UseForeColor = True
        Me.leexchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leexchange.Properties.NullText = ""
        Me.leexchange.Properties.PopupSizeable = False
        Me.leexchange.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leexchange.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.leexchange.Properties.ShowPopupShadow = False
        Me.leexchange.Size = New System.Drawing.Size(110, 20)
        Me.leexchange.StyleController = Me.LayoutControl8
        Me.leexchange.TabIndex = 4
        '
        'LeBranch
        '
        Me.LeBranch.Location = New System.Drawing.Point(362, 12)
        Me.LeBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LeBranch.Name = "LeBranch"
        Me.LeBranch.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeBranch.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeBranch.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeBranch.Properties.Appearance.Options.UseBackColor = True
        Me.LeBranch.Properties.Appearance.Options.UseFont = True
        Me.LeBranch.Properties.Appearance.Options.UseForeColor = True
        Me.LeBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LeBranch.Properties.NullText = ""
        Me.LeBranch.Properties.PopupSizeable = False
        Me.LeBranch.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.LeBranch.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Me.LeBranch.Properties.ShowPopupShadow = False
        Me.LeBranch.Size = New System.Drawing.Size(157, 20)
        Me.LeBranch.StyleController = Me.LayoutControl8
        Me.LeBranch.TabIndex = 4
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LeBranch
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(239, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem2"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(272, 24)
        Me.LayoutControlItem8.Text = "Branch"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(107, 16)
        '
        'grConOpeningBalance
        '
        Me.grConOpeningBalance.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConOpeningBalance.Location = New System.Drawing.Point(2, 66)
        Me.grConOpeningBalance.MainView = Me.grVwOpeningBalance
        Me.grConOpeningBalance.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConOpeningBalance.Name = "grConOpeningBalance"
        Me.grConOpeningBalance.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepoDrCr})
        Me.grConOpeningBalance.Size = New System.Drawing.Size(1000, 316)
        Me.grConOpeningBalance.TabIndex = 6
        Me.grConOpeningBalance.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwOpeningBalance})
        '
        'grVwOpeningBalance
        '
        Me.grVwOpeningBalance.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwOpeningBalance.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwOpeningBalance.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwOpeningBalance.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwOpeningBalance.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwOpeningBalance.Appearance.Row.Options.UseFont = True
        Me.grVwOpeningBalance.ColumnPanelRowHeight = 24
        Me.grVwOpeningBalance.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11})
        Me.grVwOpeningBalance.DetailHeight = 284
        Me.grVwOpeningBalance.GridControl = Me.grConOpeningBalance
        Me.grVwOpeningBalance.Name = "grVwOpeningBalance"
        Me.grVwOpeningBalance.OptionsView.ShowAutoFilterRow = True
        Me.grVwOpeningBalance.OptionsView.ShowFooter = True
        Me.grVwOpeningBalance.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.Caption = "AccountCode"
        Me.GridColumn1.FieldName = "AccountCode"
        Me.GridColumn1.MinWidth = 17
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 64
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.Caption = "Account"
        Me.GridColumn2.FieldName = "AcName"
        Me.GridColumn2.MinWidth = 17
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 64
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn3.Caption = "DebitTotal"
        Me.GridColumn3.FieldName = "DebitTotal"
        Me.GridColumn3.MinWidth = 17
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 64
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn4.Caption = "Credit"
        Me.GridColumn4.FieldName = "CreditTotal"
        Me.GridColumn4.MinWidth = 17
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 64
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Remarks"
        Me.GridColumn5.FieldName = "Remarks"
        Me.GridColumn5.MinWidth = 17
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 64
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "AccountType"
        Me.GridColumn6.FieldName = "AccountType"
        Me.GridColumn6.MinWidth = 17
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Width = 64
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Address"
        Me.GridColumn7.FieldName = "Address"
        Me.GridColumn7.MinWidth = 17
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Width = 64
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Edit"
        Me.GridColumn8.FieldName = "Edit"
        Me.GridColumn8.MinWidth = 17
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Width = 64
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "EditText"
        Me.GridColumn9.FieldName = "EditText"
        Me.GridColumn9.MinWidth = 17
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Width = 64
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "AccCode"
        Me.GridColumn10.FieldName = "AccCode"
        Me.GridColumn10.MinWidth = 17
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Width = 64
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Account"
        Me.GridColumn11.FieldName = "Account"
        Me.GridColumn11.MinWidth = 17
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Width = 64
        '
        'RepoDrCr
        '
        Me.RepoDrCr.AutoHeight = False
        Me.RepoDrCr.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepoDrCr.Name = "RepoDrCr"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup7"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem19, Me.LayoutControlItem14})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1004, 436)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grConOpeningBalance
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 64)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(1004, 320)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.LayoutControl6
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 384)
        Me.LayoutControlItem19.Name = "LayoutControlItem13"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(1004, 52)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.LayoutControl3
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(1004, 64)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'imgAuditLdBankDetailsEdit
        '
        Me.imgAuditLdBankDetailsEdit.ImageStream = CType(resources.GetObject("imgAuditLdBankDetailsEdit.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(0, "New_2.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(1, "Save.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(2, "Close2.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(3, "Cancel.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(4, "Delete.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(5, "Help.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(6, "atod.gif")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(7, "Memo.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(8, "Handwriting.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(9, "No")
        '
        'LayoutControl8
        '
        Me.LayoutControl8.Controls.Add(Me.leexchange)
        Me.LayoutControl8.Controls.Add(Me.ChkcmbFirm)
        Me.LayoutControl8.Controls.Add(Me.LeBranch)
        Me.LayoutControl8.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl8.Name = "LayoutControl8"
        Me.LayoutControl8.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(710, 0, 650, 400)
        Me.LayoutControl8.Root = Me.LayoutControlGroup7
        Me.LayoutControl8.Size = New System.Drawing.Size(756, 56)
        Me.LayoutControl8.TabIndex = 1
        Me.LayoutControl8.Text = "LayoutControl8"
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup7.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup7.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup7.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup7.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup7.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup7.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup7.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup7.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem5, Me.EmptySpaceItem3})
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(756, 56)
        Me.LayoutControlGroup7.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ChkcmbFirm
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(239, 24)
        Me.LayoutControlItem5.Text = "Firm"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(107, 16)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.leexchange
        Me.LayoutControlItem9.Location = New System.Drawing.Point(511, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem3"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(225, 24)
        Me.LayoutControlItem9.Text = "exchange"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(107, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.LayoutControl8
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem23"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(736, 12)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmLDOpeningBalance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 436)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FrmLDOpeningBalance"
        Me.Text = "Opening Balance Of LD"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl6.ResumeLayout(False)
        CType(Me.LayoutControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl7.ResumeLayout(False)
        CType(Me.cTxtCreditTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDebitTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkcmbFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leexchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConOpeningBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwOpeningBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoDrCr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl8.ResumeLayout(False)
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
