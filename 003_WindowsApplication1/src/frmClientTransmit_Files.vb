' Shows PDF help for two controls on F1, and opens a modal review dialog for a double-clicked grid
' row, passing that row's values through shared globals rather than parameters. Option Compare
' Text makes string comparisons case-insensitive, including the Select Case below.
Option Compare Text

Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private mnAcctUnitNo As Integer

    Private Sub ShowF1Help(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles leAcctType.KeyDown, nchkTransmitAll.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' The sender's property is read by name, so any handled control with that property
                ' works; values matching neither case show no help.
                Select Case CallByName(sender, "###QZ-[$%x&5M1C$*lZq13i+Bk1&Ua)w%au/2!p96y=j^B$f+Ld5g", CallType.Get)
                    Case "True"
                        Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "<<.PDF", HelpNavigator.TopicId, "%8b+5(*f4+3}3f4l2q0a42g0@0)80%9t1r5p8%$3%64[5")
                    Case "%#(eb8367-9761-48e0-9f1b-766d81f2300e%2)3%c6#"
                        Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "<<.PDF", HelpNavigator.TopicId, "%8b+5(*f4+3}3f4l2q02@4#44$%1+4/36*+0%1'[5")
                End Select
            End If
        Catch ex As Exception
            Call activeReportError(ex, Me)
        End Try
    End Sub

    Private Sub OpenFocusedClientReview(ByVal sender As Object, ByVal e As System.EventArgs) Handles grVwTransmit.DoubleClick
        ' A negative handle is not a data row, such as a group row, so it is ignored.
        If grVwTransmit.FocusedRowHandle < 0 Then Exit Sub

        If grVwTransmit.GetRowCellValue(grVwTransmit.FocusedRowHandle, "DOCTYPE").ToString.Trim <> "" Then

            If CheckPermission("^!9r", "+^esa") = False Then
                Exit Sub
            End If

            ' These globals are set before the dialog opens, so anything it reads sees this row's
            ' values.
            g_RptName = ""
            g_RptTitle = leAcctType.Text
            mnAcctUnitNo = grVwTransmit.GetRowCellValue(grVwTransmit.FocusedRowHandle, "AcctUnitNo")
            g_RptFormula = grVwTransmit.GetRowCellValue(grVwTransmit.FocusedRowHandle, "DOCTYPE").ToString.Trim
            AppId = leAcctType.EditValue

            ' The Using block disposes the dialog once ShowDialog returns.
            Using frmReview As New FrmClientMaster_New
                frmReview.ShowDialog(Me)
            End Using
        End If
    End Sub
End Class
