<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserMenuLevel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserMenuLevel))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.imgMenuLeval = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.grpOperator = New DevExpress.XtraEditors.GroupControl()
        Me.tlMenuRights = New DevExpress.XtraTreeList.TreeList()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ttcMenuSec = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.grConMenuDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwMenuDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.imgMenuLeval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpOperator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOperator.SuspendLayout()
        CType(Me.tlMenuRights, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConMenuDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwMenuDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdSave)
        Me.PanelControl1.Controls.Add(Me.cmdEdit)
        Me.PanelControl1.Controls.Add(Me.cmdExit)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(440, 46)
        Me.PanelControl1.TabIndex = 247
        '
        'cmdSave
        '
        Me.cmdSave.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Appearance.Options.UseFont = True
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imgMenuLeval
        Me.cmdSave.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdSave.Location = New System.Drawing.Point(50, 5)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(42, 36)
        Me.cmdSave.TabIndex = 241
        Me.cmdSave.ToolTip = "Save (Ctrl +S)"
        '
        'imgMenuLeval
        '
        Me.imgMenuLeval.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgMenuLeval.ImageStream = CType(resources.GetObject("imgMenuLeval.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgMenuLeval.Images.SetKeyName(0, "LD_REFRESH.png")
        Me.imgMenuLeval.Images.SetKeyName(1, "LD_SAVE.png")
        Me.imgMenuLeval.Images.SetKeyName(2, "LD_SEARCH.png")
        Me.imgMenuLeval.Images.SetKeyName(3, "LD_EXCEL.png")
        Me.imgMenuLeval.Images.SetKeyName(4, "NEW EXIT 24-1.png")
        Me.imgMenuLeval.Images.SetKeyName(5, "LD_EDIT.png")
        '
        'cmdEdit
        '
        Me.cmdEdit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.Appearance.Options.UseFont = True
        Me.cmdEdit.Image = CType(resources.GetObject("cmdEdit.Image"), System.Drawing.Image)
        Me.cmdEdit.ImageIndex = 5
        Me.cmdEdit.ImageList = Me.imgMenuLeval
        Me.cmdEdit.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdEdit.Location = New System.Drawing.Point(4, 5)
        Me.cmdEdit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(42, 36)
        Me.cmdEdit.TabIndex = 240
        Me.cmdEdit.ToolTip = "Edit (Ctrl + E)"
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageIndex = 4
        Me.cmdExit.ImageList = Me.imgMenuLeval
        Me.cmdExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdExit.Location = New System.Drawing.Point(96, 4)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(43, 37)
        Me.cmdExit.TabIndex = 242
        Me.cmdExit.ToolTip = "Exit (Ctrl +X)"
        '
        'grpOperator
        '
        Me.grpOperator.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOperator.Appearance.Options.UseFont = True
        Me.grpOperator.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOperator.AppearanceCaption.Options.UseFont = True
        Me.grpOperator.Controls.Add(Me.tlMenuRights)
        Me.grpOperator.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpOperator.Location = New System.Drawing.Point(0, 46)
        Me.grpOperator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grpOperator.Name = "grpOperator"
        Me.grpOperator.Size = New System.Drawing.Size(440, 215)
        Me.grpOperator.TabIndex = 33
        Me.grpOperator.Text = "Menu Level"
        '
        'tlMenuRights
        '
        Me.tlMenuRights.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlMenuRights.KeyFieldName = "CSUBINDEXNUMBER"
        Me.tlMenuRights.Location = New System.Drawing.Point(2, 24)
        Me.tlMenuRights.Name = "tlMenuRights"
        Me.tlMenuRights.BeginUnboundLoad()
        Me.tlMenuRights.AppendNode(New Object() {}, -1)
        Me.tlMenuRights.AppendNode(New Object() {}, 0)
        Me.tlMenuRights.AppendNode(New Object() {}, 0)
        Me.tlMenuRights.AppendNode(New Object() {}, -1)
        Me.tlMenuRights.EndUnboundLoad()
        Me.tlMenuRights.OptionsBehavior.AllowIncrementalSearch = True
        Me.tlMenuRights.OptionsView.ShowCheckBoxes = True
        Me.tlMenuRights.ParentFieldName = ""
        Me.tlMenuRights.RootValue = "0%"
        Me.tlMenuRights.Size = New System.Drawing.Size(436, 189)
        Me.tlMenuRights.TabIndex = 247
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
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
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
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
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
        'grConMenuDetails
        '
        Me.grConMenuDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMenuDetails.Location = New System.Drawing.Point(0, 261)
        Me.grConMenuDetails.MainView = Me.grvwMenuDetails
        Me.grConMenuDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConMenuDetails.Name = "grConMenuDetails"
        Me.grConMenuDetails.Size = New System.Drawing.Size(440, 150)
        Me.grConMenuDetails.TabIndex = 248
        Me.grConMenuDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwMenuDetails})
        '
        'grvwMenuDetails
        '
        Me.grvwMenuDetails.Appearance.ViewCaption.BackColor = System.Drawing.Color.White
        Me.grvwMenuDetails.Appearance.ViewCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwMenuDetails.Appearance.ViewCaption.ForeColor = System.Drawing.Color.Black
        Me.grvwMenuDetails.Appearance.ViewCaption.Options.UseBackColor = True
        Me.grvwMenuDetails.Appearance.ViewCaption.Options.UseFont = True
        Me.grvwMenuDetails.Appearance.ViewCaption.Options.UseForeColor = True
        Me.grvwMenuDetails.Appearance.ViewCaption.Options.UseTextOptions = True
        Me.grvwMenuDetails.Appearance.ViewCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.grvwMenuDetails.ColumnPanelRowHeight = 30
        Me.grvwMenuDetails.GridControl = Me.grConMenuDetails
        Me.grvwMenuDetails.Name = "grvwMenuDetails"
        Me.grvwMenuDetails.OptionsView.ShowGroupPanel = False
        Me.grvwMenuDetails.OptionsView.ShowIndicator = False
        Me.grvwMenuDetails.OptionsView.ShowViewCaption = True
        Me.grvwMenuDetails.ViewCaption = "Userwise Setting "
        Me.grvwMenuDetails.ViewCaptionHeight = 3
        '
        'frmUserMenuLevel
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 411)
        Me.Controls.Add(Me.grConMenuDetails)
        Me.Controls.Add(Me.grpOperator)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmUserMenuLevel"
        Me.Text = "Menu Level for User"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.imgMenuLeval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpOperator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOperator.ResumeLayout(False)
        CType(Me.tlMenuRights, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConMenuDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwMenuDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
