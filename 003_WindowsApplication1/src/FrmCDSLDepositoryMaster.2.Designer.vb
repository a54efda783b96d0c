<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCDSLDepositoryMaster
    Inherits FrmCDSLBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLDepositoryMaster))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.cTxtPhoneNo = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDPName = New DevExpress.XtraEditors.TextEdit()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cTxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress4 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtDPID = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtFax = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cTxtPhoneNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDPName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtDPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayoutControl1)
        Me.MainPanel.Size = New System.Drawing.Size(580, 423)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayoutControl1, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 290)
        Me.grConAllData.Size = New System.Drawing.Size(576, 131)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cTxtPhoneNo)
        Me.LayoutControl1.Controls.Add(Me.cTxtDPName)
        Me.LayoutControl1.Controls.Add(Me.GridControl1)
        Me.LayoutControl1.Controls.Add(Me.cTxtPinCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress4)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress3)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress2)
        Me.LayoutControl1.Controls.Add(Me.cTxtAddress1)
        Me.LayoutControl1.Controls.Add(Me.cTxtDPID)
        Me.LayoutControl1.Controls.Add(Me.cTxtFax)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(971, 181, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(576, 284)
        Me.LayoutControl1.TabIndex = 18
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cTxtPhoneNo
        '
        Me.cTxtPhoneNo.Location = New System.Drawing.Point(366, 226)
        Me.cTxtPhoneNo.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtPhoneNo.Name = "cTxtPhoneNo"
        Me.cTxtPhoneNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPhoneNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPhoneNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPhoneNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPhoneNo.Properties.Appearance.Options.UseFont = True
        Me.cTxtPhoneNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPhoneNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPhoneNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPhoneNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPhoneNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPhoneNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPhoneNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPhoneNo.Properties.MaxLength = 10
        Me.cTxtPhoneNo.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtPhoneNo.Size = New System.Drawing.Size(196, 20)
        Me.cTxtPhoneNo.StyleController = Me.LayoutControl1
        Me.cTxtPhoneNo.TabIndex = 7
        '
        'cTxtDPName
        '
        Me.cTxtDPName.Location = New System.Drawing.Point(81, 57)
        Me.cTxtDPName.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtDPName.Name = "cTxtDPName"
        Me.cTxtDPName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDPName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDPName.Properties.Appearance.Options.UseFont = True
        Me.cTxtDPName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDPName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDPName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDPName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDPName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDPName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDPName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDPName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDPName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDPName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDPName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDPName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDPName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDPName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDPName.Size = New System.Drawing.Size(481, 20)
        Me.cTxtDPName.StyleController = Me.LayoutControl1
        Me.cTxtDPName.TabIndex = 1
        '
        'GridControl1
        '
        Me.GridControl1.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GridControl1.Location = New System.Drawing.Point(401, 28)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(75, 37)
        Me.GridControl1.TabIndex = 13
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        '
        'cTxtPinCode
        '
        Me.cTxtPinCode.Location = New System.Drawing.Point(86, 226)
        Me.cTxtPinCode.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtPinCode.Name = "cTxtPinCode"
        Me.cTxtPinCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPinCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtPinCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPinCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPinCode.Properties.MaxLength = 6
        Me.cTxtPinCode.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtPinCode.Size = New System.Drawing.Size(201, 20)
        Me.cTxtPinCode.StyleController = Me.LayoutControl1
        Me.cTxtPinCode.TabIndex = 6
        '
        'cTxtAddress4
        '
        Me.cTxtAddress4.Location = New System.Drawing.Point(88, 202)
        Me.cTxtAddress4.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress4.Name = "cTxtAddress4"
        Me.cTxtAddress4.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress4.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress4.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress4.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress4.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress4.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress4.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress4.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress4.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress4.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress4.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress4.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress4.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress4.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress4.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress4.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress4.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress4.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress4.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress4.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress4.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress4.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress4.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress4.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress4.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress4.Size = New System.Drawing.Size(474, 20)
        Me.cTxtAddress4.StyleController = Me.LayoutControl1
        Me.cTxtAddress4.TabIndex = 5
        '
        'cTxtAddress3
        '
        Me.cTxtAddress3.Location = New System.Drawing.Point(88, 178)
        Me.cTxtAddress3.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress3.Name = "cTxtAddress3"
        Me.cTxtAddress3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress3.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress3.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress3.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress3.Size = New System.Drawing.Size(474, 20)
        Me.cTxtAddress3.StyleController = Me.LayoutControl1
        Me.cTxtAddress3.TabIndex = 4
        '
        'cTxtAddress2
        '
        Me.cTxtAddress2.Location = New System.Drawing.Point(88, 154)
        Me.cTxtAddress2.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress2.Name = "cTxtAddress2"
        Me.cTxtAddress2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress2.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress2.Size = New System.Drawing.Size(474, 20)
        Me.cTxtAddress2.StyleController = Me.LayoutControl1
        Me.cTxtAddress2.TabIndex = 3
        '
        'cTxtAddress1
        '
        Me.cTxtAddress1.Location = New System.Drawing.Point(86, 130)
        Me.cTxtAddress1.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress1.Name = "cTxtAddress1"
        Me.cTxtAddress1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.Appearance.Options.UseFont = True
        Me.cTxtAddress1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress1.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress1.Size = New System.Drawing.Size(476, 20)
        Me.cTxtAddress1.StyleController = Me.LayoutControl1
        Me.cTxtAddress1.TabIndex = 2
        '
        'cTxtDPID
        '
        Me.cTxtDPID.Location = New System.Drawing.Point(81, 33)
        Me.cTxtDPID.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtDPID.Name = "cTxtDPID"
        Me.cTxtDPID.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDPID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPID.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPID.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDPID.Properties.Appearance.Options.UseFont = True
        Me.cTxtDPID.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDPID.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDPID.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPID.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPID.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDPID.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDPID.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDPID.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDPID.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPID.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDPID.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDPID.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDPID.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDPID.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPID.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPID.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDPID.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDPID.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDPID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDPID.Properties.Mask.EditMask = "((\+\8)?[IN]{2,2})(\d{6})"
        Me.cTxtDPID.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.cTxtDPID.Properties.MaxLength = 8
        Me.cTxtDPID.Size = New System.Drawing.Size(176, 20)
        Me.cTxtDPID.StyleController = Me.LayoutControl1
        Me.cTxtDPID.TabIndex = 0
        '
        'cTxtFax
        '
        Me.cTxtFax.Location = New System.Drawing.Point(86, 250)
        Me.cTxtFax.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtFax.Name = "cTxtFax"
        Me.cTxtFax.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtFax.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFax.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtFax.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtFax.Properties.Appearance.Options.UseFont = True
        Me.cTxtFax.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtFax.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtFax.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFax.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFax.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtFax.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtFax.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtFax.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtFax.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFax.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtFax.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtFax.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtFax.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtFax.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtFax.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFax.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFax.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtFax.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtFax.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtFax.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtFax.Properties.MaxLength = 10
        Me.cTxtFax.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtFax.Size = New System.Drawing.Size(201, 20)
        Me.cTxtFax.StyleController = Me.LayoutControl1
        Me.cTxtFax.TabIndex = 8
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.GridControl1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(226, 52)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4, Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(576, 284)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "Dp Details"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem10, Me.EmptySpaceItem7})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(576, 91)
        Me.LayoutControlGroup4.Text = "Dp Details"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtDPID
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(247, 24)
        Me.LayoutControlItem2.Text = "  DP ID"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(64, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cTxtDPName
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(552, 24)
        Me.LayoutControlItem10.Text = "  Dp Name"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(64, 16)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(247, 0)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(305, 24)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = "Address Details"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 91)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(576, 193)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.TabbedControlGroup1.Text = "Address Details"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Address Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem1, Me.EmptySpaceItem4, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(552, 144)
        Me.LayoutControlGroup2.Text = "Address Details"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtAddress1
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(552, 24)
        Me.LayoutControlItem4.Text = "Address"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(64, 16)
        Me.LayoutControlItem4.TextToControlDistance = 0
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtAddress2
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(74, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(478, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtAddress3
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(74, 48)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(478, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cTxtAddress4
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(74, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(478, 24)
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cTxtPinCode
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(277, 24)
        Me.LayoutControlItem8.Text = "PinCode"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(64, 16)
        Me.LayoutControlItem8.TextToControlDistance = 0
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cTxtPhoneNo
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(277, 96)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(275, 24)
        Me.LayoutControlItem11.Text = "Phone"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(64, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtFax
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(277, 24)
        Me.LayoutControlItem1.Text = "Fax"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(64, 16)
        Me.LayoutControlItem1.TextToControlDistance = 0
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(277, 120)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(275, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(74, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(74, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(74, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmCDSLDepositoryMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 478)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCDSLDepositoryMaster"
        Me.Text = "CDSL Depository Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cTxtPhoneNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDPName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtDPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cTxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAddress4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDPID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDPName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cTxtPhoneNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
End Class
