''' <summary>
''' Creating one releases the memory the closed screens left: it collects the garbage and trims the
''' process working set (generalmodule's SetWorkingSet).
''' </summary>
Public Class ClsMemoryRelease
    Public Sub New()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        SetWorkingSet()
    End Sub
End Class
