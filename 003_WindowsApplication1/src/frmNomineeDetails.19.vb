Option Compare Text
Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Chooses which guardian address-3 targets get a copy: 3 fills the cdsl field, 5 fills the
    ''' nsdl field, 6 or 7 fill both, and any other value copies nothing.
    ''' </summary>
    Dim choption As Integer
    ''' <summary>
    ''' When empty, masking, address copying and lookup refresh are skipped; "LDCITY" moves focus
    ''' from state to city.
    ''' </summary>
    Dim strNommode As String
    Dim clsMasterLookup As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' One handler is shared by every nominee and guardian ID editor, so a change here applies to
    ''' all fifteen fields.
    ''' </summary>
    Private Sub ctxtnomuid_Validated(sender As Object, e As EventArgs) Handles ctxtcdsl3rdnomguruid.Validated, ctxtcdsl2ndnomguruid.Validated, ctxtcdslnomguruid.Validated, ctxtcdslnomineeuid.Validated, ctxtcdsl2ndnomuid.Validated, ctxtcdsl3rdnomuid.Validated, ctxtldnomuid.Validated, ctxtnsdl1stnomaadhaarid.Validated, ctxtnsdl2ndnomaadhaarid.Validated, ctxtldguruid.Validated, ctxtnsdl3rdnomaadhaarid.Validated, ctxtldshguaruid.Validated, ctxtldshnomuid.Validated, ctxtldthguaruid.Validated, ctxtldthnomuid.Validated
        If sender.Text.Trim = "" Then Exit Sub
        Dim intPos As Integer = InStr(sender.Text, "", CompareMethod.Text)
        If intPos > 0 Then
            Dim dlgInvalid = XtraMessageBox.Show("", "")
            sender.Focus()
        ElseIf sender.Text <> "" And sender.Text.Trim.ToString.Length < 12 Then
            Dim dlgLength = XtraMessageBox.Show("", "")
            sender.Focus()
        Else
            If strNommode = "" Then Exit Sub
            If sender.Text = "" Then Exit Sub
            If sender.EditValue.IndexOf("") < 0 Then
                ' The unmasked ID is stored in Properties.Tag before EditValue is overwritten, so
                ' the real value can still be read after masking.
                sender.Properties.Tag = sender.EditValue
                sender.EditValue = MaskValue("", sender.Properties.Tag)
            End If
        End If
    End Sub

    Private Sub ctxtldguardianaddr3_Validated(sender As Object, e As EventArgs) Handles ctxtldguardianaddr3.Validated
        Try
            If strNommode = "" Then Exit Sub
            If sender.Text.Trim <> "" Then
                If ctxtldguardianaddr2.Text.Trim = "" Then
                    Dim dlg = XtraMessageBox.Show("Enter guardian Address1", "Validatation")
                    ctxtldguardianaddr2.Text = sender.Text
                    sender.Text = ""
                    ctxtldguardianaddr2.Focus()
                End If
            End If
            Select Case choption
                Case 3
                    ctxtcdslnmguardianaddress3.Text = ctxtldguardianaddr3.Text
                Case 5
                    ctxtnsdlnmguardianaddress3.Text = ctxtldguardianaddr3.Text
                Case 6, 7
                    ctxtcdslnmguardianaddress3.Text = ctxtldguardianaddr3.Text
                    ctxtnsdlnmguardianaddress3.Text = ctxtldguardianaddr3.Text
            End Select
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldguardiancountry_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldguardiancountry.Validating
        If strNommode = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        ' Reloads the state list, which is keyed on this field's text.
        leldguardianstate_HandleCreated(sender, e)
        ' Under Option Compare Text, "india" also matches here.
        If sender.Text.Trim = "INDIA" Then
            If leldguardianstate.Text.ToString.Trim = "" Then
                leldguardianstate.EditValue = ""
                leldguardianstate.Text = ""
            End If
            If ctxtldguardiancity.Text.ToString.Trim = "" Then ctxtldguardiancity.Text = ""
        End If
        leldguardianstate.Focus()
    End Sub

    Private Sub leldguardianstate_HandleCreated(sender As Object, e As EventArgs) Handles leldguardianstate.HandleCreated
        Dim clslkp As String = ""
        Dim strku As String = ""
        Try
            Dim clstxt As DevExpress.XtraEditors.LookUpEdit
            clstxt = leldguardianstate
            ' DataSource is cleared first, so the check that follows always passes and the list is
            ' requeried on every call.
            clstxt.Properties.DataSource = Nothing
            If clstxt.Properties.DataSource Is Nothing Then
                clslkp = clsMasterLookup.getStateLookup(gintCompanyId, 3, ctxtldguardiancountry.Text, gstrDatabase)
                Dim clsdt = getDataTableNet(clslkp, gstrDatabase)
                clstxt.Properties.DataSource = clsdt.DefaultView
                clstxt.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                clstxt.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                clstxt.Properties.ShowPopupShadow = False

                ' The State column is added only once, so repeated rebuilds don't duplicate it.
                If clstxt.Properties.Columns.Count = 0 Then clstxt.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("State", 20, "State"))
                clstxt.Properties.DisplayMember = "State"
                clstxt.Properties.ValueMember = "State"
            End If
            clstxt = Nothing
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub leldguardianstate_Validating(sender As Object, e As CancelEventArgs) Handles leldguardianstate.Validating
        If strNommode = "" Then Exit Sub
        If sender.Text = "" Then Exit Sub
        If leldguardianstate.Properties.DataSource Is Nothing Then Exit Sub
        ' Focus moves on only when a state list has been loaded and text was chosen.
        If strNommode = "LDCITY" Then ctxtldguardiancity.Focus()
    End Sub
End Class
