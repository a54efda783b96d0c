<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdashboard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmdashboard))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.ctxtnoofacopentoday = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl
        Me.ctxtnoofacopentilldate = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl
        Me.ctxtnoofacopenthisyear = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl
        Me.ctxtnoofacopenthismonth = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl
        Me.dtpTodate = New DevExpress.XtraEditors.DateEdit
        Me.dtpFromDate = New DevExpress.XtraEditors.DateEdit
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.LookUpEdit1 = New DevExpress.XtraEditors.LookUpEdit
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.chkEditEntireDt = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.grconclientstatus = New DevExpress.XtraGrid.GridControl
        Me.grvwclientstatus = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.grconuccopen = New DevExpress.XtraGrid.GridControl
        Me.grvwuccacopen = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl
        Me.grconkrastatus = New DevExpress.XtraGrid.GridControl
        Me.grvwkrastatus = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl
        Me.grconuccmodify = New DevExpress.XtraGrid.GridControl
        Me.grvwuccacmodify = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ctxtnoofacopentoday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.ctxtnoofacopentilldate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.ctxtnoofacopenthisyear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.ctxtnoofacopenthismonth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.dtpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpFromDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.grconclientstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwclientstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.grconuccopen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwuccacopen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl3.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.grconkrastatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwkrastatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.grconuccmodify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwuccacmodify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.DarkGray
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.ctxtnoofacopentoday)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Location = New System.Drawing.Point(5, 38)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(248, 82)
        Me.PanelControl1.TabIndex = 0
        '
        'ctxtnoofacopentoday
        '
        Me.ctxtnoofacopentoday.EditValue = "0"
        Me.ctxtnoofacopentoday.Location = New System.Drawing.Point(59, 33)
        Me.ctxtnoofacopentoday.Name = "ctxtnoofacopentoday"
        Me.ctxtnoofacopentoday.Properties.Appearance.BackColor = System.Drawing.Color.DarkGray
        Me.ctxtnoofacopentoday.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtnoofacopentoday.Properties.Appearance.ForeColor = System.Drawing.Color.Green
        Me.ctxtnoofacopentoday.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtnoofacopentoday.Properties.Appearance.Options.UseFont = True
        Me.ctxtnoofacopentoday.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtnoofacopentoday.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtnoofacopentoday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtnoofacopentoday.Size = New System.Drawing.Size(150, 44)
        Me.ctxtnoofacopentoday.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(8, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(222, 14)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "No. of new UCC opened today"
        '
        'PanelControl3
        '
        Me.PanelControl3.Appearance.BackColor = System.Drawing.Color.DarkGray
        Me.PanelControl3.Appearance.Options.UseBackColor = True
        Me.PanelControl3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl3.Controls.Add(Me.ctxtnoofacopentilldate)
        Me.PanelControl3.Controls.Add(Me.LabelControl2)
        Me.PanelControl3.Location = New System.Drawing.Point(804, 38)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(232, 82)
        Me.PanelControl3.TabIndex = 2
        '
        'ctxtnoofacopentilldate
        '
        Me.ctxtnoofacopentilldate.EditValue = "0"
        Me.ctxtnoofacopentilldate.Location = New System.Drawing.Point(24, 33)
        Me.ctxtnoofacopentilldate.Name = "ctxtnoofacopentilldate"
        Me.ctxtnoofacopentilldate.Properties.Appearance.BackColor = System.Drawing.Color.DarkGray
        Me.ctxtnoofacopentilldate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtnoofacopentilldate.Properties.Appearance.ForeColor = System.Drawing.Color.Green
        Me.ctxtnoofacopentilldate.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtnoofacopentilldate.Properties.Appearance.Options.UseFont = True
        Me.ctxtnoofacopentilldate.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtnoofacopentilldate.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtnoofacopentilldate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtnoofacopentilldate.Size = New System.Drawing.Size(179, 44)
        Me.ctxtnoofacopentilldate.TabIndex = 1
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(15, 10)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(188, 14)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "No. of UCCs Opened Till Date"
        '
        'PanelControl4
        '
        Me.PanelControl4.Appearance.BackColor = System.Drawing.Color.DarkGray
        Me.PanelControl4.Appearance.Options.UseBackColor = True
        Me.PanelControl4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl4.Controls.Add(Me.ctxtnoofacopenthisyear)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Location = New System.Drawing.Point(537, 38)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(260, 82)
        Me.PanelControl4.TabIndex = 2
        '
        'ctxtnoofacopenthisyear
        '
        Me.ctxtnoofacopenthisyear.EditValue = "0"
        Me.ctxtnoofacopenthisyear.Location = New System.Drawing.Point(69, 32)
        Me.ctxtnoofacopenthisyear.Name = "ctxtnoofacopenthisyear"
        Me.ctxtnoofacopenthisyear.Properties.Appearance.BackColor = System.Drawing.Color.DarkGray
        Me.ctxtnoofacopenthisyear.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtnoofacopenthisyear.Properties.Appearance.ForeColor = System.Drawing.Color.Green
        Me.ctxtnoofacopenthisyear.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtnoofacopenthisyear.Properties.Appearance.Options.UseFont = True
        Me.ctxtnoofacopenthisyear.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtnoofacopenthisyear.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtnoofacopenthisyear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtnoofacopenthisyear.Size = New System.Drawing.Size(163, 44)
        Me.ctxtnoofacopenthisyear.TabIndex = 1
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(9, 10)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(243, 14)
        Me.LabelControl3.TabIndex = 0
        Me.LabelControl3.Text = "No. of UCCs Opened This Financial Year"
        '
        'PanelControl6
        '
        Me.PanelControl6.Appearance.BackColor = System.Drawing.Color.DarkGray
        Me.PanelControl6.Appearance.Options.UseBackColor = True
        Me.PanelControl6.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl6.Controls.Add(Me.ctxtnoofacopenthismonth)
        Me.PanelControl6.Controls.Add(Me.LabelControl4)
        Me.PanelControl6.Location = New System.Drawing.Point(259, 38)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(270, 82)
        Me.PanelControl6.TabIndex = 2
        '
        'ctxtnoofacopenthismonth
        '
        Me.ctxtnoofacopenthismonth.EditValue = "0"
        Me.ctxtnoofacopenthismonth.Location = New System.Drawing.Point(72, 33)
        Me.ctxtnoofacopenthismonth.Name = "ctxtnoofacopenthismonth"
        Me.ctxtnoofacopenthismonth.Properties.Appearance.BackColor = System.Drawing.Color.DarkGray
        Me.ctxtnoofacopenthismonth.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtnoofacopenthismonth.Properties.Appearance.ForeColor = System.Drawing.Color.Green
        Me.ctxtnoofacopenthismonth.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtnoofacopenthismonth.Properties.Appearance.Options.UseFont = True
        Me.ctxtnoofacopenthismonth.Properties.Appearance.Options.UseForeColor = True
        Me.ctxtnoofacopenthismonth.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.ctxtnoofacopenthismonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtnoofacopenthismonth.Size = New System.Drawing.Size(132, 44)
        Me.ctxtnoofacopenthismonth.TabIndex = 1
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(4, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(259, 14)
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "No. of UCCs Opened This Month"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.dtpTodate)
        Me.PanelControl2.Controls.Add(Me.dtpFromDate)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Controls.Add(Me.LookUpEdit1)
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Controls.Add(Me.LabelControl7)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.chkEditEntireDt)
        Me.PanelControl2.Controls.Add(Me.PanelControl1)
        Me.PanelControl2.Controls.Add(Me.PanelControl6)
        Me.PanelControl2.Controls.Add(Me.PanelControl4)
        Me.PanelControl2.Controls.Add(Me.PanelControl3)
        Me.PanelControl2.Location = New System.Drawing.Point(8, 8)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(901, 134)
        Me.PanelControl2.TabIndex = 0
        '
        'dtpTodate
        '
        Me.dtpTodate.EditValue = Nothing
        Me.dtpTodate.Location = New System.Drawing.Point(193, 8)
        Me.dtpTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpTodate.Name = "dtpTodate"
        Me.dtpTodate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTodate.Properties.Appearance.Options.UseFont = True
        Me.dtpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpTodate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtpTodate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtpTodate.Size = New System.Drawing.Size(96, 20)
        Me.dtpTodate.TabIndex = 326
        '
        'dtpFromDate
        '
        Me.dtpFromDate.EditValue = Nothing
        Me.dtpFromDate.Location = New System.Drawing.Point(48, 8)
        Me.dtpFromDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpFromDate.Name = "dtpFromDate"
        Me.dtpFromDate.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFromDate.Properties.Appearance.Options.UseFont = True
        Me.dtpFromDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpFromDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpFromDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtpFromDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtpFromDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtpFromDate.Size = New System.Drawing.Size(103, 20)
        Me.dtpFromDate.TabIndex = 325
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Enabled = False
        Me.LabelControl9.Location = New System.Drawing.Point(317, 8)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(38, 15)
        Me.LabelControl9.TabIndex = 324
        Me.LabelControl9.Text = "Select"
        Me.LabelControl9.Visible = False
        '
        'LookUpEdit1
        '
        Me.LookUpEdit1.Enabled = False
        Me.LookUpEdit1.Location = New System.Drawing.Point(364, 5)
        Me.LookUpEdit1.Name = "LookUpEdit1"
        Me.LookUpEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LookUpEdit1.Properties.NullText = ""
        Me.LookUpEdit1.Size = New System.Drawing.Size(284, 20)
        Me.LookUpEdit1.TabIndex = 323
        Me.LookUpEdit1.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.Location = New System.Drawing.Point(922, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(94, 29)
        Me.cmdExit.TabIndex = 322
        Me.cmdExit.Text = "Close"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.Location = New System.Drawing.Point(807, 3)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(94, 29)
        Me.cmdRefresh.TabIndex = 320
        Me.cmdRefresh.Text = "Refresh"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(163, 8)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(14, 15)
        Me.LabelControl7.TabIndex = 2
        Me.LabelControl7.Text = "To"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(9, 8)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(28, 15)
        Me.LabelControl6.TabIndex = 1
        Me.LabelControl6.Text = "From"
        '
        'chkEditEntireDt
        '
        Me.chkEditEntireDt.Location = New System.Drawing.Point(8, 6)
        Me.chkEditEntireDt.Name = "chkEditEntireDt"
        Me.chkEditEntireDt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEditEntireDt.Properties.Appearance.Options.UseFont = True
        Me.chkEditEntireDt.Properties.Caption = "Enter Entire Date"
        Me.chkEditEntireDt.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEditEntireDt.Size = New System.Drawing.Size(86, 19)
        Me.chkEditEntireDt.TabIndex = 0
        Me.chkEditEntireDt.Visible = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.PanelControl2)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(917, 150)
        Me.LayoutControl1.TabIndex = 20
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(917, 150)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.PanelControl2
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(903, 136)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.SplitContainerControl1)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 150)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup1
        Me.LayoutControl2.Size = New System.Drawing.Size(917, 367)
        Me.LayoutControl2.TabIndex = 21
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Location = New System.Drawing.Point(8, 8)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl3)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(901, 351)
        Me.SplitContainerControl1.SplitterPosition = 532
        Me.SplitContainerControl1.TabIndex = 4
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(532, 351)
        Me.SplitContainerControl2.SplitterPosition = 203
        Me.SplitContainerControl2.TabIndex = 1
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.grconclientstatus)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(532, 203)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "GroupControl1"
        '
        'grconclientstatus
        '
        Me.grconclientstatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconclientstatus.Location = New System.Drawing.Point(2, 2)
        Me.grconclientstatus.MainView = Me.grvwclientstatus
        Me.grconclientstatus.Name = "grconclientstatus"
        Me.grconclientstatus.Size = New System.Drawing.Size(528, 199)
        Me.grconclientstatus.TabIndex = 0
        Me.grconclientstatus.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwclientstatus})
        '
        'grvwclientstatus
        '
        Me.grvwclientstatus.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwclientstatus.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvwclientstatus.GridControl = Me.grconclientstatus
        Me.grvwclientstatus.GroupPanelText = "Client Status"
        Me.grvwclientstatus.Name = "grvwclientstatus"
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.grconuccopen)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.ShowCaption = False
        Me.GroupControl2.Size = New System.Drawing.Size(532, 143)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "GroupControl2"
        '
        'grconuccopen
        '
        Me.grconuccopen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconuccopen.Location = New System.Drawing.Point(2, 2)
        Me.grconuccopen.MainView = Me.grvwuccacopen
        Me.grconuccopen.Name = "grconuccopen"
        Me.grconuccopen.Size = New System.Drawing.Size(528, 139)
        Me.grconuccopen.TabIndex = 1
        Me.grconuccopen.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwuccacopen})
        '
        'grvwuccacopen
        '
        Me.grvwuccacopen.GridControl = Me.grconuccopen
        Me.grvwuccacopen.GroupPanelText = "UCC Account Opened"
        Me.grvwuccacopen.Name = "grvwuccacopen"
        '
        'SplitContainerControl3
        '
        Me.SplitContainerControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl3.Horizontal = False
        Me.SplitContainerControl3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        '
        'SplitContainerControl3.Panel1
        '
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.GroupControl3)
        Me.SplitContainerControl3.Panel1.Text = "Panel1"
        '
        'SplitContainerControl3.Panel2
        '
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.GroupControl4)
        Me.SplitContainerControl3.Panel2.Text = "Panel2"
        Me.SplitContainerControl3.Size = New System.Drawing.Size(364, 351)
        Me.SplitContainerControl3.SplitterPosition = 203
        Me.SplitContainerControl3.TabIndex = 0
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.grconkrastatus)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.ShowCaption = False
        Me.GroupControl3.Size = New System.Drawing.Size(364, 203)
        Me.GroupControl3.TabIndex = 0
        Me.GroupControl3.Text = "GroupControl3"
        '
        'grconkrastatus
        '
        Me.grconkrastatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconkrastatus.Location = New System.Drawing.Point(2, 2)
        Me.grconkrastatus.MainView = Me.grvwkrastatus
        Me.grconkrastatus.Name = "grconkrastatus"
        Me.grconkrastatus.Size = New System.Drawing.Size(360, 199)
        Me.grconkrastatus.TabIndex = 2
        Me.grconkrastatus.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwkrastatus})
        '
        'grvwkrastatus
        '
        Me.grvwkrastatus.GridControl = Me.grconkrastatus
        Me.grvwkrastatus.GroupPanelText = "KRA Upload Status"
        Me.grvwkrastatus.Name = "grvwkrastatus"
        '
        'GroupControl4
        '
        Me.GroupControl4.Controls.Add(Me.grconuccmodify)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.ShowCaption = False
        Me.GroupControl4.Size = New System.Drawing.Size(364, 143)
        Me.GroupControl4.TabIndex = 0
        Me.GroupControl4.Text = "GroupControl4"
        '
        'grconuccmodify
        '
        Me.grconuccmodify.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconuccmodify.Location = New System.Drawing.Point(2, 2)
        Me.grconuccmodify.MainView = Me.grvwuccacmodify
        Me.grconuccmodify.Name = "grconuccmodify"
        Me.grconuccmodify.Size = New System.Drawing.Size(360, 139)
        Me.grconuccmodify.TabIndex = 1
        Me.grconuccmodify.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwuccacmodify})
        '
        'grvwuccacmodify
        '
        Me.grvwuccacmodify.GridControl = Me.grconuccmodify
        Me.grvwuccacmodify.GroupPanelText = "On Demand UCC Modification"
        Me.grvwuccacmodify.Name = "grvwuccacmodify"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(917, 367)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.SplitContainerControl1
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(903, 353)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'frmdashboard
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(917, 517)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmdashboard"
        Me.Text = "Dashboard"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.ctxtnoofacopentoday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.ctxtnoofacopentilldate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.ctxtnoofacopenthisyear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        Me.PanelControl6.PerformLayout()
        CType(Me.ctxtnoofacopenthismonth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.dtpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpFromDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.grconclientstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwclientstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.grconuccopen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwuccacopen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.grconkrastatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwkrastatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.grconuccmodify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwuccacmodify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtnoofacopentoday As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtnoofacopentilldate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtnoofacopenthisyear As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtnoofacopenthismonth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkEditEntireDt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LookUpEdit1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SplitContainerControl3 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconclientstatus As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwclientstatus As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grconuccopen As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwuccacopen As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grconkrastatus As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwkrastatus As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grconuccmodify As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwuccacmodify As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtpFromDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtpTodate As DevExpress.XtraEditors.DateEdit
End Class
