' Attaches an empty handler to XrLabel20's BeforePrint event, so printing is never cancelled.
Imports DevExpress.XtraPrinting

Public Class rptInventory

    Private Sub XrLabel20_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrLabel20.BeforePrint

    End Sub
End Class
