''' <summary>
''' A control paired with the help text that the screen's field of the same name holds
''' (ClsControlHelperInfo builds these).
''' </summary>
Public Class j(Of TCtrl, TInfo)
    Public ReadOnly ctrl As TCtrl
    Public ReadOnly ctrlInfo As TInfo

    Public Sub New(ByVal pCtrl As TCtrl, ByVal pInfo As TInfo)
        ctrl = pCtrl
        ctrlInfo = pInfo
    End Sub
End Class
