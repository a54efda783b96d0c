Option Compare Text

' What the global modification's pieces (frmLDGlobalmodification.N.2) call and no piece holds, written from their
' callers and handing on to this program's own.
Partial Public Class frmLDGlobalmodification
    ' The load (.2.2) disables the title bar's close button; LDcommonFunctions does it (moLdcommFunc, .12).
    Private Sub LD_DisableCloseButton(ByVal hwnd As IntPtr)
        moLdcommFunc.LD_DisableCloseButton(hwnd)
    End Sub
End Class
