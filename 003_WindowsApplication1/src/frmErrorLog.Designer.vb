<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErrorLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmErrorLog))
        Me.imgErrorLog = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.CmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtRecepient = New DevExpress.XtraEditors.MemoExEdit()
        Me.ctxtmsg = New DevExpress.XtraEditors.MemoExEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdemail = New DevExpress.XtraEditors.SimpleButton()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.grConErrorLog = New DevExpress.XtraGrid.GridControl()
        Me.grvwErrorLog = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.picedit1 = New DevExpress.XtraEditors.PictureEdit()
        Me.PicEdit = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.imgErrorLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ctxtRecepient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtmsg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConErrorLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwErrorLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picedit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgErrorLog
        '
        Me.imgErrorLog.ImageSize = New System.Drawing.Size(32, 32)
        Me.imgErrorLog.ImageStream = CType(resources.GetObject("imgErrorLog.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgErrorLog.Images.SetKeyName(0, "if_Error_56635.ico")
        Me.imgErrorLog.Images.SetKeyName(1, "3931.ico")
        Me.imgErrorLog.Images.SetKeyName(2, "sign-error.ico")
        Me.imgErrorLog.Images.SetKeyName(3, "if_guides-email-27_316656.ico")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.CmdRefresh)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.cmdExit)
        Me.PanelControl1.Controls.Add(Me.cmdemail)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(801, 58)
        Me.PanelControl1.TabIndex = 3
        '
        'CmdRefresh
        '
        Me.CmdRefresh.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefresh.Appearance.Options.UseFont = True
        Me.CmdRefresh.ImageOptions.Image = CType(resources.GetObject("CmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.CmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.CmdRefresh.Location = New System.Drawing.Point(574, 4)
        Me.CmdRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(67, 49)
        Me.CmdRefresh.TabIndex = 3
        Me.CmdRefresh.Text = "&Refresh"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.ctxtRecepient)
        Me.GroupControl1.Controls.Add(Me.ctxtmsg)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Location = New System.Drawing.Point(5, 4)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(550, 46)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = "Report Details"
        '
        'ctxtRecepient
        '
        Me.ctxtRecepient.Location = New System.Drawing.Point(256, 23)
        Me.ctxtRecepient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtRecepient.Name = "ctxtRecepient"
        Me.ctxtRecepient.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtRecepient.Properties.Appearance.Options.UseFont = True
        Me.ctxtRecepient.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Default])})
        Me.ctxtRecepient.Size = New System.Drawing.Size(289, 18)
        Me.ctxtRecepient.TabIndex = 12
        '
        'ctxtmsg
        '
        Me.ctxtmsg.Location = New System.Drawing.Point(72, 23)
        Me.ctxtmsg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtmsg.Name = "ctxtmsg"
        Me.ctxtmsg.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtmsg.Properties.Appearance.Options.UseFont = True
        Me.ctxtmsg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.[Default])})
        Me.ctxtmsg.Size = New System.Drawing.Size(116, 18)
        Me.ctxtmsg.TabIndex = 11
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(202, 24)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(47, 11)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "RECEPIENT"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(13, 25)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(53, 11)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "MESSAGE"
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.ImageOptions.ImageIndex = 1
        Me.cmdExit.ImageOptions.ImageList = Me.imgErrorLog
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(721, 4)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(67, 50)
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.ToolTip = "Exit"
        '
        'cmdemail
        '
        Me.cmdemail.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdemail.Appearance.Options.UseFont = True
        Me.cmdemail.ImageOptions.ImageIndex = 3
        Me.cmdemail.ImageOptions.ImageList = Me.imgErrorLog
        Me.cmdemail.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdemail.Location = New System.Drawing.Point(644, 4)
        Me.cmdemail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdemail.Name = "cmdemail"
        Me.cmdemail.Size = New System.Drawing.Size(75, 49)
        Me.cmdemail.TabIndex = 0
        Me.cmdemail.Text = "&Send Mail"
        Me.cmdemail.ToolTip = "Press to Send Mail"
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'grConErrorLog
        '
        Me.grConErrorLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConErrorLog.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConErrorLog.Location = New System.Drawing.Point(0, 58)
        Me.grConErrorLog.MainView = Me.grvwErrorLog
        Me.grConErrorLog.Margin = New System.Windows.Forms.Padding(2)
        Me.grConErrorLog.Name = "grConErrorLog"
        Me.grConErrorLog.Size = New System.Drawing.Size(801, 219)
        Me.grConErrorLog.TabIndex = 4
        Me.grConErrorLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwErrorLog})
        '
        'grvwErrorLog
        '
        Me.grvwErrorLog.ColumnPanelRowHeight = 18
        Me.grvwErrorLog.DetailHeight = 214
        Me.grvwErrorLog.FixedLineWidth = 1
        Me.grvwErrorLog.GridControl = Me.grConErrorLog
        Me.grvwErrorLog.Name = "grvwErrorLog"
        Me.grvwErrorLog.OptionsSelection.MultiSelect = True
        Me.grvwErrorLog.OptionsView.ShowGroupPanel = False
        '
        'picedit1
        '
        Me.picedit1.EditValue = resources.GetObject("picedit1.EditValue")
        Me.picedit1.Location = New System.Drawing.Point(312, 160)
        Me.picedit1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picedit1.Name = "picedit1"
        Me.picedit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picedit1.Properties.Appearance.Options.UseBackColor = True
        Me.picedit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picedit1.Size = New System.Drawing.Size(44, 29)
        Me.picedit1.TabIndex = 35
        '
        'PicEdit
        '
        Me.PicEdit.EditValue = resources.GetObject("PicEdit.EditValue")
        Me.PicEdit.Location = New System.Drawing.Point(320, 119)
        Me.PicEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PicEdit.Name = "PicEdit"
        Me.PicEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PicEdit.Properties.Appearance.Options.UseBackColor = True
        Me.PicEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PicEdit.Size = New System.Drawing.Size(44, 29)
        Me.PicEdit.TabIndex = 34
        '
        'frmErrorLog
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(801, 277)
        Me.Controls.Add(Me.picedit1)
        Me.Controls.Add(Me.PicEdit)
        Me.Controls.Add(Me.grConErrorLog)
        Me.Controls.Add(Me.PanelControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmErrorLog"
        Me.Text = "Error Log"
        CType(Me.imgErrorLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ctxtRecepient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtmsg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConErrorLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwErrorLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picedit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgErrorLog As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdemail As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grConErrorLog As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwErrorLog As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtmsg As DevExpress.XtraEditors.MemoExEdit
    Friend WithEvents ctxtRecepient As DevExpress.XtraEditors.MemoExEdit
    Friend WithEvents picedit1 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PicEdit As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents CmdRefresh As DevExpress.XtraEditors.SimpleButton
End Class
