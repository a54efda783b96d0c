<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrEkycOther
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
        Me.ddpdateofbrth = New DevExpress.XtraEditors.DateEdit()
        Me.leFeesCde = New DevExpress.XtraEditors.LookUpEdit()
        Me.leInternetTrading = New DevExpress.XtraEditors.LookUpEdit()
        Me.leEducation = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtUID = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ddpdateofbrth.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpdateofbrth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFeesCde.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leInternetTrading.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leEducation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ddpdateofbrth)
        Me.LayoutControl1.Controls.Add(Me.leFeesCde)
        Me.LayoutControl1.Controls.Add(Me.leInternetTrading)
        Me.LayoutControl1.Controls.Add(Me.leEducation)
        Me.LayoutControl1.Controls.Add(Me.ctxtUID)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(531, 196)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.TabStop = False
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ddpdateofbrth
        '
        Me.ddpdateofbrth.EditValue = Nothing
        Me.ddpdateofbrth.Location = New System.Drawing.Point(134, 47)
        Me.ddpdateofbrth.Name = "ddpdateofbrth"
        Me.ddpdateofbrth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpdateofbrth.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpdateofbrth.Size = New System.Drawing.Size(373, 20)
        Me.ddpdateofbrth.StyleController = Me.LayoutControl1
        Me.ddpdateofbrth.TabIndex = 9
        '
        'leFeesCde
        '
        Me.leFeesCde.Location = New System.Drawing.Point(134, 143)
        Me.leFeesCde.Name = "leFeesCde"
        Me.leFeesCde.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFeesCde.Properties.NullText = ""
        Me.leFeesCde.Size = New System.Drawing.Size(373, 20)
        Me.leFeesCde.StyleController = Me.LayoutControl1
        Me.leFeesCde.TabIndex = 8
        '
        'leInternetTrading
        '
        Me.leInternetTrading.Location = New System.Drawing.Point(134, 119)
        Me.leInternetTrading.Name = "leInternetTrading"
        Me.leInternetTrading.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leInternetTrading.Properties.NullText = ""
        Me.leInternetTrading.Size = New System.Drawing.Size(373, 20)
        Me.leInternetTrading.StyleController = Me.LayoutControl1
        Me.leInternetTrading.TabIndex = 7
        '
        'leEducation
        '
        Me.leEducation.Location = New System.Drawing.Point(134, 95)
        Me.leEducation.Name = "leEducation"
        Me.leEducation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leEducation.Properties.NullText = ""
        Me.leEducation.Size = New System.Drawing.Size(373, 20)
        Me.leEducation.StyleController = Me.LayoutControl1
        Me.leEducation.TabIndex = 6
        '
        'ctxtUID
        '
        Me.ctxtUID.Location = New System.Drawing.Point(134, 71)
        Me.ctxtUID.Name = "ctxtUID"
        Me.ctxtUID.Size = New System.Drawing.Size(373, 20)
        Me.ctxtUID.StyleController = Me.LayoutControl1
        Me.ctxtUID.TabIndex = 5
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(531, 196)
        Me.Root.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(511, 176)
        Me.LayoutControlGroup1.Text = "Ekyc Other"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.leFeesCde
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(487, 33)
        Me.LayoutControlItem5.Text = "Fees Code"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(99, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.leInternetTrading
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(487, 24)
        Me.LayoutControlItem4.Text = "Internet Trading"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(99, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.leEducation
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(487, 24)
        Me.LayoutControlItem3.Text = "Education"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(99, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtUID
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(487, 24)
        Me.LayoutControlItem2.Text = "User ID / IC No"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(99, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ddpdateofbrth
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(487, 24)
        Me.LayoutControlItem6.Text = "Date of Birth"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(99, 16)
        '
        'usrEkycOther
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "usrEkycOther"
        Me.Size = New System.Drawing.Size(531, 196)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ddpdateofbrth.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpdateofbrth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFeesCde.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leInternetTrading.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leEducation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ddpdateofbrth As DevExpress.XtraEditors.DateEdit
    Friend WithEvents leFeesCde As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leInternetTrading As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leEducation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtUID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
End Class
