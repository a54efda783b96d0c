Imports TORVEDOR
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
    Private components As System.ComponentModel.IContainer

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
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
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
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayoutControl1)
        Me.MainPanel.Size = New System.Drawing.Size(689, 362)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayoutControl1, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 226)
        Me.grConAllData.Size = New System.Drawing.Size(685, 134)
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
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(861, 99, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(685, 224)
        Me.LayoutControl1.TabIndex = 18
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cTxtPhoneNo
        '
        Me.cTxtPhoneNo.Location = New System.Drawing.Point(410, 224)
        Me.cTxtPhoneNo.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtPhoneNo.Name = "cTxtPhoneNo"
        Me.cTxtPhoneNo.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPhoneNo.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPhoneNo.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPhoneNo.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPhoneNo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPhoneNo.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPhoneNo.Properties.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPhoneNo.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPhoneNo.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPhoneNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPhoneNo.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPhoneNo.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPhoneNo.Properties.MaxLength = 10
        Me.cTxtPhoneNo.Properties.Tag = "Profile./Correspondence Address/registration number"
        Me.cTxtPhoneNo.Size = New System.Drawing.Size(244, 20)
        Me.cTxtPhoneNo.StyleController = Me.LayoutControl1
        Me.cTxtPhoneNo.TabIndex = 7
        '
        'cTxtDPName
        '
        Me.cTxtDPName.Location = New System.Drawing.Point(101, 57)
        Me.cTxtDPName.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtDPName.Name = "cTxtDPName"
        Me.cTxtDPName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDPName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDPName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDPName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDPName.Properties.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDPName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDPName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDPName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDPName.Properties.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDPName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDPName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDPName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDPName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDPName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDPName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDPName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDPName.Properties.Tag = "Profile./Correspondence Address/Tax Registration number"
        Me.cTxtDPName.Size = New System.Drawing.Size(553, 20)
        Me.cTxtDPName.StyleController = Me.LayoutControl1
        Me.cTxtDPName.TabIndex = 1
        '
        'GridControl1
        '
        Me.GridControl1.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GridControl1.Location = New System.Drawing.Point(401, 22)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(75, 29)
        Me.GridControl1.TabIndex = 13
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.DetailHeight = 275
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        '
        'cTxtPinCode
        '
        Me.cTxtPinCode.Location = New System.Drawing.Point(100, 224)
        Me.cTxtPinCode.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtPinCode.Name = "cTxtPinCode"
        Me.cTxtPinCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtPinCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtPinCode.Properties.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPinCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtPinCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtPinCode.Properties.MaxLength = 6
        Me.cTxtPinCode.Properties.Tag = "Profile./Correspondence Address/registration number"
        Me.cTxtPinCode.Size = New System.Drawing.Size(233, 20)
        Me.cTxtPinCode.StyleController = Me.LayoutControl1
        Me.cTxtPinCode.TabIndex = 6
        '
        'cTxtAddress4
        '
        Me.cTxtAddress4.Location = New System.Drawing.Point(100, 200)
        Me.cTxtAddress4.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress4.Name = "cTxtAddress4"
        Me.cTxtAddress4.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress4.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress4.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress4.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress4.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress4.Properties.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress4.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress4.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress4.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress4.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress4.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress4.Properties.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress4.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress4.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress4.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress4.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress4.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress4.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress4.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress4.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress4.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress4.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress4.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress4.Size = New System.Drawing.Size(554, 20)
        Me.cTxtAddress4.StyleController = Me.LayoutControl1
        Me.cTxtAddress4.TabIndex = 5
        '
        'cTxtAddress3
        '
        Me.cTxtAddress3.Location = New System.Drawing.Point(100, 176)
        Me.cTxtAddress3.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress3.Name = "cTxtAddress3"
        Me.cTxtAddress3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress3.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress3.Properties.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress3.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress3.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress3.Size = New System.Drawing.Size(554, 20)
        Me.cTxtAddress3.StyleController = Me.LayoutControl1
        Me.cTxtAddress3.TabIndex = 4
        '
        'cTxtAddress2
        '
        Me.cTxtAddress2.Location = New System.Drawing.Point(100, 152)
        Me.cTxtAddress2.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress2.Name = "cTxtAddress2"
        Me.cTxtAddress2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress2.Properties.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress2.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress2.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress2.Size = New System.Drawing.Size(554, 20)
        Me.cTxtAddress2.StyleController = Me.LayoutControl1
        Me.cTxtAddress2.TabIndex = 3
        '
        'cTxtAddress1
        '
        Me.cTxtAddress1.Location = New System.Drawing.Point(100, 128)
        Me.cTxtAddress1.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtAddress1.Name = "cTxtAddress1"
        Me.cTxtAddress1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress1.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAddress1.Properties.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAddress1.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAddress1.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtAddress1.Size = New System.Drawing.Size(554, 20)
        Me.cTxtAddress1.StyleController = Me.LayoutControl1
        Me.cTxtAddress1.TabIndex = 2
        '
        'cTxtDPID
        '
        Me.cTxtDPID.Location = New System.Drawing.Point(101, 33)
        Me.cTxtDPID.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtDPID.Name = "cTxtDPID"
        Me.cTxtDPID.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDPID.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPID.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDPID.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDPID.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtDPID.Properties.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPID.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPID.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtDPID.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDPID.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDPID.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDPID.Properties.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPID.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPID.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDPID.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDPID.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDPID.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtDPID.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPID.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPID.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtDPID.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDPID.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDPID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDPID.Properties.Mask.EditMask = "[0-9a-zA-Z]{8}"
        Me.cTxtDPID.Properties.MaxLength = 8
        Me.cTxtDPID.Properties.Tag = "Profile./Correspondence Address/Tax Registration number"
        Me.cTxtDPID.Size = New System.Drawing.Size(245, 20)
        Me.cTxtDPID.StyleController = Me.LayoutControl1
        Me.cTxtDPID.TabIndex = 0
        '
        'cTxtFax
        '
        Me.cTxtFax.Location = New System.Drawing.Point(100, 248)
        Me.cTxtFax.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtFax.Name = "cTxtFax"
        Me.cTxtFax.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtFax.Properties.Appearance.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFax.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtFax.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtFax.Properties.Appearance.Options.UseFont = True
        Me.cTxtFax.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtFax.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtFax.Properties.AppearanceDisabled.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFax.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFax.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtFax.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtFax.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtFax.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtFax.Properties.AppearanceFocused.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFax.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtFax.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtFax.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtFax.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtFax.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtFax.Properties.AppearanceReadOnly.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFax.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFax.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtFax.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtFax.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtFax.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtFax.Properties.MaxLength = 10
        Me.cTxtFax.Properties.Tag = "Profile./Correspondence Address/registration number"
        Me.cTxtFax.Size = New System.Drawing.Size(233, 18)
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
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(50, 16)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4, Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(668, 290)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceItemCaption.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "Filters"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem10, Me.EmptySpaceItem7, Me.SimpleLabelItem2, Me.SimpleLabelItem3})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(668, 91)
        Me.LayoutControlGroup4.Text = "Filters"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cTxtDPID
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(87, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(249, 24)
        Me.LayoutControlItem2.Text = "DP_No"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cTxtDPName
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(87, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(557, 24)
        Me.LayoutControlItem10.Text = "DPName"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(336, 0)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(308, 24)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(87, 24)
        Me.SimpleLabelItem2.Text = "DP_No"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(56, 14)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(87, 24)
        Me.SimpleLabelItem3.Text = "DPName"
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(56, 14)
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 91)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(668, 199)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font(clsDeclaration.gcFontName, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "TabbedControlGroup1"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem1, Me.EmptySpaceItem4, Me.LayoutControlItem7, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.SimpleLabelItem1, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.SimpleLabelItem4, Me.EmptySpaceItem5, Me.SimpleLabelItem5, Me.SimpleLabelItem6})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(644, 152)
        Me.LayoutControlGroup2.Text = "TabbedControlGroup1"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cTxtPinCode
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(86, 96)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(237, 24)
        Me.LayoutControlItem8.Text = "PinCode"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cTxtPhoneNo
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(396, 96)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(248, 24)
        Me.LayoutControlItem11.Text = "Mobile No"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtFax
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(86, 120)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(237, 22)
        Me.LayoutControlItem1.Text = "FAX No"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(323, 120)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(321, 32)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cTxtAddress4
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(86, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(558, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtAddress3
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(86, 48)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(558, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cTxtAddress1
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(86, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(558, 24)
        Me.LayoutControlItem4.Text = "Address1"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cTxtAddress2
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(86, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(558, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(86, 24)
        Me.SimpleLabelItem1.Text = "Address1"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(56, 14)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(86, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(86, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(86, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 96)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(86, 24)
        Me.SimpleLabelItem4.Text = "PinCode"
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(56, 14)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 142)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(323, 10)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 120)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(86, 22)
        Me.SimpleLabelItem5.Text = "FAX No"
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(56, 14)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(323, 96)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(73, 24)
        Me.SimpleLabelItem6.Text = "Mobile No"
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(56, 14)
        '
        'FrmCDSLDepositoryMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 417)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmCDSLDepositoryMaster"
        Me.Text = "CDSL / Depository Master"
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
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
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
