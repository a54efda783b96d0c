<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportCkycData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportCkycData))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grConMain = New DevExpress.XtraGrid.GridControl()
        Me.grVwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.lblTSRecno = New DevExpress.XtraEditors.LabelControl()
        Me.lblTrecno = New DevExpress.XtraEditors.LabelControl()
        Me.lblsucess = New DevExpress.XtraEditors.LabelControl()
        Me.lbltotal = New DevExpress.XtraEditors.LabelControl()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbRecordIDField = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.hylnkSampleFile = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.cmdImport = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbOption = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbHolder = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdFile = New DevExpress.XtraEditors.SimpleButton()
        Me.chkModified = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.cmbRecordIDField.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHolder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkModified.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grConMain)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(521, 463)
        Me.PanelControl1.TabIndex = 23
        '
        'grConMain
        '
        Me.grConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMain.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Location = New System.Drawing.Point(2, 127)
        Me.grConMain.MainView = Me.grVwMain
        Me.grConMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConMain.Name = "grConMain"
        Me.grConMain.Size = New System.Drawing.Size(517, 334)
        Me.grConMain.TabIndex = 303
        Me.grConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwMain})
        '
        'grVwMain
        '
        Me.grVwMain.GridControl = Me.grConMain
        Me.grVwMain.Name = "grVwMain"
        Me.grVwMain.OptionsView.ShowAutoFilterRow = True
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.chkModified)
        Me.PanelControl2.Controls.Add(Me.lblTSRecno)
        Me.PanelControl2.Controls.Add(Me.lblTrecno)
        Me.PanelControl2.Controls.Add(Me.lblsucess)
        Me.PanelControl2.Controls.Add(Me.lbltotal)
        Me.PanelControl2.Controls.Add(Me.cmdExcel)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.cmbRecordIDField)
        Me.PanelControl2.Controls.Add(Me.hylnkSampleFile)
        Me.PanelControl2.Controls.Add(Me.cmdImport)
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.cmbOption)
        Me.PanelControl2.Controls.Add(Me.cmbHolder)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.cmdFile)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(517, 125)
        Me.PanelControl2.TabIndex = 302
        '
        'lblTSRecno
        '
        Me.lblTSRecno.Location = New System.Drawing.Point(218, 96)
        Me.lblTSRecno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTSRecno.Name = "lblTSRecno"
        Me.lblTSRecno.Size = New System.Drawing.Size(9, 13)
        Me.lblTSRecno.TabIndex = 306
        Me.lblTSRecno.Text = " 0"
        '
        'lblTrecno
        '
        Me.lblTrecno.Location = New System.Drawing.Point(93, 95)
        Me.lblTrecno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTrecno.Name = "lblTrecno"
        Me.lblTrecno.Size = New System.Drawing.Size(6, 13)
        Me.lblTrecno.TabIndex = 305
        Me.lblTrecno.Text = "0"
        '
        'lblsucess
        '
        Me.lblsucess.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsucess.Appearance.Options.UseFont = True
        Me.lblsucess.Location = New System.Drawing.Point(148, 95)
        Me.lblsucess.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblsucess.Name = "lblsucess"
        Me.lblsucess.Size = New System.Drawing.Size(40, 14)
        Me.lblsucess.TabIndex = 304
        Me.lblsucess.Text = "Success"
        '
        'lbltotal
        '
        Me.lbltotal.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.Appearance.Options.UseFont = True
        Me.lbltotal.Location = New System.Drawing.Point(26, 95)
        Me.lbltotal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(26, 14)
        Me.lbltotal.TabIndex = 303
        Me.lbltotal.Text = "Total"
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.Location = New System.Drawing.Point(389, 86)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(39, 34)
        Me.cmdExcel.TabIndex = 302
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(26, 56)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl3.TabIndex = 301
        Me.LabelControl3.Text = "Record Id Field"
        '
        'cmbRecordIDField
        '
        Me.cmbRecordIDField.Location = New System.Drawing.Point(119, 53)
        Me.cmbRecordIDField.Name = "cmbRecordIDField"
        Me.cmbRecordIDField.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cmbRecordIDField.Properties.Appearance.Options.UseFont = True
        Me.cmbRecordIDField.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbRecordIDField.Properties.Items.AddRange(New Object() {"Back Office Code", "Terminal ID", "Form Code"})
        Me.cmbRecordIDField.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbRecordIDField.Size = New System.Drawing.Size(114, 20)
        Me.cmbRecordIDField.TabIndex = 300
        '
        'hylnkSampleFile
        '
        Me.hylnkSampleFile.EditValue = "( Sample File )"
        Me.hylnkSampleFile.Location = New System.Drawing.Point(396, 23)
        Me.hylnkSampleFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hylnkSampleFile.Name = "hylnkSampleFile"
        Me.hylnkSampleFile.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hylnkSampleFile.Properties.Appearance.Options.UseFont = True
        Me.hylnkSampleFile.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hylnkSampleFile.Size = New System.Drawing.Size(77, 18)
        Me.hylnkSampleFile.TabIndex = 299
        '
        'cmdImport
        '
        Me.cmdImport.ImageOptions.Image = CType(resources.GetObject("cmdImport.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdImport.Location = New System.Drawing.Point(344, 86)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(39, 34)
        Me.cmdImport.TabIndex = 21
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.Location = New System.Drawing.Point(434, 86)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(39, 34)
        Me.cmdExit.TabIndex = 22
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(254, 25)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(33, 14)
        Me.LabelControl2.TabIndex = 298
        Me.LabelControl2.Text = "Holder"
        '
        'cmbOption
        '
        Me.cmbOption.Location = New System.Drawing.Point(119, 22)
        Me.cmbOption.Name = "cmbOption"
        Me.cmbOption.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cmbOption.Properties.Appearance.Options.UseFont = True
        Me.cmbOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOption.Properties.Items.AddRange(New Object() {"CKYC Data", "CKYC Documents"})
        Me.cmbOption.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbOption.Size = New System.Drawing.Size(114, 20)
        Me.cmbOption.TabIndex = 23
        '
        'cmbHolder
        '
        Me.cmbHolder.Location = New System.Drawing.Point(299, 22)
        Me.cmbHolder.Name = "cmbHolder"
        Me.cmbHolder.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.cmbHolder.Properties.Appearance.Options.UseFont = True
        Me.cmbHolder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbHolder.Properties.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cmbHolder.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbHolder.Size = New System.Drawing.Size(84, 20)
        Me.cmbHolder.TabIndex = 297
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(26, 25)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl1.TabIndex = 295
        Me.LabelControl1.Text = "Import Option"
        '
        'cmdFile
        '
        Me.cmdFile.ImageOptions.Image = CType(resources.GetObject("cmdFile.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdFile.Location = New System.Drawing.Point(299, 86)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(39, 34)
        Me.cmdFile.TabIndex = 296
        '
        'chkModified
        '
        Me.chkModified.Location = New System.Drawing.Point(254, 55)
        Me.chkModified.Name = "chkModified"
        Me.chkModified.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkModified.Properties.Appearance.Options.UseFont = True
        Me.chkModified.Properties.Caption = "Modified Documents"
        Me.chkModified.Size = New System.Drawing.Size(129, 19)
        Me.chkModified.TabIndex = 307
        Me.chkModified.Visible = False
        '
        'frmImportCkycData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 463)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportCkycData"
        Me.Text = "Import CKYC Data"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.cmbRecordIDField.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hylnkSampleFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHolder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkModified.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbOption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmbHolder As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdFile As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents hylnkSampleFile As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbRecordIDField As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblTSRecno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTrecno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblsucess As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbltotal As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkModified As DevExpress.XtraEditors.CheckEdit
End Class
