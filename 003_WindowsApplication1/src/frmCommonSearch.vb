' A DevExpress dialog for searching records: a top panel holds a "Search In" field lookup, a
' search-type lookup, a text box and a Go button, and a grid fills the rest of the form to show
' results. Callers fill the public fields and properties, such as the query, column names, result
' list, order and position. Neither these fields nor properties run any logic in this class.
' Pressing Escape closes the form, and every close clears the shared
' CommonFunctions.pcSearchRetString.
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Repository
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommonSearch
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are disposed only on an explicit dispose, not during finalization, but
        ' the base form is disposed on both paths.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSearch))
        Me.pnlSreach = New DevExpress.XtraEditors.PanelControl()
        Me.ctxtSreachText = New DevExpress.XtraEditors.TextEdit()
        Me.cmdGo = New DevExpress.XtraEditors.SimpleButton()
        Me.imgCommonsearch = New DevExpress.Utils.ImageCollection(Me.components)
        Me.leSerachType = New DevExpress.XtraEditors.LookUpEdit()
        Me.leSearchFiled = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblSearchFiled = New DevExpress.XtraEditors.LabelControl()
        Me.pnlGrid = New DevExpress.XtraEditors.PanelControl()
        Me.grConSearch = New DevExpress.XtraGrid.GridControl()
        Me.grvwSearch = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.pnlSreach, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSreach.SuspendLayout()
        CType(Me.ctxtSreachText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCommonsearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leSerachType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leSearchFiled.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGrid.SuspendLayout()
        CType(Me.grConSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSreach
        '
        Me.pnlSreach.Controls.Add(Me.ctxtSreachText)
        Me.pnlSreach.Controls.Add(Me.cmdGo)
        Me.pnlSreach.Controls.Add(Me.leSerachType)
        Me.pnlSreach.Controls.Add(Me.leSearchFiled)
        Me.pnlSreach.Controls.Add(Me.lblSearchFiled)
        Me.pnlSreach.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSreach.Location = New System.Drawing.Point(0, 0)
        Me.pnlSreach.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlSreach.Name = "pnlSreach"
        Me.pnlSreach.Size = New System.Drawing.Size(702, 31)
        Me.pnlSreach.TabIndex = 0
        '
        'ctxtSreachText
        '
        Me.ctxtSreachText.Location = New System.Drawing.Point(365, 5)
        Me.ctxtSreachText.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ctxtSreachText.Name = "ctxtSreachText"
        Me.ctxtSreachText.Size = New System.Drawing.Size(296, 20)
        Me.ctxtSreachText.TabIndex = 3
        '
        'cmdGo
        '
        Me.cmdGo.ImageOptions.ImageIndex = 0
        Me.cmdGo.ImageOptions.ImageList = Me.imgCommonsearch
        Me.cmdGo.Location = New System.Drawing.Point(665, 2)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(28, 25)
        Me.cmdGo.TabIndex = 4
        Me.cmdGo.Text = "Go"
        Me.cmdGo.ToolTip = "Search More"
        '
        'imgCommonsearch
        '
        Me.imgCommonsearch.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgCommonsearch.ImageStream = CType(resources.GetObject("imgCommonsearch.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCommonsearch.Images.SetKeyName(0, "Go-Blue-24-ico.ico")
        '
        'leSerachType
        '
        Me.leSerachType.EnterMoveNextControl = True
        Me.leSerachType.Location = New System.Drawing.Point(276, 5)
        Me.leSerachType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.leSerachType.Name = "leSerachType"
        Me.leSerachType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSerachType.Properties.DisplayMember = "button_name"
        Me.leSerachType.Size = New System.Drawing.Size(86, 20)
        Me.leSerachType.TabIndex = 2
        '
        'leSearchFiled
        '
        Me.leSearchFiled.EnterMoveNextControl = True
        Me.leSearchFiled.Location = New System.Drawing.Point(98, 5)
        Me.leSearchFiled.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.leSearchFiled.Name = "leSearchFiled"
        Me.leSearchFiled.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSearchFiled.Properties.DisplayMember = "button_name"
        Me.leSearchFiled.Size = New System.Drawing.Size(173, 20)
        Me.leSearchFiled.TabIndex = 1
        '
        'lblSearchFiled
        '
        Me.lblSearchFiled.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblSearchFiled.Appearance.Options.UseFont = True
        Me.lblSearchFiled.Location = New System.Drawing.Point(12, 6)
        Me.lblSearchFiled.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblSearchFiled.Name = "lblSearchFiled"
        Me.lblSearchFiled.Size = New System.Drawing.Size(62, 16)
        Me.lblSearchFiled.TabIndex = 0
        Me.lblSearchFiled.Text = "Search In"
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.grConSearch)
        Me.pnlGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGrid.Location = New System.Drawing.Point(0, 31)
        Me.pnlGrid.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(702, 461)
        Me.pnlGrid.TabIndex = 1
        '
        'grConSearch
        '
        Me.grConSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSearch.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grConSearch.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grConSearch.Location = New System.Drawing.Point(2, 2)
        Me.grConSearch.MainView = Me.grvwSearch
        Me.grConSearch.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grConSearch.Name = "grConSearch"
        Me.grConSearch.Size = New System.Drawing.Size(698, 457)
        Me.grConSearch.TabIndex = 0
        Me.grConSearch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSearch})
        '
        'grvwSearch
        '
        Me.grvwSearch.GridControl = Me.grConSearch
        Me.grvwSearch.Name = "grvwSearch"
        Me.grvwSearch.OptionsBehavior.AllowIncrementalSearch = True
        Me.grvwSearch.OptionsCustomization.AllowColumnMoving = False
        Me.grvwSearch.OptionsCustomization.AllowGroup = False
        Me.grvwSearch.OptionsCustomization.AllowQuickHideColumns = False
        Me.grvwSearch.OptionsMenu.EnableFooterMenu = False
        Me.grvwSearch.OptionsMenu.EnableGroupPanelMenu = False
        Me.grvwSearch.OptionsMenu.ShowDateTimeGroupIntervalItems = False
        Me.grvwSearch.OptionsMenu.ShowGroupSortSummaryItems = False
        Me.grvwSearch.OptionsView.ShowFooter = True
        Me.grvwSearch.OptionsView.ShowGroupPanel = False
        '
        'frmCommonSearch
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(702, 492)
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.pnlSreach)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "frmCommonSearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.pnlSreach, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSreach.ResumeLayout(False)
        Me.pnlSreach.PerformLayout()
        CType(Me.ctxtSreachText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCommonsearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leSerachType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leSearchFiled.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGrid.ResumeLayout(False)
        CType(Me.grConSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these controls' events.
    ''' </summary>
    Friend WithEvents pnlSreach As DevExpress.XtraEditors.PanelControl
    Friend WithEvents leSearchFiled As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblSearchFiled As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leSerachType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtSreachText As DevExpress.XtraEditors.TextEdit
    Friend WithEvents pnlGrid As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConSearch As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSearch As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdGo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents imgCommonsearch As DevExpress.Utils.ImageCollection
#End Region

    ''' <summary>
    ''' Every public string starts as "" rather than Nothing, so a caller that reads one before
    ''' setting it gets an empty string.
    ''' </summary>
    Public pcSearchQuery As String = ""
    Public pcSearchRetString As String = ""
    Public pcSearchFormCap As String = ""
    Public pcSearchInputSting As String = ""
    Public pcColWidth As String = "" 'A jak Account#~120~200` B jak Branch ~ 233~221
    Public pcSearchvalue As String = ""
    Private mcSearchFiledsList As String = ""
    Private mcGridColumnNames As String = ""
    Private mcResultList As String = ""
    Private mcSearchSQL As String = ""
    Private mnPosition As Integer = 0
    Private mcOrderBy As String = ""
    Private mcSearchField As String = ""
    Private mcSearchType As String = ""
    Private mcSearchText As String = ""

    Public pnNetPosition As Integer = 0
    Public pnAcType As Integer = 0 'Define which type of Account Search ZZ , BO
    Dim ClientCommonFunctions As New LDcommonFunctions
    Private dtResult As DataTable

    Public pcScripFirm As String = ""

    Dim mcRetObjforAdDirec As String
    Dim mcSearchCriteria As Hashtable = Nothing
    Dim mcFinalSearchCriteria As Hashtable = Nothing
    Private mcwindowTitle As String = String.Empty

    ''' <summary>
    ''' Each property below only reads or writes its private backing field, with no validation or
    ''' side effects.
    ''' </summary>
    Public Property SearchFiledsList() As String
        Get
            Return mcSearchFiledsList
        End Get
        Set(ByVal Value As String)
            mcSearchFiledsList = Value
        End Set
    End Property
    Public Property GridColumnNames() As String
        Get
            Return mcGridColumnNames
        End Get
        Set(ByVal Value As String)
            mcGridColumnNames = Value
        End Set
    End Property
    Public Property ResultList() As String
        Get
            Return mcResultList
        End Get
        Set(ByVal Value As String)
            mcResultList = Value
        End Set
    End Property
    Public Property SearchSQL() As String
        Get
            Return mcSearchSQL
        End Get
        Set(ByVal Value As String)
            mcSearchSQL = Value
        End Set
    End Property
    ''' <summary>
    ''' Any integer is accepted here, including negative values, because no range check is made.
    ''' </summary>
    Public Property Position() As Integer
        Get
            Return mnPosition
        End Get
        Set(ByVal Value As Integer)
            mnPosition = Value
        End Set
    End Property
    Public Property OrderBy() As String
        Get
            Return mcOrderBy
        End Get
        Set(ByVal Value As String)
            mcOrderBy = Value
        End Set
    End Property
    Private Sub frmCommonSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close path, whether from Escape or the window's close button, so the
        ' shared return string is empty after this form closes.
        CommonFunctions.pcSearchRetString = ""
    End Sub
    Private Sub frmCommonSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyPreview is set to True in InitializeComponent, so this form-level handler
            ' receives Escape even while focus is in the text box, a lookup or the grid.
            If e.KeyCode = Keys.Escape Then
                Select Case (1 = 0)
                End Select
                Me.Close()
            End If
        Catch ex As Exception
            ' The exception goes to the shared handler with this form passed along, instead of
            ' escaping the key event.
            CommonFunctions.fHandelException(ex, Me)
        End Try
    End Sub

End Class
