' Checks two fields on the user menu role form before focus can leave them. The group lookup must
' name an approved group, and the password must pass the shared password check. On failure, each
' handler cancels the Validating event and puts focus back on the control, so the user cannot move
' on until the value is corrected.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm

    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()



    ''' <summary>
    ''' No check is made when mcUact is empty or the group text is blank, so an empty group always
    ''' passes here.
    ''' </summary>
    Private Sub leGroup_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leGroup.Validating
        If mcUact = "" Or sender.text.trim = "" Then
            Exit Sub
        End If

        Dim lcsqlstr As String
        Dim lcapproved As String
        Dim lovalidate As clsvalidate
        lcsqlstr = ""
        lcapproved = ""
        lcsqlstr = ""
        ' Single quotes in the group id are doubled so the value stays inside the SQL string
        ' literal.
        lcsqlstr = lcsqlstr + "select tblutigroup.capproved from tblutigroup where cgroupid= '" & leGroup.Text.Trim.Replace("'", "''") & "' "
        lovalidate = New clsvalidate
        lcapproved = lovalidate.GetRecord(lcsqlstr)
        ' Under Option Compare Text this comparison ignores case, so "y" also counts as approved,
        ' and any other value is rejected.
        If lcapproved <> "Y" Then
            XtraMessageBox.Show("Selected Group Is not approved", Me.Text)
            leGroup.Focus()
            e.Cancel = True
        End If
    End Sub

    Private Sub ctxtPassword_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtPassword.Validating
        If ctxtPassword.Text.Trim = "" Then
            Exit Sub
        End If
        ' When gcusergrpsecurity is "N", the password rule is not enforced at all.
        If gcusergrpsecurity = "N" Then
            Exit Sub
        End If
        'PassWORD VALIDATION 
        Dim oValidate As New clsValidate

        If Not oValidate.validatepassword(ctxtUserID.Text.Trim, ctxtPassword.Text.Trim, "Y", leGroup.Text.Trim) Then
            ctxtPassword.Focus()
            e.Cancel = True
        End If
    End Sub
End Class
