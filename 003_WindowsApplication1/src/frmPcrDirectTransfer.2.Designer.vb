<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPcrDirectTransfer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPcrDirectTransfer))
        Me.chkSelectAll = New DevExpress.XtraEditors.CheckEdit()
        Me.grconPcrTransfer = New DevExpress.XtraGrid.GridControl()
        Me.grvwpcrScanUpdate = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.lestatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl()
        Me.CmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.pandate = New DevExpress.XtraEditors.PanelControl()
        Me.chkPhysicalreject = New DevExpress.XtraEditors.CheckEdit()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpFromDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblTodate = New DevExpress.XtraEditors.LabelControl()
        Me.lblFromdate = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconPcrTransfer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwpcrScanUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lestatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pandate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pandate.SuspendLayout()
        CType(Me.chkPhysicalreject.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AllowDrop = True
        Me.chkSelectAll.Location = New System.Drawing.Point(678, 17)
        Me.chkSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSelectAll.Properties.Appearance.Options.UseFont = True
        Me.chkSelectAll.Properties.AutoWidth = True
        Me.chkSelectAll.Properties.Caption = "Select All "
        Me.chkSelectAll.Size = New System.Drawing.Size(89, 19)
        Me.chkSelectAll.TabIndex = 308
        '
        'grconPcrTransfer
        '
        Me.grconPcrTransfer.Cursor = System.Windows.Forms.Cursors.Default
        Me.grconPcrTransfer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconPcrTransfer.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconPcrTransfer.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grconPcrTransfer.Location = New System.Drawing.Point(0, 49)
        Me.grconPcrTransfer.MainView = Me.grvwpcrScanUpdate
        Me.grconPcrTransfer.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconPcrTransfer.Name = "grconPcrTransfer"
        Me.grconPcrTransfer.Size = New System.Drawing.Size(1069, 393)
        Me.grconPcrTransfer.TabIndex = 309
        Me.grconPcrTransfer.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwpcrScanUpdate})
        '
        'grvwpcrScanUpdate
        '
        Me.grvwpcrScanUpdate.ColumnPanelRowHeight = 40
        Me.grvwpcrScanUpdate.GridControl = Me.grconPcrTransfer
        Me.grvwpcrScanUpdate.Name = "grvwpcrScanUpdate"
        Me.grvwpcrScanUpdate.OptionsBehavior.Editable = False
        Me.grvwpcrScanUpdate.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CheckBoxRowSelect
        Me.grvwpcrScanUpdate.OptionsView.ShowAutoFilterRow = True
        Me.grvwpcrScanUpdate.OptionsView.ShowFooter = True
        Me.grvwpcrScanUpdate.OptionsView.ShowGroupPanel = False
        '
        'CmdSave
        '
        Me.CmdSave.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.CmdSave.Appearance.Options.UseFont = True
        Me.CmdSave.ImageOptions.Image = CType(resources.GetObject("CmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdSave.Location = New System.Drawing.Point(101, 9)
        Me.CmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(92, 28)
        Me.CmdSave.TabIndex = 6
        Me.CmdSave.Text = "Save"
        Me.CmdSave.ToolTip = "Ctrl + S - Click to Save"
        '
        'lestatus
        '
        Me.lestatus.Location = New System.Drawing.Point(358, 17)
        Me.lestatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lestatus.Name = "lestatus"
        Me.lestatus.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.lestatus.Properties.Appearance.Options.UseFont = True
        Me.lestatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lestatus.Properties.DropDownRows = 2
        Me.lestatus.Properties.NullText = ""
        Me.lestatus.Size = New System.Drawing.Size(123, 22)
        Me.lestatus.TabIndex = 3
        '
        'lblStatus
        '
        Me.lblStatus.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.lblStatus.Appearance.Options.UseFont = True
        Me.lblStatus.Location = New System.Drawing.Point(309, 20)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(41, 16)
        Me.lblStatus.TabIndex = 302
        Me.lblStatus.Text = "Option"
        '
        'CmdExit
        '
        Me.CmdExit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.CmdExit.Appearance.Options.UseFont = True
        Me.CmdExit.ImageOptions.Image = CType(resources.GetObject("CmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdExit.ImageOptions.ImageIndex = 1
        Me.CmdExit.Location = New System.Drawing.Point(196, 9)
        Me.CmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(92, 28)
        Me.CmdExit.TabIndex = 7
        Me.CmdExit.Text = "Exit"
        Me.CmdExit.ToolTip = "Ctrl + S - Click to Exit"
        Me.CmdExit.ToolTipTitle = "Exit"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.cmdRefresh.Appearance.Options.UseFont = True
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.Location = New System.Drawing.Point(7, 9)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(92, 28)
        Me.cmdRefresh.TabIndex = 5
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.ToolTip = "Ctrl + R - Click to Refresh"
        '
        'pandate
        '
        Me.pandate.Controls.Add(Me.PanelControl1)
        Me.pandate.Controls.Add(Me.chkSelectAll)
        Me.pandate.Controls.Add(Me.chkPhysicalreject)
        Me.pandate.Controls.Add(Me.ddpTodate)
        Me.pandate.Controls.Add(Me.ddpFromDate)
        Me.pandate.Controls.Add(Me.lblTodate)
        Me.pandate.Controls.Add(Me.lestatus)
        Me.pandate.Controls.Add(Me.lblFromdate)
        Me.pandate.Controls.Add(Me.lblStatus)
        Me.pandate.Dock = System.Windows.Forms.DockStyle.Top
        Me.pandate.Location = New System.Drawing.Point(0, 0)
        Me.pandate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pandate.Name = "pandate"
        Me.pandate.Size = New System.Drawing.Size(1069, 49)
        Me.pandate.TabIndex = 303
        '
        'chkPhysicalreject
        '
        Me.chkPhysicalreject.AllowDrop = True
        Me.chkPhysicalreject.Location = New System.Drawing.Point(487, 17)
        Me.chkPhysicalreject.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkPhysicalreject.Name = "chkPhysicalreject"
        Me.chkPhysicalreject.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPhysicalreject.Properties.Appearance.Options.UseFont = True
        Me.chkPhysicalreject.Properties.AutoWidth = True
        Me.chkPhysicalreject.Properties.Caption = "Physical Reject resolved "
        Me.chkPhysicalreject.Size = New System.Drawing.Size(184, 19)
        Me.chkPhysicalreject.TabIndex = 4
        Me.chkPhysicalreject.Visible = False
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(189, 17)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpTodate.Name = "ddpTodate"
        Me.ddpTodate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.ddpTodate.Properties.Appearance.Options.UseFont = True
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpTodate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpTodate.Size = New System.Drawing.Size(114, 22)
        Me.ddpTodate.TabIndex = 2
        '
        'ddpFromDate
        '
        Me.ddpFromDate.EditValue = Nothing
        Me.ddpFromDate.Location = New System.Drawing.Point(47, 17)
        Me.ddpFromDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFromDate.Name = "ddpFromDate"
        Me.ddpFromDate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpFromDate.Properties.Appearance.Options.UseFont = True
        Me.ddpFromDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromDate.Properties.CalendarTimeProperties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFromDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpFromDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpFromDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFromDate.Size = New System.Drawing.Size(110, 22)
        Me.ddpFromDate.TabIndex = 1
        '
        'lblTodate
        '
        Me.lblTodate.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.lblTodate.Appearance.Options.UseFont = True
        Me.lblTodate.Location = New System.Drawing.Point(165, 20)
        Me.lblTodate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTodate.Name = "lblTodate"
        Me.lblTodate.Size = New System.Drawing.Size(22, 16)
        Me.lblTodate.TabIndex = 1
        Me.lblTodate.Text = "To  "
        '
        'lblFromdate
        '
        Me.lblFromdate.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromdate.Appearance.Options.UseFont = True
        Me.lblFromdate.Location = New System.Drawing.Point(9, 20)
        Me.lblFromdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblFromdate.Name = "lblFromdate"
        Me.lblFromdate.Size = New System.Drawing.Size(38, 16)
        Me.lblFromdate.TabIndex = 0
        Me.lblFromdate.Text = "From  "
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.CmdSave)
        Me.PanelControl1.Controls.Add(Me.cmdRefresh)
        Me.PanelControl1.Controls.Add(Me.CmdExit)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl1.Location = New System.Drawing.Point(775, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(292, 45)
        Me.PanelControl1.TabIndex = 309
        '
        'frmPcrDirectTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1069, 442)
        Me.Controls.Add(Me.grconPcrTransfer)
        Me.Controls.Add(Me.pandate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmPcrDirectTransfer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PCR Direct Transfer"
        CType(Me.chkSelectAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconPcrTransfer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwpcrScanUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lestatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pandate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pandate.ResumeLayout(False)
        Me.pandate.PerformLayout()
        CType(Me.chkPhysicalreject.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkSelectAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grconPcrTransfer As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwpcrScanUpdate As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lestatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pandate As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ddpTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpFromDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblTodate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFromdate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkPhysicalreject As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
End Class
