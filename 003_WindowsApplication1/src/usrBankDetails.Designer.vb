<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrBankDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.grConBankDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwldbankdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoleldbankname = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoleldbankactype = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repotxtmicrcode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEditifsc = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoleldbankdefaultmode = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoleldproddesc = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repocmbpoagiven = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repocmbwms = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repochkld = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repoleldbankcode = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemRadioGroup1 = New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup()
        Me.RepositoryItemRadioGroup2 = New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup()
        Me.RepositoryItemTimeEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grConBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldbankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoleldbankname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoleldbankactype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repotxtmicrcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEditifsc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoleldbankdefaultmode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoleldproddesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repocmbpoagiven, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repocmbwms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repochkld, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repoleldbankcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRadioGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRadioGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTimeEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.grConBankDetails)
        Me.LayoutControl1.Controls.Add(Me.GridControl1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1023, 326)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'grConBankDetails
        '
        Me.grConBankDetails.Location = New System.Drawing.Point(24, 44)
        Me.grConBankDetails.MainView = Me.grvwldbankdetails
        Me.grConBankDetails.Name = "grConBankDetails"
        Me.grConBankDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repocmbpoagiven, Me.Repoleldbankname, Me.Repoleldbankactype, Me.repochkld, Me.Repoleldbankdefaultmode, Me.Repoleldproddesc, Me.repocmbwms, Me.repotxtmicrcode, Me.repoleldbankcode, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemRadioGroup1, Me.RepositoryItemRadioGroup2, Me.RepositoryItemTimeEdit1, Me.RepositoryItemTextEditifsc})
        Me.grConBankDetails.Size = New System.Drawing.Size(975, 258)
        Me.grConBankDetails.TabIndex = 5
        Me.grConBankDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldbankdetails})
        '
        'grvwldbankdetails
        '
        Me.grvwldbankdetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn11, Me.GridColumn10, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn9})
        Me.grvwldbankdetails.GridControl = Me.grConBankDetails
        Me.grvwldbankdetails.Name = "grvwldbankdetails"
        Me.grvwldbankdetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Repositoryname"
        Me.GridColumn1.FieldName = "ldbankname"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Bank Name"
        Me.GridColumn2.ColumnEdit = Me.Repoleldbankname
        Me.GridColumn2.FieldName = "ldbankcode"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'Repoleldbankname
        '
        Me.Repoleldbankname.AutoHeight = False
        Me.Repoleldbankname.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoleldbankname.Name = "Repoleldbankname"
        Me.Repoleldbankname.NullText = ""
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "GL Account Code"
        Me.GridColumn3.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.GridColumn3.FieldName = "chldbankno"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.RepositoryItemTextEdit1.MaxLength = 25
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Account Type Name"
        Me.GridColumn4.ColumnEdit = Me.Repoleldbankactype
        Me.GridColumn4.FieldName = "ldbankactype"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'Repoleldbankactype
        '
        Me.Repoleldbankactype.AutoHeight = False
        Me.Repoleldbankactype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoleldbankactype.Name = "Repoleldbankactype"
        Me.Repoleldbankactype.NullText = ""
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "IFSC Code"
        Me.GridColumn5.FieldName = "clbankcode"
        Me.GridColumn5.Name = "GridColumn5"
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "MICR Code"
        Me.GridColumn6.ColumnEdit = Me.repotxtmicrcode
        Me.GridColumn6.FieldName = "chldbanktype"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        '
        'repotxtmicrcode
        '
        Me.repotxtmicrcode.AutoHeight = False
        Me.repotxtmicrcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.repotxtmicrcode.MaxLength = 9
        Me.repotxtmicrcode.Name = "repotxtmicrcode"
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "IFSC Code"
        Me.GridColumn7.ColumnEdit = Me.RepositoryItemTextEditifsc
        Me.GridColumn7.FieldName = "ctbankcode"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 5
        '
        'RepositoryItemTextEditifsc
        '
        Me.RepositoryItemTextEditifsc.AutoHeight = False
        Me.RepositoryItemTextEditifsc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepositoryItemTextEditifsc.MaxLength = 11
        Me.RepositoryItemTextEditifsc.Name = "RepositoryItemTextEditifsc"
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Branch Name"
        Me.GridColumn8.ColumnEdit = Me.RepositoryItemTextEdit2
        Me.GridColumn8.FieldName = "cldbankno"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 6
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepositoryItemTextEdit2.MaxLength = 70
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Default Mode"
        Me.GridColumn11.ColumnEdit = Me.Repoleldbankdefaultmode
        Me.GridColumn11.FieldName = "cldbankdefaultmode"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 7
        '
        'Repoleldbankdefaultmode
        '
        Me.Repoleldbankdefaultmode.AutoHeight = False
        Me.Repoleldbankdefaultmode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoleldbankdefaultmode.Name = "Repoleldbankdefaultmode"
        Me.Repoleldbankdefaultmode.NullText = ""
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Product Desc."
        Me.GridColumn10.ColumnEdit = Me.Repoleldproddesc
        Me.GridColumn10.FieldName = "ltcode"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 8
        '
        'Repoleldproddesc
        '
        Me.Repoleldproddesc.AutoHeight = False
        Me.Repoleldproddesc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoleldproddesc.Name = "Repoleldproddesc"
        Me.Repoleldproddesc.NullText = ""
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "dtbh_jvdate"
        Me.GridColumn12.FieldName = "dtbh_jvdate"
        Me.GridColumn12.Name = "GridColumn12"
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Is PO Req./Is Changeable"
        Me.GridColumn13.ColumnEdit = Me.Repocmbpoagiven
        Me.GridColumn13.FieldName = "cltran_ldcode"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 9
        '
        'Repocmbpoagiven
        '
        Me.Repocmbpoagiven.AutoHeight = False
        Me.Repocmbpoagiven.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repocmbpoagiven.Items.AddRange(New Object() {"Y", "N"})
        Me.Repocmbpoagiven.Name = "Repocmbpoagiven"
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "WMS Party Code"
        Me.GridColumn14.ColumnEdit = Me.repocmbwms
        Me.GridColumn14.FieldName = "cdestination"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 10
        '
        'repocmbwms
        '
        Me.repocmbwms.AutoHeight = False
        Me.repocmbwms.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repocmbwms.Items.AddRange(New Object() {"Y", "N"})
        Me.repocmbwms.Name = "repocmbwms"
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "chlbankDefaultmode"
        Me.GridColumn15.FieldName = "chlbankDefaultmode"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 11
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Active"
        Me.GridColumn9.ColumnEdit = Me.repochkld
        Me.GridColumn9.FieldName = "chldbank_blocked"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 12
        '
        'repochkld
        '
        Me.repochkld.AutoHeight = False
        Me.repochkld.Caption = "Check"
        Me.repochkld.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
        Me.repochkld.Name = "repochkld"
        Me.repochkld.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.repochkld.ValueChecked = "Y"
        Me.repochkld.ValueGrayed = "N"
        Me.repochkld.ValueUnchecked = "N"
        '
        'repoleldbankcode
        '
        Me.repoleldbankcode.AutoHeight = False
        Me.repoleldbankcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repoleldbankcode.Name = "repoleldbankcode"
        Me.repoleldbankcode.NullText = ""
        '
        'RepositoryItemRadioGroup1
        '
        Me.RepositoryItemRadioGroup1.Name = "RepositoryItemRadioGroup1"
        '
        'RepositoryItemRadioGroup2
        '
        Me.RepositoryItemRadioGroup2.Name = "RepositoryItemRadioGroup2"
        '
        'RepositoryItemTimeEdit1
        '
        Me.RepositoryItemTimeEdit1.AutoHeight = False
        Me.RepositoryItemTimeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemTimeEdit1.Name = "RepositoryItemTimeEdit1"
        '
        'GridControl1
        '
        Me.GridControl1.Location = New System.Drawing.Point(123, 43)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(796, 204)
        Me.GridControl1.TabIndex = 4
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.GridControl1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(899, 208)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1023, 326)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Bank Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1003, 306)
        Me.LayoutControlGroup2.Text = "Bank Details"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.grConBankDetails
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(979, 262)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'usrBankDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrBankDetails"
        Me.Size = New System.Drawing.Size(1023, 326)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grConBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldbankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoleldbankname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoleldbankactype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repotxtmicrcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEditifsc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoleldbankdefaultmode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoleldproddesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repocmbpoagiven, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repocmbwms, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repochkld, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repoleldbankcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRadioGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRadioGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTimeEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grConBankDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldbankdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repocmbpoagiven As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Repoleldbankname As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents Repoleldbankactype As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repochkld As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Repoleldbankdefaultmode As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents Repoleldproddesc As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repocmbwms As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents repotxtmicrcode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldbankcode As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemRadioGroup1 As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Friend WithEvents RepositoryItemRadioGroup2 As DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup
    Friend WithEvents RepositoryItemTextEditifsc As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTimeEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit

End Class
