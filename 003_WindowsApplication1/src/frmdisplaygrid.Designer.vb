<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdisplaygrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmdisplaygrid))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GalleryDropDown1 = New DevExpress.XtraBars.Ribbon.GalleryDropDown(Me.components)
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.repCheckSelection = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.grConClient = New DevExpress.XtraGrid.GridControl()
        Me.grViewClient = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.GalleryDropDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCheckSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grViewClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GalleryDropDown1
        '
        Me.GalleryDropDown1.Manager = Nothing
        Me.GalleryDropDown1.Name = "GalleryDropDown1"
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "fogros.png")
        Me.ImageCollection1.Images.SetKeyName(1, "shrink.png")
        Me.ImageCollection1.Images.SetKeyName(2, "excel12.ico")
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'repCheckSelection
        '
        Me.repCheckSelection.AutoHeight = False
        Me.repCheckSelection.Caption = "Chon"
        Me.repCheckSelection.Name = "repCheckSelection"
        Me.repCheckSelection.ValueChecked = 1
        Me.repCheckSelection.ValueGrayed = 0
        Me.repCheckSelection.ValueUnchecked = 0
        '
        'grConClient
        '
        Me.grConClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConClient.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConClient.Location = New System.Drawing.Point(0, 0)
        Me.grConClient.MainView = Me.grViewClient
        Me.grConClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConClient.Name = "grConClient"
        Me.grConClient.Size = New System.Drawing.Size(658, 430)
        Me.grConClient.TabIndex = 59
        Me.grConClient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grViewClient})
        '
        'grViewClient
        '
        Me.grViewClient.GridControl = Me.grConClient
        Me.grViewClient.Name = "grViewClient"
        Me.grViewClient.OptionsBehavior.AllowIncrementalSearch = True
        Me.grViewClient.OptionsBehavior.Editable = False
        Me.grViewClient.OptionsFind.AllowFindPanel = False
        Me.grViewClient.OptionsView.ShowGroupPanel = False
        '
        'frmdisplaygrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 430)
        Me.Controls.Add(Me.grConClient)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmdisplaygrid"
        Me.Text = "Chi tiet gia hang"
        CType(Me.GalleryDropDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCheckSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grViewClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GalleryDropDown1 As DevExpress.XtraBars.Ribbon.GalleryDropDown
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents repCheckSelection As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents grConClient As DevExpress.XtraGrid.GridControl
    Friend WithEvents grViewClient As DevExpress.XtraGrid.Views.Grid.GridView
End Class
