Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Partial Public Class UsrOtherDetails2
    Inherits DevExpress.XtraEditors.XtraUserControl


    Private Sub ctxtldinternettradingclient_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldinternettradingclient.Validating
        ' Blank or whitespace-only text leaves the field without any warning.
        If sender.text.trim = "" Then Exit Sub
        ' Option Compare Text makes these comparisons case-insensitive, so "revocado" also passes
        ' without a warning.
        If ctxtldinternettradingclient.Text.ToString.Trim <> "REVOCADO" And ctxtldinternettradingclient.Text.ToString.Trim <> "SUSPENDIDO" Then
            Dim YY As DialogResult = XtraMessageBox.Show("depuracion de Nombre", "CCM")
            sender.select()
        Else

        End If
    End Sub


End Class
