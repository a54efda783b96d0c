' Declares the form's private events and handles its closing, where the close can be vetoed and
' user settings are persisted before the form goes away.
Partial Public Class FrmCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Event ValidationActivateEvent As ValidationActivate
    Private Event ValidationDeActivateEvent As ValidationDeActivate
    Private Event LblSizeChanged As LblSizeEvent
    Private Event ClearControlEvents As ClearControls
    Private Event SetControlEditableEvent As SetControlEditable
    Private Event DisplayDataEvent As DisplayData
    Private Event FillMaxValuesEvent As FillMaxValues
    Private Event RefreshGridEvent As RefreshGrid

    Private Property IsExiting As Boolean

    Private Sub FrmCustodianMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If NoErrorAtFinal = False Then
                e.Cancel = True
            End If
            ' Runs even when the close was cancelled above, so settings are saved on every close
            ' attempt.
            SharedModule.SaveUserSettings()
        Catch ex As Exception
            ' Reports the exception against this form instead of letting it escape the event;
            ' e.Cancel keeps its value, so a failed save alone does not stop the close.
            SharedModule.ErrorMessagingRoutine(ex, Me)

        End Try
    End Sub

End Class
