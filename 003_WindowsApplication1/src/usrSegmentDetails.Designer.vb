<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class usrSegmentDetails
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
        Me.ctxtclientpan3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtclientname3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtclientpan2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtclientname2 = New DevExpress.XtraEditors.TextEdit()
        Me.lestockholdingtype = New DevExpress.XtraEditors.LookUpEdit()
        Me.grconSegment = New DevExpress.XtraGrid.GridControl()
        Me.grvwsegment = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFlag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkFlag = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colExchange = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colSegActivated = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colODINDietFlag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtclientpan3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientname3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientpan2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientname2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lestockholdingtype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconSegment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwsegment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFlag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ctxtclientpan3)
        Me.LayoutControl1.Controls.Add(Me.ctxtclientname3)
        Me.LayoutControl1.Controls.Add(Me.ctxtclientpan2)
        Me.LayoutControl1.Controls.Add(Me.ctxtclientname2)
        Me.LayoutControl1.Controls.Add(Me.lestockholdingtype)
        Me.LayoutControl1.Controls.Add(Me.grconSegment)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(607, 319)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtclientpan3
        '
        Me.ctxtclientpan3.Location = New System.Drawing.Point(387, 275)
        Me.ctxtclientpan3.Name = "ctxtclientpan3"
        Me.ctxtclientpan3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtclientpan3.Properties.Mask.EditMask = "[A-Z]{5}[0-9]{4}[A-Z]{1}"
        Me.ctxtclientpan3.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtclientpan3.Properties.MaxLength = 10
        Me.ctxtclientpan3.Size = New System.Drawing.Size(196, 20)
        Me.ctxtclientpan3.StyleController = Me.LayoutControl1
        Me.ctxtclientpan3.TabIndex = 9
        Me.ctxtclientpan3.Tag = "A/c Ref.Nominee Pan No"
        '
        'ctxtclientname3
        '
        Me.ctxtclientname3.Location = New System.Drawing.Point(105, 275)
        Me.ctxtclientname3.Name = "ctxtclientname3"
        Me.ctxtclientname3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtclientname3.Properties.MaxLength = 25
        Me.ctxtclientname3.Size = New System.Drawing.Size(197, 20)
        Me.ctxtclientname3.StyleController = Me.LayoutControl1
        Me.ctxtclientname3.TabIndex = 8
        '
        'ctxtclientpan2
        '
        Me.ctxtclientpan2.Location = New System.Drawing.Point(387, 251)
        Me.ctxtclientpan2.Name = "ctxtclientpan2"
        Me.ctxtclientpan2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtclientpan2.Properties.Mask.EditMask = "[A-Z]{5}[0-9]{4}[A-Z]{1}"
        Me.ctxtclientpan2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtclientpan2.Properties.MaxLength = 10
        Me.ctxtclientpan2.Size = New System.Drawing.Size(196, 20)
        Me.ctxtclientpan2.StyleController = Me.LayoutControl1
        Me.ctxtclientpan2.TabIndex = 7
        Me.ctxtclientpan2.Tag = "A/c Ref.Nominee Pan No"
        '
        'ctxtclientname2
        '
        Me.ctxtclientname2.Location = New System.Drawing.Point(105, 251)
        Me.ctxtclientname2.Name = "ctxtclientname2"
        Me.ctxtclientname2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtclientname2.Properties.MaxLength = 25
        Me.ctxtclientname2.Size = New System.Drawing.Size(197, 20)
        Me.ctxtclientname2.StyleController = Me.LayoutControl1
        Me.ctxtclientname2.TabIndex = 6
        '
        'lestockholdingtype
        '
        Me.lestockholdingtype.Location = New System.Drawing.Point(105, 227)
        Me.lestockholdingtype.Name = "lestockholdingtype"
        Me.lestockholdingtype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lestockholdingtype.Properties.NullText = ""
        Me.lestockholdingtype.Size = New System.Drawing.Size(197, 20)
        Me.lestockholdingtype.StyleController = Me.LayoutControl1
        Me.lestockholdingtype.TabIndex = 5
        '
        'grconSegment
        '
        Me.grconSegment.Location = New System.Drawing.Point(12, 12)
        Me.grconSegment.MainView = Me.grvwsegment
        Me.grconSegment.Name = "grconSegment"
        Me.grconSegment.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkFlag, Me.RepositoryItemComboBox1})
        Me.grconSegment.Size = New System.Drawing.Size(583, 179)
        Me.grconSegment.TabIndex = 4
        Me.grconSegment.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwsegment})
        '
        'grvwsegment
        '
        Me.grvwsegment.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFlag, Me.colExchange, Me.colSegActivated, Me.colODINDietFlag, Me.GridColumn1})
        Me.grvwsegment.GridControl = Me.grconSegment
        Me.grvwsegment.Name = "grvwsegment"
        Me.grvwsegment.OptionsView.AllowHtmlDrawGroups = False
        Me.grvwsegment.OptionsView.ShowGroupPanel = False
        '
        'colFlag
        '
        Me.colFlag.AppearanceHeader.Options.UseTextOptions = True
        Me.colFlag.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFlag.Caption = "Active"
        Me.colFlag.ColumnEdit = Me.chkFlag
        Me.colFlag.FieldName = "flag"
        Me.colFlag.Name = "colFlag"
        Me.colFlag.Visible = True
        Me.colFlag.VisibleIndex = 0
        '
        'chkFlag
        '
        Me.chkFlag.AutoHeight = False
        Me.chkFlag.Caption = "Check"
        Me.chkFlag.Name = "chkFlag"
        Me.chkFlag.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkFlag.ValueChecked = "Y"
        Me.chkFlag.ValueGrayed = "N"
        Me.chkFlag.ValueUnchecked = "N"
        '
        'colExchange
        '
        Me.colExchange.AppearanceHeader.Options.UseTextOptions = True
        Me.colExchange.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colExchange.Caption = "Exchange"
        Me.colExchange.FieldName = "Exchange"
        Me.colExchange.Name = "colExchange"
        Me.colExchange.Visible = True
        Me.colExchange.VisibleIndex = 1
        '
        'colSegActivated
        '
        Me.colSegActivated.AppearanceHeader.Options.UseTextOptions = True
        Me.colSegActivated.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSegActivated.Caption = "Activated"
        Me.colSegActivated.FieldName = "SegActivated"
        Me.colSegActivated.Name = "colSegActivated"
        Me.colSegActivated.Visible = True
        Me.colSegActivated.VisibleIndex = 2
        '
        'colODINDietFlag
        '
        Me.colODINDietFlag.Caption = "ODIN Diet Flag"
        Me.colODINDietFlag.ColumnEdit = Me.RepositoryItemComboBox1
        Me.colODINDietFlag.FieldName = "ODINDietFlag"
        Me.colODINDietFlag.Name = "colODINDietFlag"
        Me.colODINDietFlag.Visible = True
        Me.colODINDietFlag.VisibleIndex = 3
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"Y", "N"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Segment"
        Me.GridColumn1.FieldName = "Segment"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(607, 319)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconSegment
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(587, 183)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem6, Me.EmptySpaceItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 183)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(587, 116)
        Me.LayoutControlGroup2.Text = "Details of Segment / Exchange"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtclientname2
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(282, 24)
        Me.LayoutControlItem3.Text = "Other Holder 1"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(70, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.lestockholdingtype
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(282, 24)
        Me.LayoutControlItem2.Text = "Stock Holding"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(70, 14)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtclientname3
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(282, 24)
        Me.LayoutControlItem5.Text = "Other Holder 2"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(70, 14)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtclientpan2
        Me.LayoutControlItem4.Location = New System.Drawing.Point(282, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(281, 24)
        Me.LayoutControlItem4.Text = "PAN 1"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(70, 14)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtclientpan3
        Me.LayoutControlItem6.Location = New System.Drawing.Point(282, 48)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(281, 24)
        Me.LayoutControlItem6.Text = "PAN 2"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(70, 14)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(282, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(281, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'usrSegmentDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrSegmentDetails"
        Me.Size = New System.Drawing.Size(607, 319)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtclientpan3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientname3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientpan2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientname2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lestockholdingtype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconSegment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwsegment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFlag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grconSegment As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwsegment As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colFlag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colExchange As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSegActivated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkFlag As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ctxtclientpan3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtclientname3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtclientpan2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtclientname2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lestockholdingtype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents colODINDietFlag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
End Class
