' Collects a rejection reason and a remark for an eKYC rejection. The reason comes from a lookup
' of active 'REKYC' entries in CAM_REASON_MASTER, which is loaded when the lblrejectreason handle
' is created. Save validates both inputs and exposes the combined text through two public fields
' without closing the form.
Option Compare Text
Imports System.Drawing.Printing
Imports CCMService.Entity
Imports CCMService.Entity.DtoModels
Public Class frmEkycrejection
    Public str As String = ""
    Public strformat As String = ""

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        ' `Or` evaluates both sides, and a blank reason or blank remark stops the save with a
        ' prompt.
        If lerejectreason.EditValue = "" Or ctxtRejectiinRemark.Text = "" Then
            ShowMessage("All mantory fields", "Credit Analyst Details", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            Exit Sub
        Else
            ' With reason "Blurred photo" and remark "retake", str becomes "Blurred photo retake"
            ' and strformat becomes "Blurred photo/retake". The reason is trimmed only in
            ' strformat.
            str = lerejectreason.EditValue & " " & ctxtRejectiinRemark.Text
            strformat = lerejectreason.EditValue.ToString().Trim & "/" & ctxtRejectiinRemark.Text
        End If
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub

    Private Sub lerejectreason_HandleCreated(sender As Object, e As EventArgs) Handles lblrejectreason.HandleCreated
        Dim strQuery As String = ""
        Dim selectClause As String = ""
        Try
            ' Guard keeps the query and column setup to a single run. Running it again would add
            ' duplicate columns.
            If lerejectreason.Properties.DataSource Is Nothing Then
                strQuery = "Select * from CAM_REASON_MASTER where ACTIVE=1 and REJECT_SMALL='REKYC'"
                Me.lerejectreason.Properties.DataSource = UIConnectionManage.HOConnection.open_SQL(strQuery, gstrConnectionString, gstrProviderName, gstrDatabaseList(0), selectClause, Nothing).DefaultView
                lerejectreason.Properties.ShowPopupShadow = False
                lerejectreason.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lerejectreason.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lerejectreason.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim CodeColumnIndex = lerejectreason.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("REJECT_CODE", 20, ""))
                Dim NameColumnIndex = lerejectreason.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("REJECT_HEADING", 60, ""))
                lerejectreason.Properties.DisplayMember = "REJECT_HEADING"
                ' Using the heading as the value makes EditValue the readable reason text that
                ' Save concatenates.
                lerejectreason.Properties.ValueMember = "REJECT_HEADING"
                lerejectreason.Properties.Columns("REJECT_CODE").Visible = False
                lerejectreason.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            ' If the query fails, DataSource stays Nothing, so a later handle creation tries the
            ' load again.
            Call SaveLogErrorInTextFile(ex, Nothing)
            ShowMessage("Unable to load reject reasons", "Credit Analyst Details", MessageBoxButtons.OK, MessageBoxIcon.Error, Nothing)
        End Try
    End Sub
End Class
