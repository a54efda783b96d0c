Imports TORVEDOR.adminbackoffice
Imports TORVEDOR.Utility
Imports System.ComponentModel
Imports System.Security.Claims


Partial Public Class UCNomineeRequest
    Inherits UCRequestModuleBase

    Private Sub UCNomineeRequest_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        Finalize()
    End Sub

    Private Sub dteGuarDOB_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles dteGuarDOB.EditValueChanging
        Dim getdata As Double

        ' DateDiff counts month boundaries crossed and ignores the day, so the age here reaches 18
        ' on the first day of the birth month.
        getdata = Math.Floor(DateDiff(DateInterval.Month, CDate(e.NewValue), Now) / 12)

        If getdata < 18 Then
            moCcmTooltip.ShowToolTip(dteGuarDOB, msgerror_birthdate, SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
            ' Cancelling rejects the new date, so the editor keeps its previous value.
            TryCast(e, CancelEventArgs).Cancel = True
        End If
    End Sub

End Class
