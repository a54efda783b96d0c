' Validates and fills in the nominee and guardian fields of the nominee details form, then mirrors
' some values into other sections. The country handlers fill in a default state and city for INDIA
' and copy the country onward when pintLoadingMode allows it. The nominee birth date is checked on
' Validating and copied onward on Validated. Most handlers return early while pcSourceValue is
' empty, so it must be set before these rules apply. Option Compare Text makes the literal string
' comparisons ignore case.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Picks the target sections: modes 2, 3, 6 and 7 copy countries, and modes 3, 5, 6 and 7 copy
    ''' the nominee birth date.
    ''' </summary>
    Private pintLoadingMode As Integer
    ''' <summary>
    ''' While empty, most handlers do nothing; when it equals gImplementEdit, the state handlers
    ''' move focus to the city box.
    ''' </summary>
    Dim pcSourceValue As String
    Private objLookup As clsMasterLookup

    Private Sub CtxtldthnomcountryValidating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldthnomcountry.Validating
        If pcSourceValue = "" Then Exit Sub
        If Sender.Text = "" Then Exit Sub
        ' Runs the state check with the same event args; the Focus call at the end of this handler
        ' replaces any focus it sets.
        LeldthnomstateValidating(leldthnomstate, e)
        If Sender.Text.Trim = "INDIA" Then
            ' Defaults fill only blank fields, so typed values are kept; "india " also matches
            ' because of Trim and text comparison.
            If leldthnomstate.Text.ToString.Trim = "" Then
                leldthnomstate.EditValue = "MAHARASHTRA"
                leldthnomstate.Text = "MAHARASHTRA"
            End If
            If ctxtldthnomcity.Text.ToString.Trim = "" Then ctxtldthnomcity.Text = "MUMBAI"
        End If
        ' For example, mode 6 copies the country into lecdsl3rdnomcountry as both Text and
        ' EditValue, while mode 5 copies nothing.
        Select Case pintLoadingMode
            Case 2, 3, 6, 7
                lecdsl3rdnomcountry.Text = Sender.Text
                lecdsl3rdnomcountry.EditValue = Sender.Text

        End Select
        leldnomineestate.Focus()
    End Sub

    Private Sub leldthnomstate_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldthnomstate.Validating
        If pcSourceValue = "" Then Exit Sub
        If Sender.Text = "" Then Exit Sub

        ' Without a bound list there is nothing to check against, so the focus move is skipped.
        If leldthnomstate.Properties.DataSource Is Nothing Then Exit Sub
        If pcSourceValue = gImplementEdit Then
            ctxtldthnomcity.Focus()
        End If
    End Sub

    Private Sub CtxtldthguarcountryValidating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldthguarcountry.Validating
        If pcSourceValue = "" Then Exit Sub
        If Sender.Text = "" Then Exit Sub
        LeldthguarstateValidating(leldthguarstate, e)
        If Sender.Text.Trim = "INDIA" Then
            If leldthguarstate.Text.ToString.Trim = "" Then
                leldthguarstate.EditValue = "MAHARASHTRA"
                leldthguarstate.Text = "MAHARASHTRA"
            End If
            If ctxtldthguarcity.Text.ToString.Trim = "" Then ctxtldthguarcity.Text = "MUMBAI"
        End If
        ' Unlike the nominee handler, the focus moves before the mode-based copy.
        leldguardianstate.Focus()
        Select Case pintLoadingMode
            Case 2, 3, 6, 7
                lecdsl3rdnmguarcountry.Text = Sender.Text
                lecdsl3rdnmguarcountry.EditValue = Sender.Text
        End Select

    End Sub

    Private Sub leldthguarstate_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldthguarstate.Validating
        If pcSourceValue = "" Then Exit Sub
        If Sender.Text = "" Then Exit Sub

        If leldthguarstate.Properties.DataSource Is Nothing Then Exit Sub
        If pcSourceValue = gImplementEdit Then
            ctxtldthguarcity.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Validated fires only if Validating did not cancel, so a rejected date is never mirrored;
    ''' modes 6 and 7 write to both sections.
    ''' </summary>
    Private Sub ddpldthnomdob_Validated(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ddpldthnomdob.Validated
        Select Case pintLoadingMode
            Case 3
                ddpcdsl3rdnomdob.Text = ddpldthnomdob.Text
            Case 5
                ddpnsdl3rdminornomdob.Text = ddpldthnomdob.Text
            Case 6, 7
                ddpcdsl3rdnomdob.Text = ddpldthnomdob.Text
                ddpnsdl3rdminornomdob.Text = ddpldthnomdob.Text
        End Select
    End Sub

    Private Sub ddpldthnomdob_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpldthnomdob.Validating
        If pcSourceValue = "" Then Exit Sub
        ' Clearing the date also clears the minor flag, which through CheckedChanged disables
        ' GroupControl1.
        If Sender.Text.Trim = "" Then
            chkldthnomineeminor.Checked = False
        Else
            ' Text equal to this literal skips parsing and the age check.
            If Sender.Text.Trim = "SINGAPORE" Then Exit Sub
            ' CDate raises an exception when the text cannot be read as a date.
            Dim thisdate As Date = CDate(ddpldthnomdob.Text)
            Dim strResult As String = "All"
            ' On failure e.Cancel keeps focus in the date box.
            If Not ValidDOB(thisdate, strResult) Then
                e.Cancel = True
            Else
                ctxtldthnompan.Focus()
            End If
        End If
    End Sub

    Private Sub chkldthnominee_CheckedChanged(sender As Object, e As EventArgs) Handles chkldthnomineeminor.CheckedChanged
        If pcSourceValue = "" Then Exit Sub
        ' The guardian group can be edited only while the nominee is marked minor.
        If chkldthnomineeminor.CheckState = System.Windows.Forms.CheckState.Checked Then
            GroupControl1.Enabled = True
        Else
            GroupControl1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shared by all six prefix boxes; only F2 opens the salutation search, and other keys just
    ''' build the where clause.
    ''' </summary>
    Private Sub Prefix_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtldnomineeprefix.KeyDown, ctxtldguardianprefix.KeyDown, ctxtldshguarprefix.KeyDown, ctxtldshnomprefix.KeyDown, ctxtldthguarprefix.KeyDown, ctxtldthnomprefix.KeyDown
        Dim frmcommonsearch As New frmCommonSearch
        Dim retval() As String
        Dim whereclause As String
        whereclause = objLookup.getFatherspouseflag(gcMaster, 2, Nothing)

        With frmcommonsearch
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.F2
                    pcMasterLookUpType = "salutations"
                    .pcSearchFormCap = "Search Salutations Master"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "Salutationcode,Description"
                    .SearchSQL = whereclause

                    .ShowDialog(Me)
                    ' An empty return means nothing was chosen, so the box is left as it was.
                    If .pcSearchRetString <> "" Then
                        ' The first delimited field, trimmed, goes into whichever prefix box
                        ' raised the key press.
                        retval = Split(frmcommonsearch.pcSearchRetString, gDaimeter)
                        Dim x As String
                        x = retval(0).Trim
                        Sender.Text = x
                    End If
            End Select
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmcommonsearch.Dispose()


    End Sub

End Class
