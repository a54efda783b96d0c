<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCStageIndicator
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCStageIndicator))
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.chkPuched = New DevExpress.XtraEditors.CheckEdit()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.chkPhyDocVerified = New DevExpress.XtraEditors.CheckEdit()
        Me.chkReceived = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDispatch = New DevExpress.XtraEditors.CheckEdit()
        Me.chkScanVerify = New DevExpress.XtraEditors.CheckEdit()
        Me.chkUpdateLDDP = New DevExpress.XtraEditors.CheckEdit()
        Me.lblPunched = New DevExpress.XtraEditors.LabelControl()
        Me.lblScanVerify = New DevExpress.XtraEditors.LabelControl()
        Me.lblDispatch = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        CType(Me.chkPuched.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPhyDocVerified.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReceived.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDispatch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkScanVerify.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUpdateLDDP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = -16
        Me.LineShape2.X2 = 1376
        Me.LineShape2.Y1 = 9
        Me.LineShape2.Y2 = 9
        '
        'chkPuched
        '
        Me.chkPuched.EditValue = "Unchecked"
        Me.chkPuched.Location = New System.Drawing.Point(98, 0)
        Me.chkPuched.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkPuched.Name = "chkPuched"
        Me.chkPuched.Properties.Caption = ""
        Me.chkPuched.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.chkPuched.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.chkPuched.Properties.ImageIndexChecked = 1
        Me.chkPuched.Properties.ImageIndexGrayed = 2
        Me.chkPuched.Properties.ImageIndexUnchecked = 2
        Me.chkPuched.Properties.Images = Me.ImageCollection1
        Me.chkPuched.Properties.ReadOnly = True
        Me.chkPuched.Properties.ValueChecked = "Checked"
        Me.chkPuched.Properties.ValueGrayed = "Unchecked"
        Me.chkPuched.Properties.ValueUnchecked = "Unchecked"
        Me.chkPuched.Size = New System.Drawing.Size(26, 20)
        Me.chkPuched.TabIndex = 1
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Checked_1.png")
        Me.ImageCollection1.Images.SetKeyName(1, "Checked_2.png")
        Me.ImageCollection1.Images.SetKeyName(2, "16x16_16x161.png")
        '
        'chkPhyDocVerified
        '
        Me.chkPhyDocVerified.Enabled = False
        Me.chkPhyDocVerified.Location = New System.Drawing.Point(693, 0)
        Me.chkPhyDocVerified.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkPhyDocVerified.Name = "chkPhyDocVerified"
        Me.chkPhyDocVerified.Properties.Caption = ""
        Me.chkPhyDocVerified.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.chkPhyDocVerified.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.chkPhyDocVerified.Properties.ImageIndexChecked = 1
        Me.chkPhyDocVerified.Properties.ImageIndexGrayed = 2
        Me.chkPhyDocVerified.Properties.ImageIndexUnchecked = 2
        Me.chkPhyDocVerified.Properties.Images = Me.ImageCollection1
        Me.chkPhyDocVerified.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkPhyDocVerified.Properties.ReadOnly = True
        Me.chkPhyDocVerified.Properties.ValueChecked = "Checked"
        Me.chkPhyDocVerified.Properties.ValueGrayed = "Unchecked"
        Me.chkPhyDocVerified.Properties.ValueUnchecked = "Unchecked"
        Me.chkPhyDocVerified.Size = New System.Drawing.Size(27, 20)
        Me.chkPhyDocVerified.TabIndex = 2
        '
        'chkReceived
        '
        Me.chkReceived.Enabled = False
        Me.chkReceived.Location = New System.Drawing.Point(542, 0)
        Me.chkReceived.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkReceived.Name = "chkReceived"
        Me.chkReceived.Properties.Caption = ""
        Me.chkReceived.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.chkReceived.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.chkReceived.Properties.ImageIndexChecked = 1
        Me.chkReceived.Properties.ImageIndexGrayed = 2
        Me.chkReceived.Properties.ImageIndexUnchecked = 2
        Me.chkReceived.Properties.Images = Me.ImageCollection1
        Me.chkReceived.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkReceived.Properties.ReadOnly = True
        Me.chkReceived.Properties.ValueChecked = "Checked"
        Me.chkReceived.Properties.ValueGrayed = "Unchecked"
        Me.chkReceived.Properties.ValueUnchecked = "Unchecked"
        Me.chkReceived.Size = New System.Drawing.Size(28, 20)
        Me.chkReceived.TabIndex = 3
        '
        'chkDispatch
        '
        Me.chkDispatch.Enabled = False
        Me.chkDispatch.Location = New System.Drawing.Point(401, 0)
        Me.chkDispatch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkDispatch.Name = "chkDispatch"
        Me.chkDispatch.Properties.Caption = ""
        Me.chkDispatch.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.chkDispatch.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.chkDispatch.Properties.ImageIndexChecked = 1
        Me.chkDispatch.Properties.ImageIndexGrayed = 2
        Me.chkDispatch.Properties.ImageIndexUnchecked = 2
        Me.chkDispatch.Properties.Images = Me.ImageCollection1
        Me.chkDispatch.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkDispatch.Properties.ReadOnly = True
        Me.chkDispatch.Properties.ValueChecked = "Checked"
        Me.chkDispatch.Properties.ValueGrayed = "Unchecked"
        Me.chkDispatch.Properties.ValueUnchecked = "Unchecked"
        Me.chkDispatch.Size = New System.Drawing.Size(30, 20)
        Me.chkDispatch.TabIndex = 4
        '
        'chkScanVerify
        '
        Me.chkScanVerify.Location = New System.Drawing.Point(250, 0)
        Me.chkScanVerify.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkScanVerify.Name = "chkScanVerify"
        Me.chkScanVerify.Properties.Caption = ""
        Me.chkScanVerify.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.chkScanVerify.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.chkScanVerify.Properties.ImageIndexChecked = 1
        Me.chkScanVerify.Properties.ImageIndexGrayed = 2
        Me.chkScanVerify.Properties.ImageIndexUnchecked = 2
        Me.chkScanVerify.Properties.Images = Me.ImageCollection1
        Me.chkScanVerify.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkScanVerify.Properties.ReadOnly = True
        Me.chkScanVerify.Properties.ValueChecked = "Checked"
        Me.chkScanVerify.Properties.ValueGrayed = "Unchecked"
        Me.chkScanVerify.Properties.ValueUnchecked = "Unchecked"
        Me.chkScanVerify.Size = New System.Drawing.Size(22, 20)
        Me.chkScanVerify.TabIndex = 5
        '
        'chkUpdateLDDP
        '
        Me.chkUpdateLDDP.Enabled = False
        Me.chkUpdateLDDP.Location = New System.Drawing.Point(852, 0)
        Me.chkUpdateLDDP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkUpdateLDDP.Name = "chkUpdateLDDP"
        Me.chkUpdateLDDP.Properties.Caption = "Database Updated"
        Me.chkUpdateLDDP.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style14
        Me.chkUpdateLDDP.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.chkUpdateLDDP.Properties.ImageIndexChecked = 1
        Me.chkUpdateLDDP.Properties.ImageIndexGrayed = 2
        Me.chkUpdateLDDP.Properties.ImageIndexUnchecked = 2
        Me.chkUpdateLDDP.Properties.Images = Me.ImageCollection1
        Me.chkUpdateLDDP.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkUpdateLDDP.Properties.ReadOnly = True
        Me.chkUpdateLDDP.Properties.ValueChecked = "Checked"
        Me.chkUpdateLDDP.Properties.ValueGrayed = "Unchecked"
        Me.chkUpdateLDDP.Properties.ValueUnchecked = "Unchecked"
        Me.chkUpdateLDDP.Size = New System.Drawing.Size(22, 20)
        Me.chkUpdateLDDP.TabIndex = 6
        '
        'lblPunched
        '
        Me.lblPunched.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPunched.Location = New System.Drawing.Point(80, 23)
        Me.lblPunched.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblPunched.Name = "lblPunched"
        Me.lblPunched.Size = New System.Drawing.Size(63, 19)
        Me.lblPunched.TabIndex = 7
        Me.lblPunched.Text = ""
        '
        'lblScanVerify
        '
        Me.lblScanVerify.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScanVerify.Location = New System.Drawing.Point(205, 23)
        Me.lblScanVerify.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblScanVerify.Name = "lblScanVerify"
        Me.lblScanVerify.Size = New System.Drawing.Size(139, 19)
        Me.lblScanVerify.TabIndex = 8
        Me.lblScanVerify.Text = ""
        '
        'lblDispatch
        '
        Me.lblDispatch.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDispatch.Location = New System.Drawing.Point(386, 23)
        Me.lblDispatch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblDispatch.Name = "lblDispatch"
        Me.lblDispatch.Size = New System.Drawing.Size(61, 19)
        Me.lblDispatch.TabIndex = 9
        Me.lblDispatch.Text = ""
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(510, 23)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(103, 19)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Physically Received"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(635, 23)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(171, 19)
        Me.LabelControl2.TabIndex = 11
        Me.LabelControl2.Text = "Physically Document Verified"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Location = New System.Drawing.Point(817, 23)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(118, 19)
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Database Updated"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 999.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PanelControl1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1238, 54)
        Me.TableLayoutPanel1.TabIndex = 13
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.chkPuched)
        Me.PanelControl1.Controls.Add(Me.LabelControl3)
        Me.PanelControl1.Controls.Add(Me.chkPhyDocVerified)
        Me.PanelControl1.Controls.Add(Me.LabelControl2)
        Me.PanelControl1.Controls.Add(Me.chkReceived)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.chkDispatch)
        Me.PanelControl1.Controls.Add(Me.lblDispatch)
        Me.PanelControl1.Controls.Add(Me.chkScanVerify)
        Me.PanelControl1.Controls.Add(Me.lblScanVerify)
        Me.PanelControl1.Controls.Add(Me.chkUpdateLDDP)
        Me.PanelControl1.Controls.Add(Me.lblPunched)
        Me.PanelControl1.Controls.Add(Me.ShapeContainer2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(122, 4)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(993, 46)
        Me.PanelControl1.TabIndex = 0
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2})
        Me.ShapeContainer2.Size = New System.Drawing.Size(993, 46)
        Me.ShapeContainer2.TabIndex = 0
        Me.ShapeContainer2.TabStop = False
        '
        'UCStageIndicator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UCStageIndicator"
        Me.Size = New System.Drawing.Size(1238, 54)
        CType(Me.chkPuched.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPhyDocVerified.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkReceived.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDispatch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkScanVerify.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUpdateLDDP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LineShape2 As PowerPacks.LineShape
    Friend WithEvents chkPuched As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkPhyDocVerified As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkReceived As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDispatch As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkScanVerify As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkUpdateLDDP As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents lblPunched As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblScanVerify As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDispatch As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ShapeContainer2 As PowerPacks.ShapeContainer
End Class
