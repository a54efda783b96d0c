' Shows context help when F1 is pressed in one of four input controls on the batch form. Option
' Compare Text makes the Select Case string matches below ignore letter case.
Option Compare Text

Partial Class frmReInitBatch
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leBatchNo.KeyDown, chkSelectOption.KeyDown, ccboAccountType.KeyDown, leDPID.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' CallByName reads a property of the sender by name at run time. The first matching
            ' Case wins, and with no match no help appears.
            Select Case CallByName(sender, "", CallType.Get)
                Case ""
                    ' Opens the help file under the startup folder at the given topic ID.
                    Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                Case ""
                    Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                Case ""
                    Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
                Case ""
                    Help.ShowHelp(Me, Application.StartupPath & "", HelpNavigator.TopicId, "")
            End Select
        End If
    End Sub
End Class
