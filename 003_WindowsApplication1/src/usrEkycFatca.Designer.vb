<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrEkycFatca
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.lefatcaCountryOfBorth = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtFatcatacresidence = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtFatcaCityOfBirth = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtTaxIdentificationNumber = New DevExpress.XtraEditors.TextEdit()
        Me.dtpNetworthdate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtNetworth = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.lefatcaCountryOfBorth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFatcatacresidence.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFatcaCityOfBirth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTaxIdentificationNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpNetworthdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpNetworthdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNetworth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LayoutControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(478, 195)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "FATCA DETAILS"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.lefatcaCountryOfBorth)
        Me.LayoutControl1.Controls.Add(Me.ctxtFatcatacresidence)
        Me.LayoutControl1.Controls.Add(Me.ctxtFatcaCityOfBirth)
        Me.LayoutControl1.Controls.Add(Me.ctxtTaxIdentificationNumber)
        Me.LayoutControl1.Controls.Add(Me.dtpNetworthdate)
        Me.LayoutControl1.Controls.Add(Me.ctxtNetworth)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 25)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(474, 168)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'lefatcaCountryOfBorth
        '
        Me.lefatcaCountryOfBorth.Location = New System.Drawing.Point(170, 84)
        Me.lefatcaCountryOfBorth.Name = "lefatcaCountryOfBorth"
        Me.lefatcaCountryOfBorth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefatcaCountryOfBorth.Properties.NullText = ""
        Me.lefatcaCountryOfBorth.Size = New System.Drawing.Size(292, 20)
        Me.lefatcaCountryOfBorth.StyleController = Me.LayoutControl1
        Me.lefatcaCountryOfBorth.TabIndex = 9
        '
        'ctxtFatcatacresidence
        '
        Me.ctxtFatcatacresidence.Location = New System.Drawing.Point(170, 132)
        Me.ctxtFatcatacresidence.Name = "ctxtFatcatacresidence"
        Me.ctxtFatcatacresidence.Size = New System.Drawing.Size(292, 20)
        Me.ctxtFatcatacresidence.StyleController = Me.LayoutControl1
        Me.ctxtFatcatacresidence.TabIndex = 8
        '
        'ctxtFatcaCityOfBirth
        '
        Me.ctxtFatcaCityOfBirth.Location = New System.Drawing.Point(170, 108)
        Me.ctxtFatcaCityOfBirth.Name = "ctxtFatcaCityOfBirth"
        Me.ctxtFatcaCityOfBirth.Size = New System.Drawing.Size(292, 20)
        Me.ctxtFatcaCityOfBirth.StyleController = Me.LayoutControl1
        Me.ctxtFatcaCityOfBirth.TabIndex = 7
        '
        'ctxtTaxIdentificationNumber
        '
        Me.ctxtTaxIdentificationNumber.Location = New System.Drawing.Point(170, 60)
        Me.ctxtTaxIdentificationNumber.Name = "ctxtTaxIdentificationNumber"
        Me.ctxtTaxIdentificationNumber.Size = New System.Drawing.Size(292, 20)
        Me.ctxtTaxIdentificationNumber.StyleController = Me.LayoutControl1
        Me.ctxtTaxIdentificationNumber.TabIndex = 6
        '
        'dtpNetworthdate
        '
        Me.dtpNetworthdate.EditValue = Nothing
        Me.dtpNetworthdate.Location = New System.Drawing.Point(170, 36)
        Me.dtpNetworthdate.Name = "dtpNetworthdate"
        Me.dtpNetworthdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpNetworthdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpNetworthdate.Size = New System.Drawing.Size(292, 20)
        Me.dtpNetworthdate.StyleController = Me.LayoutControl1
        Me.dtpNetworthdate.TabIndex = 5
        '
        'ctxtNetworth
        '
        Me.ctxtNetworth.Location = New System.Drawing.Point(170, 12)
        Me.ctxtNetworth.Name = "ctxtNetworth"
        Me.ctxtNetworth.Size = New System.Drawing.Size(292, 20)
        Me.ctxtNetworth.StyleController = Me.LayoutControl1
        Me.ctxtNetworth.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(474, 168)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtNetworth
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(454, 24)
        Me.LayoutControlItem1.Text = "Networth"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(147, 15)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.dtpNetworthdate
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(454, 24)
        Me.LayoutControlItem2.Text = "Networth as on date"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(147, 15)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtTaxIdentificationNumber
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(454, 24)
        Me.LayoutControlItem3.Text = "Tax Identification no"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(147, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtFatcaCityOfBirth
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(454, 24)
        Me.LayoutControlItem4.Text = "Place/city of Birth"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(147, 15)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtFatcatacresidence
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(454, 28)
        Me.LayoutControlItem5.Text = "Tax residence"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(147, 15)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.lefatcaCountryOfBorth
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(454, 24)
        Me.LayoutControlItem6.Text = "Country of birth"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(147, 15)
        '
        'usrEkycFatca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrEkycFatca"
        Me.Size = New System.Drawing.Size(478, 195)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.lefatcaCountryOfBorth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFatcatacresidence.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFatcaCityOfBirth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtTaxIdentificationNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpNetworthdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpNetworthdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNetworth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtFatcaCityOfBirth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtTaxIdentificationNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtpNetworthdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtNetworth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lefatcaCountryOfBorth As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtFatcatacresidence As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
End Class
