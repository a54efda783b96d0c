' Shows DevExpress tooltips with an icon beside a control, at a screen point, or over a grid cell.
' The constructor sets its own wrapper properties and then copies them into the base controller.
' Each ShowToolTip call swaps the single image in the shared image list before showing, and the
' BeforeShow handler applies ToolTipFont as each hint is shown.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class CCMToolTipCtrl
    Inherits ToolTipController

    ''' <summary>
    ''' The wrapper properties must be set before InitializeController, since ApplySettings copies
    ''' them only here; assigning them later changes nothing on the base controller.
    ''' </summary>
    Sub New()
        Me.Auto_PopupDisplayTime = 2000
        Me.Close_OnClick = DefaultBoolean.True
        Me.Show_Beak = True
        Me.ToolTipFont = New Font(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(131162), 7.8F)
        InitializeController()
    End Sub

#Region "Declarations"
    Dim tipImages As ImageList
    Dim defaultImage As Bitmap = SystemIcons.Information.ToBitmap

    Public Property Auto_PopupDisplayTime As Integer
    Public Property Close_OnClick As DefaultBoolean
    Public Property Show_Beak As Boolean
    ''' <summary>
    ''' Shadows the base font and reaches hints only through Controller_BeforeShow.
    ''' </summary>
    Public Shadows Property ToolTipFont As Font

#End Region

#Region "Subroutines"
    Private Sub InitializeController()

        CreateImageList()

        ApplySettings()

        AssignImageList()

    End Sub

    Private Sub CreateImageList()

        tipImages = New ImageList
        tipImages.Images.Add(SystemIcons.Information.ToBitmap)
        tipImages.ImageSize = New Size(20, 20)

    End Sub

    Private Sub ApplySettings()

        AutoPopDelay = Me.Auto_PopupDisplayTime
        CloseOnClick = Me.Close_OnClick
        ShowBeak = MyClass.Show_Beak

    End Sub

    Private Sub AssignImageList()

        Me.ImageList = tipImages
        Me.ImageIndex = 0

    End Sub

    ''' <summary>
    ''' Clearing first leaves exactly one image, so ImageIndex 0 selects it; Nothing falls back to
    ''' the information icon.
    ''' </summary>
    Private Sub SetImage(Optional ByVal image As Bitmap = Nothing)

        tipImages.Images.Clear()
        Dim shownImage As Bitmap = If(image, defaultImage)
        tipImages.Images.Add(shownImage)
        Me.ImageIndex = 0

    End Sub

    ''' <summary>
    ''' pCtrl is late-bound, so Focus is resolved at run time and an object without it throws when
    ''' pBFocusCtrl is True.
    ''' </summary>
    Shadows Sub ShowToolTip(ByVal pCtrl As Object, ByVal pcMessage As String, Optional ByVal pBitImage As Bitmap = Nothing, _
                            Optional ByVal PLocation As ToolTipLocation = ToolTipLocation.RightBottom, Optional ByVal pBFocusCtrl As Boolean = True)

        Dim shownImage As Bitmap = If(pBitImage, defaultImage)
        SetImage(shownImage)
        Me.ShowHint(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403) & pcMessage, pCtrl, PLocation)
        If pBFocusCtrl Then pCtrl.Focus()

    End Sub

    Shadows Sub ShowToolTip(ByVal pcMessage As String, ByVal pLocationPt As Point, Optional ByVal pBitImage As Bitmap = Nothing)

        Dim shownImage As Bitmap = If(pBitImage, defaultImage)
        SetImage(shownImage)
        Me.ShowHint(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403) & pcMessage, pLocationPt)

    End Sub

    ''' <summary>
    ''' Shows the hint at the cell's top-left corner, then opens the grid's in-place editor.
    ''' </summary>
    Shadows Sub ShowToolTip(ByVal pcMessage As String, ByVal pGrvView As DevExpress.XtraGrid.Views.Grid.GridView, _
                            ByVal pGrvwRowHandle As Integer, ByVal pGrvwColumn As DevExpress.XtraGrid.Columns.GridColumn, _
                            Optional ByVal pBitImage As Bitmap = Nothing)

        ShowToolTip(pcMessage, GetCellScreenLocation(pGrvView, pGrvwRowHandle, pGrvwColumn), pBitImage)
        pGrvView.ShowEditor()

    End Sub

    Private Sub Controller_BeforeShow(ByVal sender As Object, ByVal e As DevExpress.Utils.ToolTipControllerShowEventArgs) Handles MyBase.BeforeShow

        e.Appearance.Font = Me.ToolTipFont

    End Sub

    ''' <summary>
    ''' Cell bounds are relative to the grid control: a cell at (120, 40) in a control whose origin
    ''' is at screen (300, 200) gives (420, 240).
    ''' </summary>
    Private Function GetCellScreenLocation(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal rowHandle As Integer, ByVal column As DevExpress.XtraGrid.Columns.GridColumn) As Drawing.Point

        Dim viewInfo As GridViewInfo = view.GetViewInfo
        Dim cellBounds As Drawing.Rectangle = viewInfo.GetGridCellInfo(rowHandle, column).Bounds
        Return view.GridControl.PointToScreen(New Drawing.Point(cellBounds.X, cellBounds.Y))

    End Function
#End Region

End Class
