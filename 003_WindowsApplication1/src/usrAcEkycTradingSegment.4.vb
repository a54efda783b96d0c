' Shows a layout item's own caption as a tooltip, anchored at its left center, when the mouse
' button is released over that item.
Partial Public Class usrAcEkycTradingSegment
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private ccmToolTip As CCMToolTipCtrl

    Private Sub grcondp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles grcondp.Click

    End Sub

    ''' <summary>
    ''' Requires ccmToolTip to be assigned before this handler runs.
    ''' </summary>
    Private Sub LayoutControlItem23_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles LayoutControlItem23.MouseUp
        ccmToolTip.ShowToolTip(LayoutControlItem23, LayoutControlItem23.Text, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
    End Sub

End Class
