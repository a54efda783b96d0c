''' <summary>
''' After the report prints, it refreshes the transaction form's status using that form's current
''' client number and selected application.
''' </summary>
Public Class RptElmevexWelcomeSub

    Private Sub RptElmevexWelcomeSub_BeforePrint(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lblBdealercode.BeforePrint

    End Sub

    Private Sub RptElmevexWelcomeSub_AfterPrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.AfterPrint
        frmTransact.FillStatus(frmTransact.txtClientNo.Text, frmTransact.cmbApp.Text)
    End Sub
End Class
