<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuSec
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuSec))
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgInitializeBatch = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ttcMenuSec = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.GrpCreateAs = New DevExpress.XtraEditors.GroupControl()
        Me.lblUser = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtUser = New DevExpress.XtraEditors.TextEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.grpOperator = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtOperator = New DevExpress.XtraEditors.TextEdit()
        Me.lblOperator = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.tlMenuRights = New DevExpress.XtraTreeList.TreeList()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgInitializeBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpCreateAs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCreateAs.SuspendLayout()
        CType(Me.ctxtUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpOperator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOperator.SuspendLayout()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.tlMenuRights, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        '
        '
        '
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        '
        '
        '
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        '
        '
        '
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        '
        '
        '
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        '
        '
        '
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgInitializeBatch
        '
        Me.imgInitializeBatch.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgInitializeBatch.ImageStream = CType(resources.GetObject("imgInitializeBatch.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgInitializeBatch.Images.SetKeyName(0, "Refresh.ico")
        Me.imgInitializeBatch.Images.SetKeyName(1, "Save.ico")
        Me.imgInitializeBatch.Images.SetKeyName(2, "Cancel.ico")
        Me.imgInitializeBatch.Images.SetKeyName(3, "Preview.ico")
        Me.imgInitializeBatch.Images.SetKeyName(4, "Exit.ico")
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        '
        '
        '
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        '
        '
        '
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        '
        '
        '
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        '
        '
        '
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        '
        '
        '
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.imgInitializeBatch
        Me.cmdRefresh.Location = New System.Drawing.Point(5, 5)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(38, 33)
        Me.cmdRefresh.TabIndex = 240
        Me.cmdRefresh.ToolTip = "Refresh"
        Me.cmdRefresh.ToolTipController = Me.ttcMenuSec
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.ImageOptions.ImageList = Me.imgInitializeBatch
        Me.cmdSave.Location = New System.Drawing.Point(45, 4)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(39, 35)
        Me.cmdSave.TabIndex = 241
        Me.cmdSave.ToolTip = "Save"
        Me.cmdSave.ToolTipController = Me.ttcMenuSec
        '
        'GrpCreateAs
        '
        Me.GrpCreateAs.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpCreateAs.Appearance.Options.UseFont = True
        Me.GrpCreateAs.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpCreateAs.AppearanceCaption.Options.UseFont = True
        Me.GrpCreateAs.Controls.Add(Me.lblUser)
        Me.GrpCreateAs.Controls.Add(Me.ctxtUser)
        Me.GrpCreateAs.Location = New System.Drawing.Point(294, 3)
        Me.GrpCreateAs.Name = "GrpCreateAs"
        Me.GrpCreateAs.Size = New System.Drawing.Size(162, 62)
        Me.GrpCreateAs.TabIndex = 332
        Me.GrpCreateAs.Text = "User"
        '
        'lblUser
        '
        Me.lblUser.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.Appearance.Options.UseFont = True
        Me.lblUser.Location = New System.Drawing.Point(12, 33)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(22, 14)
        Me.lblUser.StyleController = Me.stccLabelController
        Me.lblUser.TabIndex = 0
        Me.lblUser.Text = "Code"
        '
        'ctxtUser
        '
        Me.ctxtUser.EnterMoveNextControl = True
        Me.ctxtUser.Location = New System.Drawing.Point(48, 29)
        Me.ctxtUser.Name = "ctxtUser"
        Me.ctxtUser.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUser.Properties.Appearance.Options.UseFont = True
        Me.ctxtUser.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUser.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtUser.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUser.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtUser.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUser.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtUser.Properties.AutoHeight = False
        Me.ctxtUser.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUser.Properties.MaxLength = 10
        Me.ctxtUser.Size = New System.Drawing.Size(98, 23)
        Me.ctxtUser.TabIndex = 33
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 4
        Me.cmdExit.ImageOptions.ImageList = Me.imgInitializeBatch
        Me.cmdExit.Location = New System.Drawing.Point(87, 4)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(38, 34)
        Me.cmdExit.TabIndex = 242
        Me.cmdExit.ToolTip = "Exit"
        Me.cmdExit.ToolTipController = Me.ttcMenuSec
        '
        'grpOperator
        '
        Me.grpOperator.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOperator.Appearance.Options.UseFont = True
        Me.grpOperator.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOperator.AppearanceCaption.Options.UseFont = True
        Me.grpOperator.Controls.Add(Me.ctxtOperator)
        Me.grpOperator.Controls.Add(Me.lblOperator)
        Me.grpOperator.Location = New System.Drawing.Point(135, 5)
        Me.grpOperator.Name = "grpOperator"
        Me.grpOperator.Size = New System.Drawing.Size(153, 60)
        Me.grpOperator.TabIndex = 33
        Me.grpOperator.Text = "Operator"
        '
        'ctxtOperator
        '
        Me.ctxtOperator.EnterMoveNextControl = True
        Me.ctxtOperator.Location = New System.Drawing.Point(52, 27)
        Me.ctxtOperator.Name = "ctxtOperator"
        Me.ctxtOperator.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtOperator.Properties.Appearance.Options.UseFont = True
        Me.ctxtOperator.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtOperator.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtOperator.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtOperator.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtOperator.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtOperator.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtOperator.Properties.AutoHeight = False
        Me.ctxtOperator.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOperator.Properties.MaxLength = 10
        Me.ctxtOperator.Size = New System.Drawing.Size(95, 23)
        Me.ctxtOperator.TabIndex = 1
        '
        'lblOperator
        '
        Me.lblOperator.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperator.Appearance.Options.UseFont = True
        Me.lblOperator.Location = New System.Drawing.Point(14, 31)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(22, 14)
        Me.lblOperator.StyleController = Me.stccLabelController
        Me.lblOperator.TabIndex = 22
        Me.lblOperator.Text = "Code"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.cmdSave)
        Me.PanelControl1.Controls.Add(Me.grpOperator)
        Me.PanelControl1.Controls.Add(Me.GrpCreateAs)
        Me.PanelControl1.Controls.Add(Me.cmdRefresh)
        Me.PanelControl1.Controls.Add(Me.cmdExit)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(468, 71)
        Me.PanelControl1.TabIndex = 245
        '
        'tlMenuRights
        '
        Me.tlMenuRights.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlMenuRights.KeyFieldName = "MenuId"
        Me.tlMenuRights.Location = New System.Drawing.Point(0, 71)
        Me.tlMenuRights.Name = "tlMenuRights"
        Me.tlMenuRights.BeginUnboundLoad()
        Me.tlMenuRights.AppendNode(New Object() {}, -1)
        Me.tlMenuRights.AppendNode(New Object() {}, 0)
        Me.tlMenuRights.AppendNode(New Object() {}, 0)
        Me.tlMenuRights.AppendNode(New Object() {}, -1)
        Me.tlMenuRights.EndUnboundLoad()
        Me.tlMenuRights.OptionsView.ShowCheckBoxes = True
        Me.tlMenuRights.ParentFieldName = ""
        Me.tlMenuRights.RootValue = CType(0, Byte)
        Me.tlMenuRights.Size = New System.Drawing.Size(468, 290)
        Me.tlMenuRights.TabIndex = 246
        '
        'frmMenuSec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(468, 361)
        Me.Controls.Add(Me.tlMenuRights)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmMenuSec"
        Me.Text = "User Rights"
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgInitializeBatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpCreateAs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCreateAs.ResumeLayout(False)
        Me.GrpCreateAs.PerformLayout()
        CType(Me.ctxtUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpOperator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOperator.ResumeLayout(False)
        Me.grpOperator.PerformLayout()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.tlMenuRights, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgInitializeBatch As DevExpress.Utils.ImageCollection
    Friend WithEvents ttcMenuSec As DevExpress.Utils.ToolTipController
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grpOperator As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtOperator As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblOperator As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GrpCreateAs As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblUser As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tlMenuRights As DevExpress.XtraTreeList.TreeList
End Class
