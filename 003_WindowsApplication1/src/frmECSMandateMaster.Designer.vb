Partial Class frmECSMandateMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmECSMandateMaster))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Imagecollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Lebankacctype = New DevExpress.XtraEditors.LookUpEdit()
        Me.Ledebittype = New DevExpress.XtraEditors.LookUpEdit()
        Me.Lefrequency = New DevExpress.XtraEditors.LookUpEdit()
        Me.Decsmandatetodate = New DevExpress.XtraEditors.DateEdit()
        Me.grConECSMandate = New DevExpress.XtraGrid.GridControl()
        Me.grvwECSMandate = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ctxtbankholdername = New DevExpress.XtraEditors.TextEdit()
        Me.Decsmandatefromdate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtsecondholdername = New DevExpress.XtraEditors.TextEdit()
        Me.Ctxtbankname = New DevExpress.XtraEditors.TextEdit()
        Me.Ctxtclientname = New DevExpress.XtraEditors.TextEdit()
        Me.Ctxtthirdholdername = New DevExpress.XtraEditors.TextEdit()
        Me.Ctxtmobileno = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtemailid = New DevExpress.XtraEditors.TextEdit()
        Me.Chkcopydivbankdetails = New DevExpress.XtraEditors.CheckEdit()
        Me.Chkuntilcancel = New DevExpress.XtraEditors.CheckEdit()
        Me.Ctxtbankbranchname = New DevExpress.XtraEditors.TextEdit()
        Me.Ntxtdebitupperlimit = New DevExpress.XtraEditors.TextEdit()
        Me.Ctxtbankmicr = New DevExpress.XtraEditors.TextEdit()
        Me.Ctxtbankaccnumber = New DevExpress.XtraEditors.TextEdit()
        Me.Ctxtremark = New DevExpress.XtraEditors.TextEdit()
        Me.Cmbdptype = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Cmbstatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.Chkverify = New DevExpress.XtraEditors.CheckEdit()
        Me.Leboid = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblecsmandatetodate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblemailid = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblbankacholdername = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblecsmandatefromdate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblbankname = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lbldebitupperlimit = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblbankmicr = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblbankaccno = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lbldptyp = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblfrequency = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.Lbldebittype = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblbankacctype = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblstatus = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Lblremark = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LblVerify = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CcmdxValidationProvider1 = New CCMDXValidationProvider(Me.components)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.Lebankacctype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ledebittype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lefrequency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Decsmandatetodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Decsmandatetodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConECSMandate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwECSMandate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtbankholdername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Decsmandatefromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Decsmandatefromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtsecondholdername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctxtbankname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctxtclientname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctxtthirdholdername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctxtmobileno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtemailid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chkcopydivbankdetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chkuntilcancel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctxtbankbranchname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ntxtdebitupperlimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctxtbankmicr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctxtbankaccnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ctxtremark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cmbdptype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Cmbstatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chkverify.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Leboid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblecsmandatetodate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblemailid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblbankacholdername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblecsmandatefromdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblbankname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lbldebitupperlimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblbankmicr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblbankaccno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lbldptyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblfrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lbldebittype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblbankacctype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lblremark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblVerify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = StringDecoder.Decode(1893003)
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = StringDecoder.Decode(1893003)
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1173, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 665)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1173, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 645)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1173, 20)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 645)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject(StringDecoder.Decode(1359536)), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, StringDecoder.Decode(1330894))
        Me.ImageCollectionNew.Images.SetKeyName(1, StringDecoder.Decode(1322941))
        Me.ImageCollectionNew.Images.SetKeyName(2, StringDecoder.Decode(1330921))
        Me.ImageCollectionNew.Images.SetKeyName(3, StringDecoder.Decode(1330954))
        Me.ImageCollectionNew.Images.SetKeyName(4, StringDecoder.Decode(1812612))
        Me.ImageCollectionNew.Images.SetKeyName(5, StringDecoder.Decode(1330989))
        Me.ImageCollectionNew.Images.SetKeyName(6, StringDecoder.Decode(1331036))
        Me.ImageCollectionNew.Images.SetKeyName(7, StringDecoder.Decode(1331075))
        '
        'Imagecollection
        '
        Me.Imagecollection.ImageStream = CType(resources.GetObject(StringDecoder.Decode(1893020)), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imagecollection.Images.SetKeyName(0, StringDecoder.Decode(1893075))
        Me.Imagecollection.Images.SetKeyName(1, StringDecoder.Decode(1893090))
        Me.Imagecollection.Images.SetKeyName(2, StringDecoder.Decode(1893107))
        Me.Imagecollection.Images.SetKeyName(3, StringDecoder.Decode(1893128))
        Me.Imagecollection.Images.SetKeyName(4, StringDecoder.Decode(1812552))
        Me.Imagecollection.Images.SetKeyName(5, StringDecoder.Decode(1893145))
        Me.Imagecollection.Images.SetKeyName(6, StringDecoder.Decode(1893166))
        Me.Imagecollection.Images.SetKeyName(7, StringDecoder.Decode(1812577))
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.ControlDisabled.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.Lebankacctype)
        Me.LayoutControl1.Controls.Add(Me.Ledebittype)
        Me.LayoutControl1.Controls.Add(Me.Lefrequency)
        Me.LayoutControl1.Controls.Add(Me.Decsmandatetodate)
        Me.LayoutControl1.Controls.Add(Me.grConECSMandate)
        Me.LayoutControl1.Controls.Add(Me.ctxtbankholdername)
        Me.LayoutControl1.Controls.Add(Me.Decsmandatefromdate)
        Me.LayoutControl1.Controls.Add(Me.ctxtsecondholdername)
        Me.LayoutControl1.Controls.Add(Me.Ctxtbankname)
        Me.LayoutControl1.Controls.Add(Me.Ctxtclientname)
        Me.LayoutControl1.Controls.Add(Me.Ctxtthirdholdername)
        Me.LayoutControl1.Controls.Add(Me.Ctxtmobileno)
        Me.LayoutControl1.Controls.Add(Me.ctxtemailid)
        Me.LayoutControl1.Controls.Add(Me.Chkcopydivbankdetails)
        Me.LayoutControl1.Controls.Add(Me.Chkuntilcancel)
        Me.LayoutControl1.Controls.Add(Me.Ctxtbankbranchname)
        Me.LayoutControl1.Controls.Add(Me.Ntxtdebitupperlimit)
        Me.LayoutControl1.Controls.Add(Me.Ctxtbankmicr)
        Me.LayoutControl1.Controls.Add(Me.Ctxtbankaccnumber)
        Me.LayoutControl1.Controls.Add(Me.Ctxtremark)
        Me.LayoutControl1.Controls.Add(Me.Cmbdptype)
        Me.LayoutControl1.Controls.Add(Me.Cmbstatus)
        Me.LayoutControl1.Controls.Add(Me.Chkverify)
        Me.LayoutControl1.Controls.Add(Me.Leboid)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 20)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = StringDecoder.Decode(1238601)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1173, 645)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 5
        Me.LayoutControl1.Text = StringDecoder.Decode(1238601)
        '
        'Lebankacctype
        '
        Me.Lebankacctype.Location = New System.Drawing.Point(470, 254)
        Me.Lebankacctype.MenuManager = Me.brMainMenu
        Me.Lebankacctype.Name = StringDecoder.Decode(1893193)
        Me.Lebankacctype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Lebankacctype.Properties.NullText = ""
        Me.Lebankacctype.Size = New System.Drawing.Size(63, 20)
        Me.Lebankacctype.StyleController = Me.LayoutControl1
        Me.Lebankacctype.TabIndex = 43
        '
        'Ledebittype
        '
        Me.Ledebittype.Location = New System.Drawing.Point(210, 278)
        Me.Ledebittype.MenuManager = Me.brMainMenu
        Me.Ledebittype.Name = StringDecoder.Decode(1893220)
        Me.Ledebittype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Ledebittype.Properties.NullText = ""
        Me.Ledebittype.Size = New System.Drawing.Size(63, 20)
        Me.Ledebittype.StyleController = Me.LayoutControl1
        Me.Ledebittype.TabIndex = 42
        '
        'Lefrequency
        '
        Me.Lefrequency.Location = New System.Drawing.Point(470, 230)
        Me.Lefrequency.MenuManager = Me.brMainMenu
        Me.Lefrequency.Name = StringDecoder.Decode(1893243)
        Me.Lefrequency.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Lefrequency.Properties.NullText = ""
        Me.Lefrequency.Size = New System.Drawing.Size(63, 20)
        Me.Lefrequency.StyleController = Me.LayoutControl1
        Me.Lefrequency.TabIndex = 41
        '
        'Decsmandatetodate
        '
        Me.Decsmandatetodate.EditValue = Nothing
        Me.Decsmandatetodate.Location = New System.Drawing.Point(470, 182)
        Me.Decsmandatetodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Decsmandatetodate.MenuManager = Me.brMainMenu
        Me.Decsmandatetodate.Name = StringDecoder.Decode(1893266)
        Me.Decsmandatetodate.Properties.Appearance.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Decsmandatetodate.Properties.Appearance.Options.UseFont = True
        Me.Decsmandatetodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Decsmandatetodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Decsmandatetodate.Properties.MaskSettings.Set(StringDecoder.Decode(1506064), GetType(DevExpress.Data.Mask.DateTimeMaskManager))
        Me.Decsmandatetodate.Properties.MaskSettings.Set(StringDecoder.Decode(1893301), True)
        Me.Decsmandatetodate.Properties.MaskSettings.Set(StringDecoder.Decode(1505481), StringDecoder.Decode(1540349))
        Me.Decsmandatetodate.Size = New System.Drawing.Size(63, 20)
        Me.Decsmandatetodate.StyleController = Me.LayoutControl1
        Me.Decsmandatetodate.TabIndex = 13
        '
        'grConECSMandate
        '
        Me.grConECSMandate.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConECSMandate.Location = New System.Drawing.Point(12, 352)
        Me.grConECSMandate.MainView = Me.grvwECSMandate
        Me.grConECSMandate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConECSMandate.MenuManager = Me.brMainMenu
        Me.grConECSMandate.Name = StringDecoder.Decode(1893336)
        Me.grConECSMandate.Size = New System.Drawing.Size(1149, 281)
        Me.grConECSMandate.TabIndex = 9
        Me.grConECSMandate.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwECSMandate})
        '
        'grvwECSMandate
        '
        Me.grvwECSMandate.GridControl = Me.grConECSMandate
        Me.grvwECSMandate.Name = StringDecoder.Decode(1893367)
        Me.grvwECSMandate.OptionsBehavior.Editable = False
        Me.grvwECSMandate.OptionsView.ColumnAutoWidth = False
        Me.grvwECSMandate.OptionsView.ShowAutoFilterRow = True
        Me.grvwECSMandate.OptionsView.ShowFooter = True
        Me.grvwECSMandate.OptionsView.ShowGroupPanel = False
        '
        'ctxtbankholdername
        '
        Me.ctxtbankholdername.Location = New System.Drawing.Point(210, 158)
        Me.ctxtbankholdername.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtbankholdername.MenuManager = Me.brMainMenu
        Me.ctxtbankholdername.Name = StringDecoder.Decode(1893396)
        Me.ctxtbankholdername.Properties.Appearance.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtbankholdername.Properties.Appearance.Options.UseFont = True
        Me.ctxtbankholdername.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtbankholdername.Properties.MaxLength = 50
        Me.ctxtbankholdername.Size = New System.Drawing.Size(63, 20)
        Me.ctxtbankholdername.StyleController = Me.LayoutControl1
        Me.ctxtbankholdername.TabIndex = 8
        '
        'Decsmandatefromdate
        '
        Me.Decsmandatefromdate.EditValue = Nothing
        Me.Decsmandatefromdate.Location = New System.Drawing.Point(470, 158)
        Me.Decsmandatefromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Decsmandatefromdate.MenuManager = Me.brMainMenu
        Me.Decsmandatefromdate.Name = StringDecoder.Decode(1893433)
        Me.Decsmandatefromdate.Properties.Appearance.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Decsmandatefromdate.Properties.Appearance.Options.UseFont = True
        Me.Decsmandatefromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Decsmandatefromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Decsmandatefromdate.Properties.MaskSettings.Set(StringDecoder.Decode(1506064), GetType(DevExpress.Data.Mask.DateTimeMaskManager))
        Me.Decsmandatefromdate.Properties.MaskSettings.Set(StringDecoder.Decode(1893301), True)
        Me.Decsmandatefromdate.Properties.MaskSettings.Set(StringDecoder.Decode(1505481), StringDecoder.Decode(1540349))
        Me.Decsmandatefromdate.Properties.MaskSettings.Set(StringDecoder.Decode(1893472), Nothing)
        Me.Decsmandatefromdate.Properties.MaskSettings.Set(StringDecoder.Decode(1893487), Nothing)
        Me.Decsmandatefromdate.Size = New System.Drawing.Size(63, 20)
        Me.Decsmandatefromdate.StyleController = Me.LayoutControl1
        Me.Decsmandatefromdate.TabIndex = 6
        '
        'ctxtsecondholdername
        '
        Me.ctxtsecondholdername.Enabled = False
        Me.ctxtsecondholdername.Location = New System.Drawing.Point(470, 62)
        Me.ctxtsecondholdername.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtsecondholdername.MenuManager = Me.brMainMenu
        Me.ctxtsecondholdername.Name = StringDecoder.Decode(1893514)
        Me.ctxtsecondholdername.Properties.Appearance.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtsecondholdername.Properties.Appearance.Options.UseFont = True
        Me.ctxtsecondholdername.Properties.ReadOnly = True
        Me.ctxtsecondholdername.Size = New System.Drawing.Size(63, 20)
        Me.ctxtsecondholdername.StyleController = Me.LayoutControl1
        Me.ctxtsecondholdername.TabIndex = 5
        '
        'Ctxtbankname
        '
        Me.Ctxtbankname.Location = New System.Drawing.Point(210, 182)
        Me.Ctxtbankname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Ctxtbankname.MenuManager = Me.brMainMenu
        Me.Ctxtbankname.Name = StringDecoder.Decode(1893555)
        Me.Ctxtbankname.Properties.Appearance.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ctxtbankname.Properties.Appearance.Options.UseFont = True
        Me.Ctxtbankname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Ctxtbankname.Properties.MaxLength = 30
        Me.Ctxtbankname.Size = New System.Drawing.Size(63, 20)
        Me.Ctxtbankname.StyleController = Me.LayoutControl1
        Me.Ctxtbankname.TabIndex = 7
        Me.Ctxtbankname.ToolTip = StringDecoder.Decode(1893580)
        '
        'Ctxtclientname
        '
        Me.Ctxtclientname.Enabled = False
        Me.Ctxtclientname.Location = New System.Drawing.Point(210, 62)
        Me.Ctxtclientname.MenuManager = Me.brMainMenu
        Me.Ctxtclientname.Name = StringDecoder.Decode(1893645)
        Me.Ctxtclientname.Properties.ReadOnly = True
        Me.Ctxtclientname.Size = New System.Drawing.Size(63, 20)
        Me.Ctxtclientname.StyleController = Me.LayoutControl1
        Me.Ctxtclientname.TabIndex = 16
        '
        'Ctxtthirdholdername
        '
        Me.Ctxtthirdholdername.Enabled = False
        Me.Ctxtthirdholdername.Location = New System.Drawing.Point(210, 86)
        Me.Ctxtthirdholdername.MenuManager = Me.brMainMenu
        Me.Ctxtthirdholdername.Name = StringDecoder.Decode(1893674)
        Me.Ctxtthirdholdername.Properties.ReadOnly = True
        Me.Ctxtthirdholdername.Size = New System.Drawing.Size(63, 20)
        Me.Ctxtthirdholdername.StyleController = Me.LayoutControl1
        Me.Ctxtthirdholdername.TabIndex = 17
        '
        'Ctxtmobileno
        '
        Me.Ctxtmobileno.Enabled = False
        Me.Ctxtmobileno.Location = New System.Drawing.Point(470, 86)
        Me.Ctxtmobileno.MenuManager = Me.brMainMenu
        Me.Ctxtmobileno.Name = StringDecoder.Decode(1893713)
        Me.Ctxtmobileno.Properties.ReadOnly = True
        Me.Ctxtmobileno.Size = New System.Drawing.Size(63, 20)
        Me.Ctxtmobileno.StyleController = Me.LayoutControl1
        Me.Ctxtmobileno.TabIndex = 18
        '
        'ctxtemailid
        '
        Me.ctxtemailid.Enabled = False
        Me.ctxtemailid.Location = New System.Drawing.Point(210, 110)
        Me.ctxtemailid.MenuManager = Me.brMainMenu
        Me.ctxtemailid.Name = StringDecoder.Decode(1893738)
        Me.ctxtemailid.Properties.ReadOnly = True
        Me.ctxtemailid.Size = New System.Drawing.Size(63, 20)
        Me.ctxtemailid.StyleController = Me.LayoutControl1
        Me.ctxtemailid.TabIndex = 19
        '
        'Chkcopydivbankdetails
        '
        Me.Chkcopydivbankdetails.Location = New System.Drawing.Point(17, 134)
        Me.Chkcopydivbankdetails.MenuManager = Me.brMainMenu
        Me.Chkcopydivbankdetails.Name = StringDecoder.Decode(1893761)
        Me.Chkcopydivbankdetails.Properties.Appearance.Font = New System.Drawing.Font(StringDecoder.Decode(149327), 8.25!, System.Drawing.FontStyle.Bold)
        Me.Chkcopydivbankdetails.Properties.Appearance.Options.UseFont = True
        Me.Chkcopydivbankdetails.Properties.Caption = StringDecoder.Decode(1893804)
        Me.Chkcopydivbankdetails.Size = New System.Drawing.Size(1139, 20)
        Me.Chkcopydivbankdetails.StyleController = Me.LayoutControl1
        Me.Chkcopydivbankdetails.TabIndex = 20
        '
        'Chkuntilcancel
        '
        Me.Chkuntilcancel.Location = New System.Drawing.Point(537, 182)
        Me.Chkuntilcancel.MenuManager = Me.brMainMenu
        Me.Chkuntilcancel.Name = StringDecoder.Decode(1893903)
        Me.Chkuntilcancel.Properties.Appearance.Font = New System.Drawing.Font(StringDecoder.Decode(149327), 8.25!, System.Drawing.FontStyle.Bold)
        Me.Chkuntilcancel.Properties.Appearance.Options.UseFont = True
        Me.Chkuntilcancel.Properties.Caption = StringDecoder.Decode(1893932)
        Me.Chkuntilcancel.Size = New System.Drawing.Size(106, 20)
        Me.Chkuntilcancel.StyleController = Me.LayoutControl1
        Me.Chkuntilcancel.TabIndex = 21
        '
        'Ctxtbankbranchname
        '
        Me.Ctxtbankbranchname.Location = New System.Drawing.Point(210, 206)
        Me.Ctxtbankbranchname.MenuManager = Me.brMainMenu
        Me.Ctxtbankbranchname.Name = StringDecoder.Decode(1893963)
        Me.Ctxtbankbranchname.Properties.MaxLength = 12
        Me.Ctxtbankbranchname.Size = New System.Drawing.Size(63, 20)
        Me.Ctxtbankbranchname.StyleController = Me.LayoutControl1
        Me.Ctxtbankbranchname.TabIndex = 22
        '
        'Ntxtdebitupperlimit
        '
        Me.Ntxtdebitupperlimit.Location = New System.Drawing.Point(470, 206)
        Me.Ntxtdebitupperlimit.MenuManager = Me.brMainMenu
        Me.Ntxtdebitupperlimit.Name = StringDecoder.Decode(1894000)
        Me.Ntxtdebitupperlimit.Properties.MaskSettings.Set(StringDecoder.Decode(1506064), GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.Ntxtdebitupperlimit.Properties.MaskSettings.Set(StringDecoder.Decode(1505481), StringDecoder.Decode(1894039))
        Me.Ntxtdebitupperlimit.Properties.Tag = StringDecoder.Decode(1894042)
        Me.Ntxtdebitupperlimit.Size = New System.Drawing.Size(63, 20)
        Me.Ntxtdebitupperlimit.StyleController = Me.LayoutControl1
        Me.Ntxtdebitupperlimit.TabIndex = 23
        '
        'Ctxtbankmicr
        '
        Me.Ctxtbankmicr.Location = New System.Drawing.Point(210, 230)
        Me.Ctxtbankmicr.MenuManager = Me.brMainMenu
        Me.Ctxtbankmicr.Name = StringDecoder.Decode(1894103)
        Me.Ctxtbankmicr.Properties.MaxLength = 9
        Me.Ctxtbankmicr.Size = New System.Drawing.Size(63, 20)
        Me.Ctxtbankmicr.StyleController = Me.LayoutControl1
        Me.Ctxtbankmicr.TabIndex = 24
        '
        'Ctxtbankaccnumber
        '
        Me.Ctxtbankaccnumber.Location = New System.Drawing.Point(210, 254)
        Me.Ctxtbankaccnumber.MenuManager = Me.brMainMenu
        Me.Ctxtbankaccnumber.Name = StringDecoder.Decode(1894128)
        Me.Ctxtbankaccnumber.Properties.MaxLength = 30
        Me.Ctxtbankaccnumber.Size = New System.Drawing.Size(63, 20)
        Me.Ctxtbankaccnumber.StyleController = Me.LayoutControl1
        Me.Ctxtbankaccnumber.TabIndex = 26
        '
        'Ctxtremark
        '
        Me.Ctxtremark.Location = New System.Drawing.Point(210, 302)
        Me.Ctxtremark.MenuManager = Me.brMainMenu
        Me.Ctxtremark.Name = StringDecoder.Decode(1894163)
        Me.Ctxtremark.Size = New System.Drawing.Size(63, 20)
        Me.Ctxtremark.StyleController = Me.LayoutControl1
        Me.Ctxtremark.TabIndex = 30
        '
        'Cmbdptype
        '
        Me.Cmbdptype.Location = New System.Drawing.Point(210, 38)
        Me.Cmbdptype.MenuManager = Me.brMainMenu
        Me.Cmbdptype.Name = StringDecoder.Decode(1894184)
        Me.Cmbdptype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Cmbdptype.Size = New System.Drawing.Size(63, 20)
        Me.Cmbdptype.StyleController = Me.LayoutControl1
        Me.Cmbdptype.TabIndex = 39
        '
        'Cmbstatus
        '
        Me.Cmbstatus.Location = New System.Drawing.Point(470, 278)
        Me.Cmbstatus.MenuManager = Me.brMainMenu
        Me.Cmbstatus.Name = StringDecoder.Decode(1894203)
        Me.Cmbstatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Cmbstatus.Size = New System.Drawing.Size(63, 20)
        Me.Cmbstatus.StyleController = Me.LayoutControl1
        Me.Cmbstatus.TabIndex = 44
        '
        'Chkverify
        '
        Me.Chkverify.Location = New System.Drawing.Point(285, 110)
        Me.Chkverify.MenuManager = Me.brMainMenu
        Me.Chkverify.Name = StringDecoder.Decode(1894222)
        Me.Chkverify.Properties.Caption = StringDecoder.Decode(1120939)
        Me.Chkverify.Size = New System.Drawing.Size(248, 20)
        Me.Chkverify.StyleController = Me.LayoutControl1
        Me.Chkverify.TabIndex = 45
        Me.Chkverify.Visible = False
        '
        'Leboid
        '
        Me.Leboid.Location = New System.Drawing.Point(470, 38)
        Me.Leboid.MenuManager = Me.brMainMenu
        Me.Leboid.Name = StringDecoder.Decode(1894241)
        Me.Leboid.Properties.MaskSettings.Set(StringDecoder.Decode(1506064), GetType(DevExpress.Data.Mask.NumericMaskManager))
        Me.Leboid.Properties.MaskSettings.Set(StringDecoder.Decode(1505481), StringDecoder.Decode(1894254))
        Me.Leboid.Properties.MaxLength = 16
        Me.Leboid.Properties.UseMaskAsDisplayFormat = True
        Me.Leboid.Size = New System.Drawing.Size(63, 20)
        Me.Leboid.StyleController = Me.LayoutControl1
        Me.Leboid.TabIndex = 15
        Me.Leboid.ToolTip = StringDecoder.Decode(1894287)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = StringDecoder.Decode(1304990)
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Name = StringDecoder.Decode(1304990)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1173, 645)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = StringDecoder.Decode(1239313)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblecsmandatetodate, Me.LayoutControlItem9, Me.LayoutControlItem8, Me.LayoutControlItem2, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.Lblemailid, Me.LayoutControlItem12, Me.Lblbankacholdername, Me.Lblecsmandatefromdate, Me.Lblbankname, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.Lbldebitupperlimit, Me.Lblbankmicr, Me.Lblbankaccno, Me.Lbldptyp, Me.Lblfrequency, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.EmptySpaceItem8, Me.EmptySpaceItem9, Me.EmptySpaceItem10, Me.EmptySpaceItem12, Me.Lbldebittype, Me.Lblbankacctype, Me.Lblstatus, Me.Lblremark, Me.EmptySpaceItem11, Me.LblVerify, Me.EmptySpaceItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = StringDecoder.Decode(1239313)
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1153, 319)
        Me.LayoutControlGroup2.Text = StringDecoder.Decode(1894342)
        '
        'lblecsmandatetodate
        '
        Me.lblecsmandatetodate.Control = Me.Decsmandatetodate
        Me.lblecsmandatetodate.CustomizationFormText = StringDecoder.Decode(1894389)
        Me.lblecsmandatetodate.Location = New System.Drawing.Point(260, 144)
        Me.lblecsmandatetodate.Name = StringDecoder.Decode(1894428)
        Me.lblecsmandatetodate.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblecsmandatetodate.Size = New System.Drawing.Size(260, 24)
        Me.lblecsmandatetodate.Text = StringDecoder.Decode(1894389)
        Me.lblecsmandatetodate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblecsmandatetodate.TextSize = New System.Drawing.Size(180, 20)
        Me.lblecsmandatetodate.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.Ctxtclientname
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem9.Name = StringDecoder.Decode(1240358)
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(260, 24)
        Me.LayoutControlItem9.Text = StringDecoder.Decode(1374365)
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(180, 20)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.Leboid
        Me.LayoutControlItem8.Location = New System.Drawing.Point(260, 0)
        Me.LayoutControlItem8.Name = StringDecoder.Decode(1240282)
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(260, 24)
        Me.LayoutControlItem8.Text = StringDecoder.Decode(1894467)
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(180, 20)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtsecondholdername
        Me.LayoutControlItem2.CustomizationFormText = StringDecoder.Decode(1239408)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(260, 24)
        Me.LayoutControlItem2.Name = StringDecoder.Decode(1239408)
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(260, 24)
        Me.LayoutControlItem2.Text = StringDecoder.Decode(1894478)
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(180, 20)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.Ctxtthirdholdername
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem10.Name = StringDecoder.Decode(1240319)
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(260, 24)
        Me.LayoutControlItem10.Text = StringDecoder.Decode(1894515)
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(180, 20)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.Ctxtmobileno
        Me.LayoutControlItem11.Location = New System.Drawing.Point(260, 48)
        Me.LayoutControlItem11.Name = StringDecoder.Decode(1240395)
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(260, 24)
        Me.LayoutControlItem11.Text = StringDecoder.Decode(1241948)
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(180, 20)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'Lblemailid
        '
        Me.Lblemailid.Control = Me.ctxtemailid
        Me.Lblemailid.Location = New System.Drawing.Point(0, 72)
        Me.Lblemailid.MaxSize = New System.Drawing.Size(0, 24)
        Me.Lblemailid.MinSize = New System.Drawing.Size(247, 24)
        Me.Lblemailid.Name = StringDecoder.Decode(1894550)
        Me.Lblemailid.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblemailid.Size = New System.Drawing.Size(260, 24)
        Me.Lblemailid.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Lblemailid.Text = StringDecoder.Decode(1241994)
        Me.Lblemailid.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblemailid.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblemailid.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.Chkcopydivbankdetails
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem12.Name = StringDecoder.Decode(1240735)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(1143, 24)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'Lblbankacholdername
        '
        Me.Lblbankacholdername.Control = Me.ctxtbankholdername
        Me.Lblbankacholdername.CustomizationFormText = StringDecoder.Decode(1239869)
        Me.Lblbankacholdername.Location = New System.Drawing.Point(0, 120)
        Me.Lblbankacholdername.Name = StringDecoder.Decode(1894571)
        Me.Lblbankacholdername.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblbankacholdername.Size = New System.Drawing.Size(260, 24)
        Me.Lblbankacholdername.Text = StringDecoder.Decode(1894610)
        Me.Lblbankacholdername.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblbankacholdername.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblbankacholdername.TextToControlDistance = 5
        '
        'Lblecsmandatefromdate
        '
        Me.Lblecsmandatefromdate.Control = Me.Decsmandatefromdate
        Me.Lblecsmandatefromdate.CustomizationFormText = StringDecoder.Decode(1239482)
        Me.Lblecsmandatefromdate.Location = New System.Drawing.Point(260, 120)
        Me.Lblecsmandatefromdate.Name = StringDecoder.Decode(1894651)
        Me.Lblecsmandatefromdate.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblecsmandatefromdate.Size = New System.Drawing.Size(260, 24)
        Me.Lblecsmandatefromdate.Text = StringDecoder.Decode(1894694)
        Me.Lblecsmandatefromdate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblecsmandatefromdate.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblecsmandatefromdate.TextToControlDistance = 5
        '
        'Lblbankname
        '
        Me.Lblbankname.Control = Me.Ctxtbankname
        Me.Lblbankname.CustomizationFormText = StringDecoder.Decode(1239809)
        Me.Lblbankname.Location = New System.Drawing.Point(0, 144)
        Me.Lblbankname.Name = StringDecoder.Decode(1894737)
        Me.Lblbankname.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblbankname.Size = New System.Drawing.Size(260, 24)
        Me.Lblbankname.Text = StringDecoder.Decode(1894760)
        Me.Lblbankname.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblbankname.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblbankname.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.Chkuntilcancel
        Me.LayoutControlItem3.Location = New System.Drawing.Point(520, 144)
        Me.LayoutControlItem3.Name = StringDecoder.Decode(1239482)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(110, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.Ctxtbankbranchname
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem4.Name = StringDecoder.Decode(1239809)
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(260, 24)
        Me.LayoutControlItem4.Text = StringDecoder.Decode(1894781)
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(180, 20)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'Lbldebitupperlimit
        '
        Me.Lbldebitupperlimit.Control = Me.Ntxtdebitupperlimit
        Me.Lbldebitupperlimit.Location = New System.Drawing.Point(260, 168)
        Me.Lbldebitupperlimit.Name = StringDecoder.Decode(1894814)
        Me.Lbldebitupperlimit.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lbldebitupperlimit.Size = New System.Drawing.Size(260, 24)
        Me.Lbldebitupperlimit.Text = StringDecoder.Decode(1894851)
        Me.Lbldebitupperlimit.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lbldebitupperlimit.TextSize = New System.Drawing.Size(180, 20)
        Me.Lbldebitupperlimit.TextToControlDistance = 5
        '
        'Lblbankmicr
        '
        Me.Lblbankmicr.Control = Me.Ctxtbankmicr
        Me.Lblbankmicr.Location = New System.Drawing.Point(0, 192)
        Me.Lblbankmicr.Name = StringDecoder.Decode(1894886)
        Me.Lblbankmicr.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblbankmicr.Size = New System.Drawing.Size(260, 24)
        Me.Lblbankmicr.Text = StringDecoder.Decode(1894909)
        Me.Lblbankmicr.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblbankmicr.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblbankmicr.TextToControlDistance = 5
        '
        'Lblbankaccno
        '
        Me.Lblbankaccno.Control = Me.Ctxtbankaccnumber
        Me.Lblbankaccno.Location = New System.Drawing.Point(0, 216)
        Me.Lblbankaccno.Name = StringDecoder.Decode(1894928)
        Me.Lblbankaccno.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblbankaccno.Size = New System.Drawing.Size(260, 24)
        Me.Lblbankaccno.Text = StringDecoder.Decode(1894953)
        Me.Lblbankaccno.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblbankaccno.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblbankaccno.TextToControlDistance = 5
        '
        'Lbldptyp
        '
        Me.Lbldptyp.Control = Me.Cmbdptype
        Me.Lbldptyp.Location = New System.Drawing.Point(0, 0)
        Me.Lbldptyp.MaxSize = New System.Drawing.Size(0, 26)
        Me.Lbldptyp.MinSize = New System.Drawing.Size(260, 24)
        Me.Lbldptyp.Name = StringDecoder.Decode(1894978)
        Me.Lbldptyp.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lbldptyp.Size = New System.Drawing.Size(260, 24)
        Me.Lbldptyp.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.Lbldptyp.Text = StringDecoder.Decode(1894995)
        Me.Lbldptyp.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lbldptyp.TextSize = New System.Drawing.Size(180, 22)
        Me.Lbldptyp.TextToControlDistance = 5
        '
        'Lblfrequency
        '
        Me.Lblfrequency.Control = Me.Lefrequency
        Me.Lblfrequency.Location = New System.Drawing.Point(260, 192)
        Me.Lblfrequency.Name = StringDecoder.Decode(1895010)
        Me.Lblfrequency.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblfrequency.Size = New System.Drawing.Size(260, 24)
        Me.Lblfrequency.Text = StringDecoder.Decode(1895035)
        Me.Lblfrequency.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblfrequency.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblfrequency.TextToControlDistance = 5
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(520, 48)
        Me.EmptySpaceItem3.Name = StringDecoder.Decode(1240805)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(623, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(520, 24)
        Me.EmptySpaceItem4.Name = StringDecoder.Decode(1240836)
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(623, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(520, 0)
        Me.EmptySpaceItem5.Name = StringDecoder.Decode(1240867)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(623, 24)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(520, 120)
        Me.EmptySpaceItem6.Name = StringDecoder.Decode(1240898)
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(623, 24)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(630, 144)
        Me.EmptySpaceItem7.Name = StringDecoder.Decode(1240968)
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(513, 24)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(520, 168)
        Me.EmptySpaceItem8.Name = StringDecoder.Decode(1359505)
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(623, 24)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(520, 192)
        Me.EmptySpaceItem9.Name = StringDecoder.Decode(1296163)
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(623, 24)
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.AllowHotTrack = False
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(520, 216)
        Me.EmptySpaceItem10.Name = StringDecoder.Decode(1296194)
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(623, 24)
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.AllowHotTrack = False
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(520, 240)
        Me.EmptySpaceItem12.Name = StringDecoder.Decode(1461134)
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(623, 24)
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'Lbldebittype
        '
        Me.Lbldebittype.Control = Me.Ledebittype
        Me.Lbldebittype.Location = New System.Drawing.Point(0, 240)
        Me.Lbldebittype.Name = StringDecoder.Decode(1895054)
        Me.Lbldebittype.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lbldebittype.Size = New System.Drawing.Size(260, 24)
        Me.Lbldebittype.Text = StringDecoder.Decode(1895079)
        Me.Lbldebittype.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lbldebittype.TextSize = New System.Drawing.Size(180, 20)
        Me.Lbldebittype.TextToControlDistance = 5
        '
        'Lblbankacctype
        '
        Me.Lblbankacctype.Control = Me.Lebankacctype
        Me.Lblbankacctype.Location = New System.Drawing.Point(260, 216)
        Me.Lblbankacctype.Name = StringDecoder.Decode(1895100)
        Me.Lblbankacctype.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblbankacctype.Size = New System.Drawing.Size(260, 24)
        Me.Lblbankacctype.Text = StringDecoder.Decode(1895129)
        Me.Lblbankacctype.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblbankacctype.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblbankacctype.TextToControlDistance = 5
        '
        'Lblstatus
        '
        Me.Lblstatus.Control = Me.Cmbstatus
        Me.Lblstatus.Location = New System.Drawing.Point(260, 240)
        Me.Lblstatus.Name = StringDecoder.Decode(1895156)
        Me.Lblstatus.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblstatus.Size = New System.Drawing.Size(260, 24)
        Me.Lblstatus.Text = StringDecoder.Decode(65495)
        Me.Lblstatus.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblstatus.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblstatus.TextToControlDistance = 5
        '
        'Lblremark
        '
        Me.Lblremark.Control = Me.Ctxtremark
        Me.Lblremark.Location = New System.Drawing.Point(0, 264)
        Me.Lblremark.Name = StringDecoder.Decode(1895175)
        Me.Lblremark.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Lblremark.Size = New System.Drawing.Size(260, 24)
        Me.Lblremark.Text = StringDecoder.Decode(1305512)
        Me.Lblremark.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.Lblremark.TextSize = New System.Drawing.Size(180, 20)
        Me.Lblremark.TextToControlDistance = 5
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.AllowHotTrack = False
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(260, 264)
        Me.EmptySpaceItem11.Name = StringDecoder.Decode(1463513)
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(883, 24)
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'LblVerify
        '
        Me.LblVerify.Control = Me.Chkverify
        Me.LblVerify.Location = New System.Drawing.Point(260, 72)
        Me.LblVerify.Name = StringDecoder.Decode(1895194)
        Me.LblVerify.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LblVerify.Size = New System.Drawing.Size(260, 24)
        Me.LblVerify.Text = StringDecoder.Decode(1120939)
        Me.LblVerify.TextSize = New System.Drawing.Size(0, 0)
        Me.LblVerify.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(520, 72)
        Me.EmptySpaceItem1.Name = StringDecoder.Decode(1240656)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(623, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlItem6.Control = Me.grConECSMandate
        Me.LayoutControlItem6.CustomizationFormText = StringDecoder.Decode(1895213)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 319)
        Me.LayoutControlItem6.Name = StringDecoder.Decode(1239681)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(1153, 306)
        Me.LayoutControlItem6.Text = StringDecoder.Decode(1895250)
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(175, 18)
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font(StringDecoder.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'CcmdxValidationProvider1
        '
        Me.CcmdxValidationProvider1.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'frmECSMandateMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1173, 665)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font(StringDecoder.Decode(149327), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IconOptions.Icon = CType(resources.GetObject(StringDecoder.Decode(1895299)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = StringDecoder.Decode(1895372)
        Me.Text = StringDecoder.Decode(1895411)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.Lebankacctype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ledebittype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lefrequency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Decsmandatetodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Decsmandatetodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConECSMandate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwECSMandate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtbankholdername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Decsmandatefromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Decsmandatefromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtsecondholdername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctxtbankname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctxtclientname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctxtthirdholdername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctxtmobileno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtemailid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chkcopydivbankdetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chkuntilcancel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctxtbankbranchname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ntxtdebitupperlimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctxtbankmicr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctxtbankaccnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ctxtremark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cmbdptype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Cmbstatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chkverify.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Leboid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblecsmandatetodate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblemailid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblbankacholdername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblecsmandatefromdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblbankname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lbldebitupperlimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblbankmicr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblbankaccno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lbldptyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblfrequency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lbldebittype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblbankacctype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lblremark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblVerify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
