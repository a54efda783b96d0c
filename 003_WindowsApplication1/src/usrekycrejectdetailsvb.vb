' Collects a rejection reason from a lookup list and a free-text remark, then hands both to
' loginwindows.ContinueCVDCall.rejectcall. cmbrejectro fills the lookup once from a query built by
' m_clsRekycdetails. Option Compare Text makes string comparisons case-insensitive.
Option Compare Text
Imports TORVEDOR
Public Class usrekycrejectdetailsvb
    Inherits DevExpress.XtraEditors.XtraUserControl
    Public m_clsRekycdetails As New TORVEDOR.clsRekycdetails()
    Private Sub cmbrejectro(sender As Object, e As EventArgs)
        Dim sQuery As String = ""
        Dim reject As String = ""
        Try
            ' The lookup is loaded and its columns are added only the first time; running this
            ' again would add the columns twice.
            If lerejectreason.Properties.DataSource Is Nothing Then
                sQuery &= m_clsRekycdetails.getlookupvalues(12, CCMDAO.etaggingvsysuser)
                Me.lerejectreason.Properties.DataSource = CCMBO.Bindcombo(sQuery, CCMDAO.cls_active_username, CCMDAO.cls_active_password, CCMDAO.cls_active_servicename(0), reject, CCMDAO.etaggingvsysuser).DefaultView
                lerejectreason.Properties.ShowPopupShadow = False
                lerejectreason.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lerejectreason.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lerejectreason.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                lerejectreason.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Reason_CD ", 20, "Reason_CD"))
                lerejectreason.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", 60, "Reject Reason"))

                lerejectreason.Properties.DisplayMember = "Description"
                ' Description is both the display and the value, so EditValue holds the reason
                ' text, not its code.
                lerejectreason.Properties.ValueMember = "Description"
                lerejectreason.Properties.Columns("Reason_CD ").Visible = False
                lerejectreason.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            CCMDAO.WriteLogAzure(ex, Nothing)
        End Try
    End Sub
    Private Sub btnsave(sender As Object, e As EventArgs) Handles CmdSave.Click
        ' In VB, Nothing = "" is True, so the save is blocked only when there is neither a reason
        ' nor a remark.
        If lerejectreason.EditValue = "" And ctxtRejectiinRemark.Text = "" Then
            Dim ds As DialogResult = CCMDAO.ShowMessage("Select Or enter Remark For Rejaction", "Rejact call", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
        Else
            Dim Rejactcallm As String = ""
            Dim rejectunder As String = ""
            ' For example, reason "Blurred" and remark "retake" give "Blurred , retake" here and
            ' "Blurred:retake" on the next line.
            Rejactcallm = lerejectreason.EditValue & " , " & ctxtRejectiinRemark.Text
            rejectunder = Convert.ToString(lerejectreason.EditValue).Trim() + ":" + ctxtRejectiinRemark.Text

            loginwindows.ContinueCVDCall.rejectcall(Rejactcallm, rejectunder)

        End If

    End Sub
    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Me.Dispose()
    End Sub
End Class
