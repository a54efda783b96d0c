' The menu handlers that open a depository screen name CCMDPBase's DpDetail (their files import CCMDPBase), but the
' program's own request class DPDetail, in the project's namespace, hides it there. Inside frmMenu this name is the
' depository detail those screens take.
Partial Public Class frmMenu
    Private Class DpDetail
        Inherits CCMDPBase.DpDetail
        Public Sub New(ByVal pDpType As CCMDPBase.Depository)
            MyBase.New(pDpType)
        End Sub
        Public Sub New(ByVal pDpType As CCMDPBase.Depository, ByVal pFormText As String)
            MyBase.New(pDpType, pFormText)
        End Sub
    End Class
End Class
