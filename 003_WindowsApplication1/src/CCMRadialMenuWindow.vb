''' <summary>
''' A radial menu window that, after the base mouse-up handling, hit-tests the release point and
''' raises KeepVisible only when the pointer is released over a menu item.
''' </summary>
Public Class CCMRadialMenuWindow
    Inherits DevExpress.XtraBars.Ribbon.RadialMenuWindow
    Public Sub New(ByVal menu As DevExpress.XtraBars.Ribbon.RadialMenu)
        MyBase.New(menu)
    End Sub

    Friend Event KeepVisible()
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        Dim hitInfo = ViewInfo.CalcHitInfo(e.Location)
        If hitInfo.HitTest.Equals(DevExpress.XtraBars.Ribbon.RadialMenuHitTest.Item) Then
            RaiseEvent KeepVisible()
        End If
    End Sub
End Class
