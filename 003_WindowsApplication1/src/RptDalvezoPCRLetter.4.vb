' Hides the third company-address label and its table row when that label is empty, and copies the
' request-number label's text into a field both before and after the label prints.
Option Compare Text

Partial Public Class RptDalvezoPCRLetter
    Inherits DevExpress.XtraReports.UI.XtraReport

    Dim trequestno As String

    Private Sub xrlblcompanyadd3_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlblcompanyadd3.BeforePrint, XrTableRowAdd3.BeforePrint
        ' Each handled control tests the label's text, so cancelling drops the label and its whole
        ' row together.
        If xrlblcompanyadd3.Text = String.Empty Then e.Cancel = True
    End Sub

    Private Sub xrlblrequestno_AfterPrint(sender As Object, e As EventArgs) Handles xrlblrequestno.AfterPrint
        trequestno = xrlblrequestno.Text
    End Sub

    Private Sub xrlblrequestno_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlblrequestno.BeforePrint
        trequestno = xrlblrequestno.Text
    End Sub

End Class
