<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmbeneficiaryIDmapping
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmbeneficiaryIDmapping))
        Me.lblExchange = New DevExpress.XtraEditors.LabelControl()
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblBranchCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblDpID = New DevExpress.XtraEditors.LabelControl()
        Me.lblDPcode = New DevExpress.XtraEditors.LabelControl()
        Me.chkEntireBranchCode = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lebranchcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtDpCode = New DevExpress.XtraEditors.TextEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.lblFirmnumber = New DevExpress.XtraEditors.LabelControl()
        Me.lefirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.leExchange = New DevExpress.XtraEditors.LookUpEdit()
        Me.leGrDpId = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEntireBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.lebranchcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDpCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leExchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leGrDpId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblExchange
        '
        Me.lblExchange.Location = New System.Drawing.Point(16, 18)
        Me.lblExchange.Name = "lblExchange"
        Me.lblExchange.Size = New System.Drawing.Size(57, 16)
        Me.lblExchange.StyleController = Me.stcLabelController
        Me.lblExchange.TabIndex = 0
        Me.lblExchange.Text = "Exchange"
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblBranchCode
        '
        Me.lblBranchCode.Location = New System.Drawing.Point(12, 36)
        Me.lblBranchCode.Name = "lblBranchCode"
        Me.lblBranchCode.Size = New System.Drawing.Size(76, 16)
        Me.lblBranchCode.StyleController = Me.stcLabelController
        Me.lblBranchCode.TabIndex = 1
        Me.lblBranchCode.Text = "Branch Code"
        '
        'lblDpID
        '
        Me.lblDpID.Location = New System.Drawing.Point(16, 148)
        Me.lblDpID.Name = "lblDpID"
        Me.lblDpID.Size = New System.Drawing.Size(36, 16)
        Me.lblDpID.StyleController = Me.stcLabelController
        Me.lblDpID.TabIndex = 2
        Me.lblDpID.Text = "DP ID"
        '
        'lblDPcode
        '
        Me.lblDPcode.Location = New System.Drawing.Point(16, 175)
        Me.lblDPcode.Name = "lblDPcode"
        Me.lblDPcode.Size = New System.Drawing.Size(52, 16)
        Me.lblDPcode.StyleController = Me.stcLabelController
        Me.lblDPcode.TabIndex = 3
        Me.lblDPcode.Text = "DP Code"
        '
        'chkEntireBranchCode
        '
        Me.chkEntireBranchCode.Location = New System.Drawing.Point(115, 0)
        Me.chkEntireBranchCode.Name = "chkEntireBranchCode"
        Me.chkEntireBranchCode.Properties.Caption = ""
        Me.chkEntireBranchCode.Size = New System.Drawing.Size(75, 19)
        Me.chkEntireBranchCode.TabIndex = 5
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.25!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.chkEntireBranchCode)
        Me.GroupControl1.Controls.Add(Me.lblBranchCode)
        Me.GroupControl1.Controls.Add(Me.lebranchcode)
        Me.GroupControl1.Location = New System.Drawing.Point(3, 72)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(270, 66)
        Me.GroupControl1.TabIndex = 8
        Me.GroupControl1.Text = "Branch Code"
        '
        'lebranchcode
        '
        Me.lebranchcode.Location = New System.Drawing.Point(110, 33)
        Me.lebranchcode.Name = "lebranchcode"
        Me.lebranchcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lebranchcode.Properties.DisplayMember = "BranchCode"
        Me.lebranchcode.Properties.NullText = ""
        Me.lebranchcode.Properties.ValueMember = "BranchCode"
        Me.lebranchcode.Size = New System.Drawing.Size(147, 20)
        Me.lebranchcode.StyleController = Me.stccTextController
        Me.lebranchcode.TabIndex = 10
        '
        'ctxtDpCode
        '
        Me.ctxtDpCode.Location = New System.Drawing.Point(112, 172)
        Me.ctxtDpCode.Name = "ctxtDpCode"
        Me.ctxtDpCode.Size = New System.Drawing.Size(152, 20)
        Me.ctxtDpCode.StyleController = Me.stccTextController
        Me.ctxtDpCode.TabIndex = 12
        '
        'btnSave
        '
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSave.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.save_32x32
        Me.btnSave.Location = New System.Drawing.Point(40, 208)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 31)
        Me.btnSave.StyleController = Me.stcLabelController
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.ImageOptions.Image = Global.WindowsApplication1.My.Resources.Resources.LD_EXIT
        Me.btnExit.Location = New System.Drawing.Point(130, 208)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 31)
        Me.btnExit.StyleController = Me.stcLabelController
        Me.btnExit.TabIndex = 14
        Me.btnExit.Text = "Exit"
        '
        'lblFirmnumber
        '
        Me.lblFirmnumber.Location = New System.Drawing.Point(16, 46)
        Me.lblFirmnumber.Name = "lblFirmnumber"
        Me.lblFirmnumber.Size = New System.Drawing.Size(79, 16)
        Me.lblFirmnumber.StyleController = Me.stcLabelController
        Me.lblFirmnumber.TabIndex = 13
        Me.lblFirmnumber.Text = "Firm Number"
        '
        'lefirm
        '
        Me.lefirm.Location = New System.Drawing.Point(112, 42)
        Me.lefirm.Name = "lefirm"
        Me.lefirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefirm.Properties.NullText = ""
        Me.lefirm.Size = New System.Drawing.Size(152, 20)
        Me.lefirm.StyleController = Me.stccTextController
        Me.lefirm.TabIndex = 9
        '
        'leExchange
        '
        Me.leExchange.Location = New System.Drawing.Point(112, 15)
        Me.leExchange.Name = "leExchange"
        Me.leExchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leExchange.Properties.NullText = ""
        Me.leExchange.Size = New System.Drawing.Size(152, 20)
        Me.leExchange.StyleController = Me.stccTextController
        Me.leExchange.TabIndex = 8
        '
        'leGrDpId
        '
        Me.leGrDpId.EditValue = "s"
        Me.leGrDpId.Location = New System.Drawing.Point(112, 147)
        Me.leGrDpId.Name = "leGrDpId"
        Me.leGrDpId.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leGrDpId.Properties.NullText = ""
        Me.leGrDpId.Properties.PopupView = Me.GridLookUpEdit1View
        Me.leGrDpId.Size = New System.Drawing.Size(152, 20)
        Me.leGrDpId.StyleController = Me.stccTextController
        Me.leGrDpId.TabIndex = 11
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsPrint.AutoWidth = False
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ColumnAutoWidth = False
        Me.GridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'FrmbeneficiaryIDmapping
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 249)
        Me.Controls.Add(Me.leGrDpId)
        Me.Controls.Add(Me.leExchange)
        Me.Controls.Add(Me.lefirm)
        Me.Controls.Add(Me.lblFirmnumber)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.ctxtDpCode)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.lblDPcode)
        Me.Controls.Add(Me.lblDpID)
        Me.Controls.Add(Me.lblExchange)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmbeneficiaryIDmapping"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "BeneficiaryID_Mapping"
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEntireBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.lebranchcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDpCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leExchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leGrDpId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
