' A radial menu window that, after normal mouse-up handling, hit-tests the release point and
' raises CenterGlyphClick when it lands on the center glyph.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Ribbon


Public Class CCMRadialMenuWindow
    Inherits DevExpress.XtraBars.Ribbon.RadialMenuWindow
    Public Sub New(ByVal menu As RadialMenu)
        MyBase.New(menu)

    End Sub
    Friend Event CenterGlyphClick()
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)

        Dim module1 As RadialMenuHitInfo = Me.ViewInfo.CalcHitInfo(e.Location)
        If module1.HitTest.Equals(RadialMenuHitTest.CenterGlyph) Then
            RaiseEvent CenterGlyphClick()
        End If

    End Sub
End Class
