<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNSDLPOASignDisplay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNSDLPOASignDisplay))
        Me.lblclientname = New DevExpress.XtraEditors.LabelControl()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.BtnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.grConNSDLpoaDet = New DevExpress.XtraGrid.GridControl()
        Me.grVWNSDLpoaDet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PicNSDLpoasign = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConNSDLpoaDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVWNSDLpoaDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicNSDLpoasign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblclientname
        '
        Me.lblclientname.Appearance.BorderColor = System.Drawing.Color.Black
        Me.lblclientname.Appearance.Options.UseBorderColor = True
        Me.lblclientname.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblclientname.Location = New System.Drawing.Point(10, 4)
        Me.lblclientname.Name = "lblclientname"
        Me.lblclientname.Size = New System.Drawing.Size(508, 18)
        Me.lblclientname.StyleController = Me.StyleController
        Me.lblclientname.TabIndex = 0
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'BtnExit
        '
        Me.BtnExit.Location = New System.Drawing.Point(523, 1)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(42, 25)
        Me.BtnExit.StyleController = Me.StyleController
        Me.BtnExit.TabIndex = 1
        Me.BtnExit.Text = "&Exit"
        '
        'grConNSDLpoaDet
        '
        Me.grConNSDLpoaDet.Location = New System.Drawing.Point(7, 30)
        Me.grConNSDLpoaDet.MainView = Me.grVWNSDLpoaDet
        Me.grConNSDLpoaDet.Name = "grConNSDLpoaDet"
        Me.grConNSDLpoaDet.Size = New System.Drawing.Size(558, 318)
        Me.grConNSDLpoaDet.TabIndex = 2
        Me.grConNSDLpoaDet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVWNSDLpoaDet})
        '
        'grVWNSDLpoaDet
        '
        Me.grVWNSDLpoaDet.GridControl = Me.grConNSDLpoaDet
        Me.grVWNSDLpoaDet.Name = "grVWNSDLpoaDet"
        Me.grVWNSDLpoaDet.OptionsBehavior.Editable = False
        Me.grVWNSDLpoaDet.OptionsView.ShowGroupPanel = False
        '
        'PicNSDLpoasign
        '
        Me.PicNSDLpoasign.Location = New System.Drawing.Point(7, 350)
        Me.PicNSDLpoasign.Name = "PicNSDLpoasign"
        Me.PicNSDLpoasign.Size = New System.Drawing.Size(558, 137)
        Me.PicNSDLpoasign.StyleController = Me.StyleController
        Me.PicNSDLpoasign.TabIndex = 3
        '
        'frmNSDLPOASignDisplay
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 493)
        Me.Controls.Add(Me.PicNSDLpoasign)
        Me.Controls.Add(Me.grConNSDLpoaDet)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.lblclientname)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmNSDLPOASignDisplay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmNSDLPOASignDisplay"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConNSDLpoaDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVWNSDLpoaDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicNSDLpoasign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblclientname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents BtnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grConNSDLpoaDet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVWNSDLpoaDet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PicNSDLpoasign As DevExpress.XtraEditors.PictureEdit
End Class
