' Fills an identification-document lookup from COR_REF_CD reference rows when the form is built,
' if LoadDocument is true. InitializeComponent must run first, because SetDataSource writes to the
' lookup editor. Two date editors reject bad edits: an issue date after today, or an expiry date
' before the issue date.
Option Compare Text

Imports CCMService.Common

Public Class UCIDProofRequest

    Public Sub New()
        InitializeComponent()
        Call LoadLookupData()
    End Sub

    Private Sub LoadLookupData()
        If LoadDocument Then
            Call SetDataSource()
        End If
    End Sub

    Private Sub SetDataSource()
        Dim sqlquery As String
        Dim dt As DataTable

        sqlquery = "select ID, NAME, DESCRIPTION from COR_REF_CD where type = 'Identification Document'"

        ' When mcEncyrpt is 1, a random record_key filter from Rnd is added and the whole query is
        ' encrypted before it is sent.
        If mcEncyrpt = 1 Then
            recordKey = Rnd()
            sqlquery &= " and record_key =" & recordKey
            Logger.WriteLog(LogCategory.DebugLevel, "SetDataSource:66 recordKey  :" & sqlquery)
            sqlquery = CommonCryptoEngine.EncryptSql(sqlquery, "<SQL_ENCRYPTION_KEY>")
        End If

        dt = get_datatable(sqlquery, mcEncyrpt)


        leIdDocProof.Properties.DataSource = dt
        dt.Dispose()

    End Sub

    Private Sub dteDateOfIssue_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles dteDateofIssue.EditValueChanging
        ' Cancelling keeps the editor's previous value, and the tooltip says why.
        If e.NewValue > Date.Today Then
            moCcmTooltip.ShowToolTip(dteDateofIssue, "Date of Issue can never be a future date.", System.Drawing.SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If

    End Sub

    Private Sub dteExpiryDate_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles dteDateofExpiry.EditValueChanging
        ' For example, an issue date of 10 March and an expiry of 9 March is rejected, while an
        ' equal date passes.
        If e.NewValue < dteDateofIssue.EditValue Then
            moCcmTooltip.ShowToolTip(dteDateofExpiry, "Date of Expiry cannot be earlier than Date of Issue.", System.Drawing.SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub

End Class
