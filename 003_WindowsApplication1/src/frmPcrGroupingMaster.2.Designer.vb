<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPcrGroupingMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPcrGroupingMaster))
        Me.BarManagerFormRequest = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grconformrequesttype = New DevExpress.XtraGrid.GridControl()
        Me.grvwformrequesttype = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lerequesttype = New DevExpress.XtraEditors.LookUpEdit()
        Me.leformtype = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblRequestType = New DevExpress.XtraEditors.LabelControl()
        Me.lblFormType = New DevExpress.XtraEditors.LabelControl()
        CType(Me.BarManagerFormRequest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grconformrequesttype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwformrequesttype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.lerequesttype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leformtype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManagerFormRequest
        '
        Me.BarManagerFormRequest.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerFormRequest.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerFormRequest.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerFormRequest.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerFormRequest.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerFormRequest.Form = Me
        Me.BarManagerFormRequest.HideBarsWhenMerging = False
        Me.BarManagerFormRequest.Images = Me.ImageCollectionNew
        Me.BarManagerFormRequest.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 4"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = "Custom 4"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(515, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 444)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(515, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 415)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(515, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 415)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "LD_SAVE.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "LD_EDIT.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "cancel_16x16.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grconformrequesttype)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 29)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(515, 415)
        Me.PanelControl1.TabIndex = 4
        '
        'grconformrequesttype
        '
        Me.grconformrequesttype.Location = New System.Drawing.Point(5, 50)
        Me.grconformrequesttype.MainView = Me.grvwformrequesttype
        Me.grconformrequesttype.MenuManager = Me.BarManagerFormRequest
        Me.grconformrequesttype.Name = "grconformrequesttype"
        Me.grconformrequesttype.Size = New System.Drawing.Size(505, 361)
        Me.grconformrequesttype.TabIndex = 4
        Me.grconformrequesttype.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwformrequesttype})
        '
        'grvwformrequesttype
        '
        Me.grvwformrequesttype.GridControl = Me.grconformrequesttype
        Me.grvwformrequesttype.Name = "grvwformrequesttype"
        Me.grvwformrequesttype.OptionsBehavior.Editable = False
        Me.grvwformrequesttype.OptionsView.ShowAutoFilterRow = True
        Me.grvwformrequesttype.OptionsView.ShowFooter = True
        Me.grvwformrequesttype.OptionsView.ShowGroupPanel = False
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.lerequesttype)
        Me.GroupControl1.Controls.Add(Me.leformtype)
        Me.GroupControl1.Controls.Add(Me.lblRequestType)
        Me.GroupControl1.Controls.Add(Me.lblFormType)
        Me.GroupControl1.Location = New System.Drawing.Point(5, 5)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(505, 39)
        Me.GroupControl1.TabIndex = 0
        '
        'lerequesttype
        '
        Me.lerequesttype.Location = New System.Drawing.Point(345, 9)
        Me.lerequesttype.MenuManager = Me.BarManagerFormRequest
        Me.lerequesttype.Name = "lerequesttype"
        Me.lerequesttype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lerequesttype.Properties.NullText = ""
        Me.lerequesttype.Size = New System.Drawing.Size(147, 20)
        Me.lerequesttype.TabIndex = 3
        '
        'leformtype
        '
        Me.leformtype.Location = New System.Drawing.Point(73, 9)
        Me.leformtype.MenuManager = Me.BarManagerFormRequest
        Me.leformtype.Name = "leformtype"
        Me.leformtype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leformtype.Properties.NullText = ""
        Me.leformtype.Size = New System.Drawing.Size(147, 20)
        Me.leformtype.TabIndex = 2
        '
        'lblRequestType
        '
        Me.lblRequestType.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequestType.Location = New System.Drawing.Point(263, 11)
        Me.lblRequestType.Name = "lblRequestType"
        Me.lblRequestType.Size = New System.Drawing.Size(74, 15)
        Me.lblRequestType.TabIndex = 1
        Me.lblRequestType.Text = "Request Type"
        '
        'lblFormType
        '
        Me.lblFormType.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormType.Location = New System.Drawing.Point(8, 11)
        Me.lblFormType.Name = "lblFormType"
        Me.lblFormType.Size = New System.Drawing.Size(59, 15)
        Me.lblFormType.TabIndex = 0
        Me.lblFormType.Text = "Form Type"
        '
        'frmPcrGroupingMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 444)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPcrGroupingMaster"
        Me.Text = "PCR : Group Master"
        CType(Me.BarManagerFormRequest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grconformrequesttype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwformrequesttype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.lerequesttype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leformtype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BarManagerFormRequest As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblRequestType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFormType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lerequesttype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leformtype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grconformrequesttype As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwformrequesttype As DevExpress.XtraGrid.Views.Grid.GridView
End Class
