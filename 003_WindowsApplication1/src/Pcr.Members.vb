' Names that the PCR screens call and no file holds, each handing on to the program's own.
Partial Public Class frmDalvezoBlockSeries
    ''' <summary>CCMDPBase's depository detail: in this screen's file the program's own request class DPDetail hides it
    ''' (as frmMenu.DpDetail.vb says for the menu).</summary>
    Public Class DpDetail
        Inherits CCMDPBase.DpDetail
        Public Sub New(ByVal pDpType As CCMDPBase.Depository, ByVal pDpForm As Object)
            MyBase.New(pDpType, pDpForm)
        End Sub
    End Class

    ''' <summary>The menu item of the screen, which its menu bar (mnuBarAutomate) enables again as the screen closes.</summary>
    Private Property mnuParentFrm As DevExpress.XtraBars.BarButtonItem
        Get
            Return mnuBarAutomate.mnuParentFrm
        End Get
        Set(value As DevExpress.XtraBars.BarButtonItem)
            mnuBarAutomate.mnuParentFrm = value
        End Set
    End Property
End Class
