' Wires BeforePrint handlers for grpCash and XrLabel16 into this partial DevExpress XtraReport
' class, where they run before each element prints.
Partial Public Class RptKsBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private Sub GrpCash_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grpCash.BeforePrint

    End Sub

    Private Sub XrLabel16_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles XrLabel16.BeforePrint

    End Sub
End Class
