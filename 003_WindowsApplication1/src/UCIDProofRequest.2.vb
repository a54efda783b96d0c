' A user control that, when LoadDocument is True, fills the leIdDocProof lookup with proof codes
' and descriptions from tblccmkraidproof. It also rejects date edits that break the order of
' dates: an issue date after today, or an expiry date before the issue date, each with a tooltip.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class UCIDProofRequest

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()


    End Sub

    Private Sub OnInitialise()
        ' The lookup gets a data source only when LoadDocument is True.
        If LoadDocument = False Then
        Else
            Call LoadAddressProof()
        End If
    End Sub

    Private Sub LoadAddressProof()
        Dim strQuery As String
        Dim dtRecord As DataTable

        ' Rows come sorted by description.
        strQuery = " select a.cidproofcode as ""ProofCode"", " & _
                   "        a.cidproofdesc as ""ProofDesc"" " & _
                   "  from tblccmkraidproof a " & _
                   "order by a.cidproofdesc"
        dtRecord = GetDataTable(strQuery)
        leIdDocProof.Properties.DataSource = dtRecord
        dtRecord.Dispose()
    End Sub

    Private Sub dteDateofIssue_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles dteDateofIssue.EditValueChanging
        ' Cancelling keeps the editor's previous value, so a date one day after today is refused
        ' while today itself is accepted.
        If e.NewValue > Today Then
            moCcmTooltip.ShowToolTip(dteDateofIssue, "Date of Issue cannot be greater than today.", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

    Private Sub dteDateofExpiry_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles dteDateofExpiry.EditValueChanging
        ' The Nothing and DBNull checks let the expiry be cleared, and an expiry equal to the
        ' issue date passes because only a strictly earlier date is refused.
        If e.NewValue IsNot Nothing AndAlso Not IsDBNull(e.NewValue) AndAlso e.NewValue < dteDateofIssue.EditValue Then
            moCcmTooltip.ShowToolTip(dteDateofExpiry, "Date of Expiry cannot be less than Date of Issue.", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub
End Class
