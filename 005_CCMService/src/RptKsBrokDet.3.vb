' Partial DevExpress XtraReport class that attaches empty BeforePrint handlers to grpCash and
' XrLabel16.
Partial Public Class RptKsBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Leaves e.Cancel unset, so this handler does not suppress printing of grpCash.
    ''' </summary>
    Private Sub grpCash_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grpCash.BeforePrint

    End Sub

    Private Sub XrLabel16_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles XrLabel16.BeforePrint

    End Sub
End Class
