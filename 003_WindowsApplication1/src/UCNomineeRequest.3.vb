Imports TORVEDOR.adminbackoffice
Imports TORVEDOR.Utility
Imports System.ComponentModel
Imports System.Security.Claims


Partial Public Class UCNomineeRequest
    Inherits UCRequestModuleBase

    Private Sub UCNomineeRequest_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        If Not Me.RecreatingHandle Then Finalize()
    End Sub

    Private Sub dteGuarDOB_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles dteGuarDOB.EditValueChanging
        Dim getdata As Double

        ' DateDiff counts year boundaries crossed and ignores the day, so one year is taken off
        ' when this year's birthday has not yet been reached.
        getdata = DateDiff(DateInterval.Year, CDate(e.NewValue), Now)
        If CDate(e.NewValue).AddYears(CInt(getdata)) > Now Then getdata -= 1

        If getdata < 18 Then
            moCcmTooltip.ShowToolTip(dteGuarDOB, msgerror_birthdate, SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, False)
            ' Cancelling rejects the new date, so the editor keeps its previous value.
            TryCast(e, CancelEventArgs).Cancel = True
        End If
    End Sub

End Class
