' Wraps the DevExpress tooltip controller so a caller can show a one-line hint with an icon in
' three ways: beside a control, at a screen point, or over a grid cell. Construction copies the
' default display settings into the base controller and binds an image list that holds one image.
' Each ShowToolTip call replaces that image before the hint is shown. The BeforeShow handler then
' applies ToolTipFont to every hint as it appears.
Imports DevExpress.XtraEditors

Public Class CCMToolTipCtrl
    Inherits DevExpress.Utils.ToolTipController

    Private moImgList As ImageList
    ''' <summary>
    ''' Fallback icon, used whenever a ShowToolTip call passes no bitmap.
    ''' </summary>
    Private moDefaultIcon As Bitmap = SystemIcons.Information.ToBitmap()


    ''' <summary>
    ''' Auto-property initializers run before the constructor body, so SetProperties sees these
    ''' defaults. Later changes to the first three settings are not copied to the base controller,
    ''' but ToolTipFont is read again at every show.
    ''' </summary>
    Public Property Auto_PopupDisplayTime As Integer = 2000
    Public Property Close_OnClick As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.[True]

    Public Property Show_Beak As Boolean = True
    Public Property ToolTipFont As Font = New Font("Bookman Old Style", 7.8F)
    Public Sub New()
        OnInitialise()
    End Sub

    Private Sub OnInitialise()
        Call CreateImageList()
        Call SetProperties()
        Call SetToolTipImage()
    End Sub

    Private Sub CreateImageList()
        moImgList = New ImageList()
        moImgList.Images.Add(SystemIcons.Information.ToBitmap())
        ' Images in this list are scaled to 20 by 20 pixels.
        moImgList.ImageSize = New Drawing.Size(20, 20)
    End Sub

    Private Sub SetProperties()
        Me.AutoPopDelay = Me.Auto_PopupDisplayTime
        Me.CloseOnClick = Me.Close_OnClick
        Me.ShowBeak = Me.Show_Beak
    End Sub

    Private Sub SetToolTipImage()
        Me.ImageList = moImgList
        Me.ImageIndex = 0
    End Sub

    Private Sub SetToolTipIcon(Optional pBitImage As Drawing.Bitmap = Nothing)
        ' Clearing first keeps exactly one image in the list, so index 0 always points at the icon
        ' for the current hint.
        Me.moImgList.Images.Clear()
        Dim poBitmap As Bitmap = If(pBitImage, moDefaultIcon)
        Me.moImgList.Images.Add(poBitmap)
        Me.ImageIndex = 0
    End Sub

    Public Sub ShowToolTip(pCtrl As Object, pcMessage As String,
                           Optional pBitImage As Drawing.Bitmap = Nothing,
                           Optional PLocation As DevExpress.Utils.ToolTipLocation = DevExpress.Utils.ToolTipLocation.LeftBottom,
                           Optional pBFocusCtrl As Boolean = True)
        Dim poBitmap As Bitmap = If(pBitImage, moDefaultIcon)
        Call SetToolTipIcon(poBitmap)
        Me.ShowHint(" " & pcMessage, pCtrl, PLocation)
        ' When pBFocusCtrl is True, pCtrl must be a Control, because TryCast returns Nothing for
        ' anything else and the Focus call then fails.
        If pBFocusCtrl Then TryCast(pCtrl, Control).Focus()
    End Sub

    Public Sub ShowToolTip(pcMessage As String, pLocationPt As Point,
                           Optional pBitImage As Drawing.Bitmap = Nothing)

        Dim pobitmap As Bitmap = If(pBitImage, moDefaultIcon)
        Call SetToolTipIcon(pobitmap)
        Me.ShowHint(" " & pcMessage, pLocationPt)
    End Sub

    Public Sub ShowToolTip(pcMessage As String, pGrvView As DevExpress.XtraGrid.Views.Grid.GridView,
                           pGrvwRowHandle As Integer, pGrvwColumn As DevExpress.XtraGrid.Columns.GridColumn,
                           Optional pBitImage As Drawing.Bitmap = Nothing)
        ' Places the hint at the cell's top-left corner in screen coordinates, then opens the
        ' view's in-place editor.
        Call ShowToolTip(pcMessage, GetPointInGridview(pGrvView, pGrvwRowHandle, pGrvwColumn), pBitImage)
        pGrvView.ShowEditor()
    End Sub

    Private Sub CCMToolTipCtrl_BeforeShow(sender As Object, e As DevExpress.Utils.ToolTipControllerShowEventArgs) Handles Me.BeforeShow
        e.Appearance.Font = ToolTipFont
    End Sub

    Private Function GetPointInGridview(pGrvView As DevExpress.XtraGrid.Views.Grid.GridView,
                                        pGrvwRowHandle As Integer,
                                        pGrvwColumn As DevExpress.XtraGrid.Columns.GridColumn) As Point
        Dim poGrvinfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo
        Dim poRect As Rectangle
        poGrvinfo = pGrvView.GetViewInfo
        ' The cell must currently be laid out in the view for its info and bounds to exist. Bounds
        ' are in the grid control's client coordinates.
        poRect = poGrvinfo.GetGridCellInfo(pGrvwRowHandle, pGrvwColumn).Bounds
        ' For example, a cell at (40, 60) in a grid whose client origin sits at screen (100, 200)
        ' gives the point (140, 260).
        Return pGrvView.GridControl.PointToScreen(New Point(poRect.X, poRect.Y))
    End Function
End Class
