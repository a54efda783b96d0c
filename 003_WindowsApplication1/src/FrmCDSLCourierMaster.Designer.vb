<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCDSLCourierMaster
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLCourierMaster))
        Me.LayCtrlCourier = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtContactPerDesg = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtFax = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmailId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtPhone2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtContactPerson = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtState = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtPincode = New DevExpress.XtraEditors.TextEdit()
        Me.ntxtPhone1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCode = New DevExpress.XtraEditors.TextEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.laygrpCourIntroAnalyst = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblCode = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lblName = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedCtrlOtherInfo = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.laygrpAddress = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lbladdress = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lblcity = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblstate = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.layitemState = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblCountry = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.layitemCity = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblPincode = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.I = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layitemCountry = New DevExpress.XtraLayout.LayoutControlItem()
        Me.laygrpPersonInfo = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layCtrlItemContName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayCtrlItemAdd1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlCourier, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlCourier.SuspendLayout()
        CType(Me.ctxtContactPerDesg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtPhone2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtPincode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtPhone1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpCourIntroAnalyst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedCtrlOtherInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbladdress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblstate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPincode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.I, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpPersonInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layCtrlItemContName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlItemAdd1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlCourier)
        Me.MainPanel.Size = New System.Drawing.Size(548, 306)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlCourier, 0)
        '
        'grConAllData.EmbeddedNavigator
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 111)
        Me.grConAllData.Size = New System.Drawing.Size(544, 193)
        '
        'LayCtrlCourier
        '
        Me.LayCtrlCourier.Controls.Add(Me.ctxtContactPerDesg)
        Me.LayCtrlCourier.Controls.Add(Me.ntxtFax)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtEmailId)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtCountry)
        Me.LayCtrlCourier.Controls.Add(Me.ntxtPhone2)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtContactPerson)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtState)
        Me.LayCtrlCourier.Controls.Add(Me.ntxtPincode)
        Me.LayCtrlCourier.Controls.Add(Me.ntxtPhone1)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtCity)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtAdd3)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtAdd2)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtAdd1)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtName)
        Me.LayCtrlCourier.Controls.Add(Me.ctxtCode)
        Me.LayCtrlCourier.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlCourier.Images = Me.imageCollection1
        Me.LayCtrlCourier.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlCourier.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlCourier.Name = "LayCtrlCourier"
        Me.LayCtrlCourier.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(808, 77, 310, 316)
        Me.LayCtrlCourier.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlCourier.Root = Me.laygrpRoot
        Me.LayCtrlCourier.Size = New System.Drawing.Size(544, 109)
        Me.LayCtrlCourier.StyleController = Me.StyleController
        Me.LayCtrlCourier.TabIndex = 3
        Me.LayCtrlCourier.Text = "LayoutControl1"
        '
        'ctxtContactPerDesg
        '
        Me.ctxtContactPerDesg.Location = New System.Drawing.Point(108, 174)
        Me.ctxtContactPerDesg.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtContactPerDesg.Name = "ctxtContactPerDesg"
        Me.ctxtContactPerDesg.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtContactPerDesg.Properties.Appearance.Options.UseFont = True
        Me.ctxtContactPerDesg.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtContactPerDesg.Properties.MaxLength = 40
        Me.ctxtContactPerDesg.Size = New System.Drawing.Size(406, 18)
        Me.ctxtContactPerDesg.StyleController = Me.LayCtrlCourier
        Me.ctxtContactPerDesg.TabIndex = 1
        '
        'ntxtFax
        '
        Me.ntxtFax.Location = New System.Drawing.Point(107, 98)
        Me.ntxtFax.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtFax.Name = "ntxtFax"
        Me.ntxtFax.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtFax.Properties.Appearance.Options.UseFont = True
        Me.ntxtFax.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtFax.Properties.MaxLength = 17
        Me.ntxtFax.Size = New System.Drawing.Size(157, 18)
        Me.ntxtFax.StyleController = Me.LayCtrlCourier
        Me.ntxtFax.TabIndex = 5
        '
        'ctxtEmailId
        '
        Me.ctxtEmailId.Location = New System.Drawing.Point(358, 98)
        Me.ctxtEmailId.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtEmailId.Name = "ctxtEmailId"
        Me.ctxtEmailId.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtEmailId.Properties.Appearance.Options.UseFont = True
        Me.ctxtEmailId.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ctxtEmailId.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtEmailId.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.ctxtEmailId.Properties.Mask.EditMask = "^[0-9]{3}-[0-9]{12}-[0-9]{1,2}$"
        Me.ctxtEmailId.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.ctxtEmailId.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtEmailId.Properties.MaxLength = 80
        Me.ctxtEmailId.Size = New System.Drawing.Size(161, 18)
        Me.ctxtEmailId.StyleController = Me.LayCtrlCourier
        Me.ctxtEmailId.TabIndex = 6
        '
        'ctxtCountry
        '
        Me.ctxtCountry.Location = New System.Drawing.Point(357, 240)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCountry.Name = "ctxtCountry"
        Me.ctxtCountry.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCountry.Properties.Appearance.Options.UseFont = True
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.ReadOnly = True
        Me.ctxtCountry.Size = New System.Drawing.Size(157, 18)
        Me.ctxtCountry.StyleController = Me.LayCtrlCourier
        Me.ctxtCountry.TabIndex = 13
        '
        'ntxtPhone2
        '
        Me.ntxtPhone2.Location = New System.Drawing.Point(358, 76)
        Me.ntxtPhone2.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtPhone2.Name = "ntxtPhone2"
        Me.ntxtPhone2.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPhone2.Properties.Appearance.Options.UseFont = True
        Me.ntxtPhone2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPhone2.Properties.MaxLength = 17
        Me.ntxtPhone2.Size = New System.Drawing.Size(161, 18)
        Me.ntxtPhone2.StyleController = Me.LayCtrlCourier
        Me.ntxtPhone2.TabIndex = 4
        '
        'ctxtContactPerson
        '
        Me.ctxtContactPerson.Location = New System.Drawing.Point(108, 152)
        Me.ctxtContactPerson.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtContactPerson.Name = "ctxtContactPerson"
        Me.ctxtContactPerson.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtContactPerson.Properties.Appearance.Options.UseFont = True
        Me.ctxtContactPerson.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtContactPerson.Properties.MaxLength = 100
        Me.ctxtContactPerson.Size = New System.Drawing.Size(406, 18)
        Me.ctxtContactPerson.StyleController = Me.LayCtrlCourier
        Me.ctxtContactPerson.TabIndex = 1
        '
        'ctxtState
        '
        Me.ctxtState.Location = New System.Drawing.Point(106, 240)
        Me.ctxtState.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.Properties.Appearance.Options.UseFont = True
        Me.ctxtState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtState.Properties.ReadOnly = True
        Me.ctxtState.Size = New System.Drawing.Size(157, 18)
        Me.ctxtState.StyleController = Me.LayCtrlCourier
        Me.ctxtState.TabIndex = 12
        '
        'ntxtPincode
        '
        Me.ntxtPincode.Location = New System.Drawing.Point(357, 218)
        Me.ntxtPincode.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtPincode.Name = "ntxtPincode"
        Me.ntxtPincode.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPincode.Properties.Appearance.Options.UseFont = True
        Me.ntxtPincode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPincode.Properties.MaxLength = 6
        Me.ntxtPincode.Size = New System.Drawing.Size(157, 18)
        Me.ntxtPincode.StyleController = Me.LayCtrlCourier
        Me.ntxtPincode.TabIndex = 11
        '
        'ntxtPhone1
        '
        Me.ntxtPhone1.Location = New System.Drawing.Point(107, 76)
        Me.ntxtPhone1.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtPhone1.Name = "ntxtPhone1"
        Me.ntxtPhone1.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPhone1.Properties.Appearance.Options.UseFont = True
        Me.ntxtPhone1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPhone1.Properties.MaxLength = 17
        Me.ntxtPhone1.Size = New System.Drawing.Size(157, 18)
        Me.ntxtPhone1.StyleController = Me.LayCtrlCourier
        Me.ntxtPhone1.TabIndex = 3
        '
        'ctxtCity
        '
        Me.ctxtCity.Location = New System.Drawing.Point(106, 218)
        Me.ctxtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCity.Name = "ctxtCity"
        Me.ctxtCity.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCity.Properties.Appearance.Options.UseFont = True
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.ReadOnly = True
        Me.ctxtCity.Size = New System.Drawing.Size(157, 18)
        Me.ctxtCity.StyleController = Me.LayCtrlCourier
        Me.ctxtCity.TabIndex = 10
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(106, 196)
        Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd3.Name = "ctxtAdd3"
        Me.ctxtAdd3.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd3.Properties.MaxLength = 30
        Me.ctxtAdd3.Size = New System.Drawing.Size(408, 18)
        Me.ctxtAdd3.StyleController = Me.LayCtrlCourier
        Me.ctxtAdd3.TabIndex = 9
        Me.ctxtAdd3.Tag = ""
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(106, 174)
        Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd2.Name = "ctxtAdd2"
        Me.ctxtAdd2.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd2.Properties.MaxLength = 30
        Me.ctxtAdd2.Size = New System.Drawing.Size(408, 18)
        Me.ctxtAdd2.StyleController = Me.LayCtrlCourier
        Me.ctxtAdd2.TabIndex = 8
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(106, 152)
        Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd1.Name = "ctxtAdd1"
        Me.ctxtAdd1.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd1.Properties.MaxLength = 30
        Me.ctxtAdd1.Size = New System.Drawing.Size(408, 18)
        Me.ctxtAdd1.StyleController = Me.LayCtrlCourier
        Me.ctxtAdd1.TabIndex = 7
        '
        'ctxtName
        '
        Me.ctxtName.EditValue = ""
        Me.ctxtName.Location = New System.Drawing.Point(107, 54)
        Me.ctxtName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtName.Name = "ctxtName"
        Me.ctxtName.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtName.Properties.Appearance.Options.UseFont = True
        Me.ctxtName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtName.Properties.MaxLength = 30
        Me.ctxtName.Size = New System.Drawing.Size(412, 18)
        Me.ctxtName.StyleController = Me.LayCtrlCourier
        Me.ctxtName.TabIndex = 2
        Me.ctxtName.Tag = "Display"
        '
        'ctxtCode
        '
        Me.ctxtCode.Location = New System.Drawing.Point(107, 32)
        Me.ctxtCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCode.Name = "ctxtCode"
        Me.ctxtCode.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtCode.Properties.MaxLength = 10
        Me.ctxtCode.Size = New System.Drawing.Size(157, 18)
        Me.ctxtCode.StyleController = Me.LayCtrlCourier
        Me.ctxtCode.TabIndex = 0
        Me.ctxtCode.Tag = "Display"
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "Courier.png")
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "laygrpRoot"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpCourIntroAnalyst})
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpRoot.Size = New System.Drawing.Size(527, 281)
        Me.laygrpRoot.TextVisible = False
        '
        'laygrpCourIntroAnalyst
        '
        Me.laygrpCourIntroAnalyst.AppearanceItemCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpCourIntroAnalyst.AppearanceItemCaption.Options.UseFont = True
        Me.laygrpCourIntroAnalyst.CaptionImageOptions.Image = CType(resources.GetObject("laygrpCourIntroAnalyst.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.laygrpCourIntroAnalyst.CaptionImageOptions.ImageIndex = 3
        Me.laygrpCourIntroAnalyst.CustomizationFormText = "DEFINE COURIER DETAIL"
        Me.laygrpCourIntroAnalyst.HeaderButtonsLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.laygrpCourIntroAnalyst.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12, Me.lblCode, Me.LayoutControlItem1, Me.EmptySpaceItem3, Me.lblName, Me.SimpleSeparator1, Me.SimpleLabelItem1, Me.SimpleLabelItem2, Me.LayoutControlItem8, Me.SimpleLabelItem3, Me.LayoutControlItem9, Me.SimpleLabelItem4, Me.LayoutControlItem2, Me.LayoutControlItem6, Me.TabbedCtrlOtherInfo})
        Me.laygrpCourIntroAnalyst.Location = New System.Drawing.Point(0, 0)
        Me.laygrpCourIntroAnalyst.Name = "laygrpCourIntroAnalyst"
        Me.laygrpCourIntroAnalyst.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.laygrpCourIntroAnalyst.Size = New System.Drawing.Size(523, 277)
        Me.laygrpCourIntroAnalyst.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.laygrpCourIntroAnalyst.Text = "DEFINE COURIER DETAIL"
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ctxtEmailId
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(350, 66)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(165, 22)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'lblCode
        '
        Me.lblCode.AllowHotTrack = False
        Me.lblCode.CustomizationFormText = "COURIER CODE *"
        Me.lblCode.Location = New System.Drawing.Point(0, 0)
        Me.lblCode.Name = "LayEmptySpaceItem1"
        Me.lblCode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblCode.Size = New System.Drawing.Size(99, 22)
        Me.lblCode.Text = "COURIER CODE *"
        Me.lblCode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblCode.TextSize = New System.Drawing.Size(79, 14)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtCode
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(99, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(161, 22)
        Me.LayoutControlItem1.Tag = "Display"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(260, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(255, 22)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'lblName
        '
        Me.lblName.AllowHotTrack = False
        Me.lblName.CustomizationFormText = "COURIER NAME *"
        Me.lblName.Location = New System.Drawing.Point(0, 22)
        Me.lblName.Name = "EmptySpaceItem3"
        Me.lblName.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblName.Size = New System.Drawing.Size(99, 22)
        Me.lblName.Text = "COURIER NAME *"
        Me.lblName.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblName.TextSize = New System.Drawing.Size(84, 14)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 88)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(515, 2)
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "ADDRESS : "
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 44)
        Me.SimpleLabelItem1.Name = "LayEmptySpaceItem1"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(99, 22)
        Me.SimpleLabelItem1.Text = "ADDRESS : "
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(50, 14)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "PHONE NO 1 :"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(260, 44)
        Me.SimpleLabelItem2.Name = "LayEmptySpaceItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(90, 22)
        Me.SimpleLabelItem2.Text = "PHONE NO 1 :"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(50, 14)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ntxtPhone2
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(350, 44)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(165, 22)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "PHONE NO 2 :"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 66)
        Me.SimpleLabelItem3.Name = "LayEmptySpaceItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(99, 22)
        Me.SimpleLabelItem3.Text = "PHONE NO 2 :"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(42, 14)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ntxtFax
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(99, 66)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(161, 22)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "FAX :"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(260, 66)
        Me.SimpleLabelItem4.Name = "LayEmptySpaceItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(90, 22)
        Me.SimpleLabelItem4.Text = "FAX :"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(50, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtName
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(99, 22)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(416, 22)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ntxtPhone1
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(99, 44)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(161, 22)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'TabbedCtrlOtherInfo
        '
        Me.TabbedCtrlOtherInfo.AppearanceItemCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedCtrlOtherInfo.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedCtrlOtherInfo.AppearanceTabPage.Header.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedCtrlOtherInfo.AppearanceTabPage.Header.Options.UseFont = True
        Me.TabbedCtrlOtherInfo.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedCtrlOtherInfo.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.TabbedCtrlOtherInfo.CustomizationFormText = "DetailInfoTabbedCtrl"
        Me.TabbedCtrlOtherInfo.Location = New System.Drawing.Point(0, 90)
        Me.TabbedCtrlOtherInfo.Name = "DetailInfoTabbedCtrl"
        Me.TabbedCtrlOtherInfo.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedCtrlOtherInfo.SelectedTabPage = Me.laygrpAddress
        Me.TabbedCtrlOtherInfo.Size = New System.Drawing.Size(515, 155)
        Me.TabbedCtrlOtherInfo.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.laygrpAddress, Me.laygrpPersonInfo})
        '
        'laygrpAddress
        '
        Me.laygrpAddress.AppearanceItemCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.laygrpAddress.AppearanceItemCaption.Options.UseFont = True
        Me.laygrpAddress.AppearanceTabPage.Header.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.laygrpAddress.AppearanceTabPage.Header.Options.UseFont = True
        Me.laygrpAddress.CaptionImageOptions.Image = CType(resources.GetObject("laygrpAddress.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.laygrpAddress.CaptionImageOptions.ImageIndex = 1
        Me.laygrpAddress.CustomizationFormText = "ADDRESS"
        Me.laygrpAddress.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lbladdress, Me.EmptySpaceItem1, Me.lblcity, Me.lblstate, Me.layitemState, Me.lblCountry, Me.layitemCity, Me.lblPincode, Me.LayoutControlItem4, Me.I, Me.LayoutControlItem5, Me.EmptySpaceItem2, Me.LayoutControlItem7, Me.layitemCountry, Me.EmptySpaceItem4})
        Me.laygrpAddress.Location = New System.Drawing.Point(0, 0)
        Me.laygrpAddress.Name = "Layoutcontrolitem1"
        Me.laygrpAddress.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 4, 4)
        Me.laygrpAddress.Size = New System.Drawing.Size(505, 120)
        Me.laygrpAddress.Text = "ADDRESS"
        '
        'lbladdress
        '
        Me.lbladdress.AllowHotTrack = False
        Me.lbladdress.CustomizationFormText = "ADDRESS 1  :"
        Me.lbladdress.Location = New System.Drawing.Point(0, 0)
        Me.lbladdress.Name = "LayCtrlItemAdd1"
        Me.lbladdress.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lbladdress.Size = New System.Drawing.Size(93, 22)
        Me.lbladdress.Text = "ADDRESS 1  :"
        Me.lbladdress.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lbladdress.TextSize = New System.Drawing.Size(48, 14)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 22)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(93, 22)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lblcity
        '
        Me.lblcity.AllowHotTrack = False
        Me.lblcity.CustomizationFormText = "CITY :"
        Me.lblcity.Location = New System.Drawing.Point(0, 66)
        Me.lblcity.Name = "EmptySpaceItem2"
        Me.lblcity.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblcity.Size = New System.Drawing.Size(93, 22)
        Me.lblcity.Text = "CITY :"
        Me.lblcity.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblcity.TextSize = New System.Drawing.Size(28, 14)
        '
        'lblstate
        '
        Me.lblstate.AllowHotTrack = False
        Me.lblstate.CustomizationFormText = "STATE  :"
        Me.lblstate.Location = New System.Drawing.Point(0, 88)
        Me.lblstate.Name = "lblstate"
        Me.lblstate.Size = New System.Drawing.Size(93, 22)
        Me.lblstate.Text = "STATE  :"
        Me.lblstate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblstate.TextSize = New System.Drawing.Size(40, 14)
        '
        'layitemState
        '
        Me.layitemState.Control = Me.ctxtState
        Me.layitemState.CustomizationFormText = "LayoutControlItem8"
        Me.layitemState.Location = New System.Drawing.Point(93, 88)
        Me.layitemState.Name = "layState"
        Me.layitemState.Size = New System.Drawing.Size(161, 22)
        Me.layitemState.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemState.TextVisible = False
        '
        'lblCountry
        '
        Me.lblCountry.AllowHotTrack = False
        Me.lblCountry.CustomizationFormText = "COUNTRY :"
        Me.lblCountry.Location = New System.Drawing.Point(254, 88)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(90, 22)
        Me.lblCountry.Text = "COUNTRY :"
        Me.lblCountry.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblCountry.TextSize = New System.Drawing.Size(56, 14)
        '
        'layitemCity
        '
        Me.layitemCity.Control = Me.ctxtCity
        Me.layitemCity.CustomizationFormText = "LayoutControlItem6"
        Me.layitemCity.Location = New System.Drawing.Point(93, 66)
        Me.layitemCity.Name = "layCity"
        Me.layitemCity.Size = New System.Drawing.Size(161, 22)
        Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCity.TextVisible = False
        '
        'lblPincode
        '
        Me.lblPincode.AllowHotTrack = False
        Me.lblPincode.CustomizationFormText = "PINCODE :"
        Me.lblPincode.Location = New System.Drawing.Point(254, 66)
        Me.lblPincode.Name = "lblPincode"
        Me.lblPincode.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblPincode.Size = New System.Drawing.Size(90, 22)
        Me.lblPincode.Text = "PINCODE :"
        Me.lblPincode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblPincode.TextSize = New System.Drawing.Size(47, 14)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtAdd2
        Me.LayoutControlItem4.CustomizationFormText = "Add1"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(93, 22)
        Me.LayoutControlItem4.Name = "Add1"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(412, 22)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'I
        '
        Me.I.Control = Me.ctxtAdd1
        Me.I.CustomizationFormText = "layAdd1"
        Me.I.Location = New System.Drawing.Point(93, 0)
        Me.I.Name = "layAdd1"
        Me.I.Size = New System.Drawing.Size(412, 22)
        Me.I.TextSize = New System.Drawing.Size(0, 0)
        Me.I.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtAdd3
        Me.LayoutControlItem5.CustomizationFormText = "Add3"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(93, 44)
        Me.LayoutControlItem5.Name = "Add3"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(412, 22)
        Me.LayoutControlItem5.Tag = ""
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 44)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(93, 22)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ntxtPincode
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(344, 66)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(161, 22)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'layitemCountry
        '
        Me.layitemCountry.Control = Me.ctxtCountry
        Me.layitemCountry.CustomizationFormText = "LayoutControlItem9"
        Me.layitemCountry.Location = New System.Drawing.Point(344, 88)
        Me.layitemCountry.Name = "layCountry"
        Me.layitemCountry.Size = New System.Drawing.Size(161, 22)
        Me.layitemCountry.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCountry.TextVisible = False
        '
        'laygrpPersonInfo
        '
        Me.laygrpPersonInfo.AppearanceTabPage.Header.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.laygrpPersonInfo.AppearanceTabPage.Header.Options.UseFont = True
        Me.laygrpPersonInfo.CaptionImageOptions.Image = CType(resources.GetObject("laygrpPersonInfo.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.laygrpPersonInfo.CaptionImageOptions.ImageIndex = 0
        Me.laygrpPersonInfo.CustomizationFormText = "CONTACT PERSON DETAILS"
        Me.laygrpPersonInfo.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.layCtrlItemContName, Me.SimpleLabelItem5, Me.SimpleLabelItem6, Me.LayoutControlItem14, Me.EmptySpaceItem5})
        Me.laygrpPersonInfo.Location = New System.Drawing.Point(0, 0)
        Me.laygrpPersonInfo.Name = "Layoutcontrolgroup2"
        Me.laygrpPersonInfo.Size = New System.Drawing.Size(505, 120)
        Me.laygrpPersonInfo.Text = "CONTACT PERSON DETAILS"
        '
        'layCtrlItemContName
        '
        Me.layCtrlItemContName.Control = Me.ctxtContactPerson
        Me.layCtrlItemContName.CustomizationFormText = "LayoutControlItem9"
        Me.layCtrlItemContName.Location = New System.Drawing.Point(95, 0)
        Me.layCtrlItemContName.Name = "LayoutControlItem9"
        Me.layCtrlItemContName.Size = New System.Drawing.Size(410, 22)
        Me.layCtrlItemContName.TextSize = New System.Drawing.Size(0, 0)
        Me.layCtrlItemContName.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "NAME  :"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem5.Name = "LayEmptySpaceItem3"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(95, 22)
        Me.SimpleLabelItem5.Text = "NAME  :"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(35, 14)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "DESIGNATION :"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 22)
        Me.SimpleLabelItem6.Name = "LayEmptySpaceItem6"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(95, 22)
        Me.SimpleLabelItem6.Text = "DESIGNATION :"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtContactPerDesg
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(95, 22)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(410, 22)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 44)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(505, 76)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayCtrlItemAdd1
        '
        Me.LayCtrlItemAdd1.Control = Me.ctxtAdd1
        Me.LayCtrlItemAdd1.CustomizationFormText = "layAdd1"
        Me.LayCtrlItemAdd1.Location = New System.Drawing.Point(118, 0)
        Me.LayCtrlItemAdd1.Name = "LayCtrlItemAdd1"
        Me.LayCtrlItemAdd1.Size = New System.Drawing.Size(518, 28)
        Me.LayCtrlItemAdd1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayCtrlItemAdd1.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 110)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(505, 10)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmCDSLCourierMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(548, 361)
        Me.MaximumSize = New System.Drawing.Size(758, 596)
        Me.Name = "FrmCDSLCourierMaster"
        Me.Text = "COURIER MASTER"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlCourier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlCourier.ResumeLayout(False)
        CType(Me.ctxtContactPerDesg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtPhone2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtContactPerson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtPincode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtPhone1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpCourIntroAnalyst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedCtrlOtherInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbladdress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblstate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPincode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpPersonInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layCtrlItemContName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlItemAdd1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LayCtrlCourier As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtState As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtPincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblCode As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblName As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents laygrpCourIntroAnalyst As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents TabbedCtrlOtherInfo As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents laygrpAddress As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lbladdress As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblcity As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents lblstate As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents layitemState As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblCountry As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents layitemCountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layitemCity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblPincode As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayCtrlItemAdd1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents ctxtContactPerDesg As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmailId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtPhone2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtPhone1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents layCtrlItemContName As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents laygrpPersonInfo As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents I As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
End Class
