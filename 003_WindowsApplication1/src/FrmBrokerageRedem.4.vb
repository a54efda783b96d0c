' Looks up the value typed into lePropJoblPer when it is validated, through mC and
' clsCommon.funcGetDropDown, and copies the first match's LinkCode into cTxtPropJobCode or shows
' the reported error.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class FrmBrokerageRedem
    Inherits DevExpress.XtraEditors.XtraForm

    Private mC As TORVEDOR.clsMasterother

    ''' <summary>
    ''' Blank text skips the lookup, and e.Cancel is never set, so focus can still leave the editor
    ''' when nothing matches.
    ''' </summary>
    Private Sub OtherBrokerageLeader(sender As Object, e As CancelEventArgs) Handles lePropJoblPer.Validating
        Try
            If String.IsNullOrWhiteSpace(lePropJoblPer.Text) Then
                Return
            End If
            Dim strXml = String.Empty
            Dim strError = String.Empty
            strXml = mC.getmBrokerageRedem(CommonApp.mUserId, 7, "", "", "", "", 0, lePropJoblPer.Text, "", CommonApp.strSessionValue)
            Dim dsDropDown As DataTable = New DataTable()
            dsDropDown = clsCommon.funcGetDropDown(strXml, CommonApp.strConnString, CommonApp.strConnType, CommonApp.APM_Id(0), strError, CommonApp.strSessionValue)
            ' The first two characters of strError carry a status, and anything but SV shows the
            ' remaining text and leaves cTxtPropJobCode unchanged.
            If strError.Substring(0, 2) <> "SV" Then
                XtraMessageBox.Show(strError.Substring(2), Text)
                Return
            End If
            If dsDropDown.Rows.Count = 0 Then
                XtraMessageBox.Show("", Text)
                lePropJoblPer.Focus()
                Return
            End If
            ' Only the first returned row is used, and any further rows are ignored.
            cTxtPropJobCode.Text = CStr(dsDropDown.Rows(0)("LinkCode"))
        Catch ex As Exception
            CommonApp.ShowException(ex, Nothing)
        End Try
    End Sub
End Class
