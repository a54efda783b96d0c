''' <summary>
''' Hooks XrLabel20's BeforePrint event to a handler that takes no action.
''' </summary>
Public Class rptInventory

    Private Sub XrLabel20_BeforePrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrLabel20.BeforePrint

    End Sub
End Class
