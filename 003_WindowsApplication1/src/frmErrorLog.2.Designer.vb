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
        Me.imgErrorLog.Images.SetKeyName(0, "OPENFOLD.ICO")
        Me.imgErrorLog.Images.SetKeyName(1, "LD_EXIT.png")
        Me.imgErrorLog.Images.SetKeyName(2, "LD_email.jpg")
        Me.imgErrorLog.Images.SetKeyName(3, "LD_email2.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.CmdRefresh)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Controls.Add(Me.cmdExit)
        Me.PanelControl1.Controls.Add(Me.cmdemail)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1068, 87)
        Me.PanelControl1.TabIndex = 3
        '
        'CmdRefresh
        '
        Me.CmdRefresh.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefresh.Appearance.Options.UseFont = True
        Me.CmdRefresh.Image = CType(resources.GetObject("CmdRefresh.Image"), System.Drawing.Image)
        Me.CmdRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.CmdRefresh.Location = New System.Drawing.Point(766, 6)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(89, 75)
        Me.CmdRefresh.TabIndex = 3
        Me.CmdRefresh.Text = "Refresh"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.ctxtRecepient)
        Me.GroupControl1.Controls.Add(Me.ctxtmsg)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Location = New System.Drawing.Point(7, 6)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(733, 75)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = "Email Details"
        '
        'ctxtRecepient
        '
        Me.ctxtRecepient.Location = New System.Drawing.Point(341, 37)
        Me.ctxtRecepient.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ctxtRecepient.Name = "ctxtRecepient"
        Me.ctxtRecepient.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtRecepient.Properties.Appearance.Options.UseFont = True
        Me.ctxtRecepient.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ctxtRecepient.Size = New System.Drawing.Size(385, 24)
        Me.ctxtRecepient.TabIndex = 12
        '
        'ctxtmsg
        '
        Me.ctxtmsg.Location = New System.Drawing.Point(96, 37)
        Me.ctxtmsg.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ctxtmsg.Name = "ctxtmsg"
        Me.ctxtmsg.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtmsg.Properties.Appearance.Options.UseFont = True
        Me.ctxtmsg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ctxtmsg.Size = New System.Drawing.Size(155, 24)
        Me.ctxtmsg.TabIndex = 11
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(269, 40)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(63, 18)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Recipient"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(17, 41)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(71, 18)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Email Text"
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.ImageIndex = 1
        Me.cmdExit.ImageList = Me.imgErrorLog
        Me.cmdExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(961, 6)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(89, 75)
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.ToolTip = "Ctrl + X - Click to Exit"
        '
        'cmdemail
        '
        Me.cmdemail.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdemail.Appearance.Options.UseFont = True
        Me.cmdemail.ImageIndex = 3
        Me.cmdemail.ImageList = Me.imgErrorLog
        Me.cmdemail.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdemail.Location = New System.Drawing.Point(858, 6)
        Me.cmdemail.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdemail.Name = "cmdemail"
        Me.cmdemail.Size = New System.Drawing.Size(100, 75)
        Me.cmdemail.TabIndex = 0
        Me.cmdemail.Text = "Send Email"
        Me.cmdemail.ToolTip = "Ctrl + S - Click to send Email"
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'grConErrorLog
        '
        Me.grConErrorLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConErrorLog.Location = New System.Drawing.Point(0, 87)
        Me.grConErrorLog.MainView = Me.grvwErrorLog
        Me.grConErrorLog.Name = "grConErrorLog"
        Me.grConErrorLog.Size = New System.Drawing.Size(1068, 366)
        Me.grConErrorLog.TabIndex = 4
        Me.grConErrorLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwErrorLog})
        '
        'grvwErrorLog
        '
        Me.grvwErrorLog.ColumnPanelRowHeight = 30
        Me.grvwErrorLog.GridControl = Me.grConErrorLog
        Me.grvwErrorLog.Name = "grvwErrorLog"
        Me.grvwErrorLog.OptionsSelection.MultiSelect = True
        Me.grvwErrorLog.OptionsView.ShowGroupPanel = False
        '
        'picedit1
        '
        Me.picedit1.EditValue = CType(resources.GetObject("picedit1.EditValue"), Object)
        Me.picedit1.Location = New System.Drawing.Point(416, 262)
        Me.picedit1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.picedit1.Name = "picedit1"
        Me.picedit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.picedit1.Properties.Appearance.Options.UseBackColor = True
        Me.picedit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.picedit1.Size = New System.Drawing.Size(59, 48)
        Me.picedit1.TabIndex = 35
        '
        'PicEdit
        '
        Me.PicEdit.EditValue = CType(resources.GetObject("PicEdit.EditValue"), Object)
        Me.PicEdit.Location = New System.Drawing.Point(427, 194)
        Me.PicEdit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PicEdit.Name = "PicEdit"
        Me.PicEdit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PicEdit.Properties.Appearance.Options.UseBackColor = True
        Me.PicEdit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PicEdit.Size = New System.Drawing.Size(59, 48)
        Me.PicEdit.TabIndex = 34
        '
        'frmErrorLog
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1068, 453)
        Me.Controls.Add(Me.picedit1)
        Me.Controls.Add(Me.PicEdit)
        Me.Controls.Add(Me.grConErrorLog)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmErrorLog"
        Me.Text = "Application Error Viewer"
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
End Class
