<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLDZonalmaster
    Inherits FrmLdBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlZonal = New DevExpress.XtraEditors.PanelControl()
        Me.lblFirm = New DevExpress.XtraEditors.LabelControl()
        Me.lblZonalCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblZonalName = New DevExpress.XtraEditors.LabelControl()
        Me.lblAddress = New DevExpress.XtraEditors.LabelControl()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtZonalCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtZonalName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colCFIRMNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlZonal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlZonal.SuspendLayout()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtZonalCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtZonalName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.pnlZonal)
        Me.MainPanel.Size = New System.Drawing.Size(844, 464)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.pnlZonal, 0)
        '
        'grConAllData
        '
        Me.grConAllData.Location = New System.Drawing.Point(2, 212)
        Me.grConAllData.Size = New System.Drawing.Size(840, 250)
        '
        'pnlZonal
        '
        Me.pnlZonal.Controls.Add(Me.lblFirm)
        Me.pnlZonal.Controls.Add(Me.lblZonalCode)
        Me.pnlZonal.Controls.Add(Me.lblZonalName)
        Me.pnlZonal.Controls.Add(Me.lblAddress)
        Me.pnlZonal.Controls.Add(Me.chkCboEditFirmNo)
        Me.pnlZonal.Controls.Add(Me.ctxtZonalCode)
        Me.pnlZonal.Controls.Add(Me.ctxtZonalName)
        Me.pnlZonal.Controls.Add(Me.ctxtAdd1)
        Me.pnlZonal.Controls.Add(Me.ctxtAdd2)
        Me.pnlZonal.Controls.Add(Me.ctxtAdd3)
        Me.pnlZonal.Controls.Add(Me.grconFirmDetails)
        Me.pnlZonal.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlZonal.Location = New System.Drawing.Point(2, 2)
        Me.pnlZonal.Name = "pnlZonal"
        Me.pnlZonal.Size = New System.Drawing.Size(840, 210)
        Me.pnlZonal.TabIndex = 3
        '
        'lblFirm
        '
        Me.lblFirm.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirm.Location = New System.Drawing.Point(20, 36)
        Me.lblFirm.Name = "lblFirm"
        Me.lblFirm.Size = New System.Drawing.Size(100, 16)
        Me.lblFirm.Text = "Firm Name"
        '
        'lblZonalCode
        '
        Me.lblZonalCode.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZonalCode.Location = New System.Drawing.Point(20, 64)
        Me.lblZonalCode.Name = "lblZonalCode"
        Me.lblZonalCode.Size = New System.Drawing.Size(100, 16)
        Me.lblZonalCode.Text = "Zonal Code"
        '
        'lblZonalName
        '
        Me.lblZonalName.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZonalName.Location = New System.Drawing.Point(20, 92)
        Me.lblZonalName.Name = "lblZonalName"
        Me.lblZonalName.Size = New System.Drawing.Size(100, 16)
        Me.lblZonalName.Text = "Zonal Name"
        '
        'lblAddress
        '
        Me.lblAddress.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(20, 120)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(100, 16)
        Me.lblAddress.Text = "Address"
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(130, 33)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(433, 24)
        Me.chkCboEditFirmNo.StyleController = Me.StyleController
        Me.chkCboEditFirmNo.TabIndex = 0
        Me.chkCboEditFirmNo.Tag = "Mandatory"
        '
        'ctxtZonalCode
        '
        Me.ctxtZonalCode.Location = New System.Drawing.Point(130, 61)
        Me.ctxtZonalCode.Name = "ctxtZonalCode"
        Me.ctxtZonalCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtZonalCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtZonalCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtZonalCode.Properties.MaxLength = 10
        Me.ctxtZonalCode.Size = New System.Drawing.Size(200, 24)
        Me.ctxtZonalCode.StyleController = Me.StyleController
        Me.ctxtZonalCode.TabIndex = 1
        Me.ctxtZonalCode.Tag = "Mandatory"
        '
        'ctxtZonalName
        '
        Me.ctxtZonalName.Location = New System.Drawing.Point(130, 89)
        Me.ctxtZonalName.Name = "ctxtZonalName"
        Me.ctxtZonalName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtZonalName.Properties.Appearance.Options.UseFont = True
        Me.ctxtZonalName.Properties.MaxLength = 100
        Me.ctxtZonalName.Size = New System.Drawing.Size(433, 24)
        Me.ctxtZonalName.StyleController = Me.StyleController
        Me.ctxtZonalName.TabIndex = 2
        Me.ctxtZonalName.Tag = "Mandatory"
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(130, 117)
        Me.ctxtAdd1.Name = "ctxtAdd1"
        Me.ctxtAdd1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd1.Properties.MaxLength = 100
        Me.ctxtAdd1.Size = New System.Drawing.Size(433, 24)
        Me.ctxtAdd1.StyleController = Me.StyleController
        Me.ctxtAdd1.TabIndex = 3
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(130, 145)
        Me.ctxtAdd2.Name = "ctxtAdd2"
        Me.ctxtAdd2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd2.Properties.MaxLength = 100
        Me.ctxtAdd2.Size = New System.Drawing.Size(433, 24)
        Me.ctxtAdd2.StyleController = Me.StyleController
        Me.ctxtAdd2.TabIndex = 4
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(130, 173)
        Me.ctxtAdd3.Name = "ctxtAdd3"
        Me.ctxtAdd3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd3.Properties.MaxLength = 100
        Me.ctxtAdd3.Size = New System.Drawing.Size(433, 24)
        Me.ctxtAdd3.StyleController = Me.StyleController
        Me.ctxtAdd3.TabIndex = 5
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.Location = New System.Drawing.Point(572, 33)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(255, 164)
        Me.grconFirmDetails.TabIndex = 6
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colCFIRMNAME})
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.Caption = "Select "
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = "SELECT"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 50
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "1"
        Me.RepChkSelect.ValueGrayed = "0"
        Me.RepChkSelect.ValueUnchecked = "0"
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.Caption = "Firm Name"
        Me.colCFIRMNAME.FieldName = "FIRMNAME"
        Me.colCFIRMNAME.Name = "colCFIRMNAME"
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 163
        '
        'frmLDZonalmaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 531)
        Me.Name = "frmLDZonalmaster"
        Me.Text = "Ld Zonal Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlZonal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlZonal.ResumeLayout(False)
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtZonalCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtZonalName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents pnlZonal As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblFirm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblZonalCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblZonalName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddress As DevExpress.XtraEditors.LabelControl
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents ctxtZonalCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtZonalName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd3 As DevExpress.XtraEditors.TextEdit
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSelect As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colCFIRMNAME As DevExpress.XtraGrid.Columns.GridColumn
End Class
