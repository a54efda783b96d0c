' Handles field-level events on the inward form. Name boxes clear their placeholder text when
' entered, and F2 on the out form code opens a lookup that fills the form and client codes. Each
' Validating handler does nothing while mInwardmode is empty, and checks required fields only in
' the cSIR or cASC modes. Validating a field unlocks the next one (in first name, then middle,
' then last) or locks the field just checked. The in document type handler also toggles
' request-type controls by user role and may fill client and branch codes through mSsl and
' mValidation. Option Compare Text makes every string "=" below case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports CCMService.Common
Imports CCMService.Entity.CCTModels
Imports CCMService.Entity
Imports CCMService.Entity.CCMRMSModels
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR
Imports CCMService.Entity.CCMHXModels
Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Empty means no operation is active; every Validating handler returns at once in that state.
    ''' The cSIR and cASC values are the ones that switch on the required-field checks.
    ''' </summary>
    Private mInwardmode As String           ''ADD/EDIT/DELETE/MODIFY

    Private mValidation As clsValidate
    ''' <summary>
    ''' Only read at the branch-code lookup, where the value 1 is required for branch-level users.
    ''' </summary>
    Private mMode As Integer

    Private mSsl As TORVEDOR.clsMasterClientsetting

#Region "Inward Form Events"
    Private Sub ctxtOutBranchCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtOutBranchCode.Validating
        If mInwardmode = "" Then Exit Sub
        ValidateOutBranchCode()
    End Sub

    ''' <summary>
    ''' F2 lookup for the out form code. It is skipped when the out document type's DIC_CODE is 1 or
    ''' when no mode is set.
    ''' </summary>
    Private Sub ctxtOutFormcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtOutFormcode.KeyDown
        Try
            Dim oDicCode As Object = leOutDocumentType.GetColumnValue("DIC_CODE")
            ' The column value becomes a string and is compared with the number 1 under loose
            ' conversion, so " 1 " after Trim matches.
            If oDicCode IsNot Nothing AndAlso oDicCode.ToString.Trim = 1 Then Exit Sub
            If mInwardmode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                Using frmSearch As New frmCommonSearch
                frmSearch.pnAcType = CInt(leOutAccountType.GetColumnValue("ACT_CODE"))
                ' The shared gSearchType is set only while the dialog is open, so the search form
                ' can tell which lookup was asked for. It is cleared straight after.
                gSearchType = "FORMSEARCH"
                Dim result As DialogResult = frmSearch.ShowDialog(Me)
                gSearchType = ""
                If frmSearch.pcSearchRetString <> "" Then
                    ' The result is pipe-separated, form code first and client code second;
                    ' "F10|C20" fills F10 and C20. A result without a pipe throws on aValues(1),
                    ' and ErrorHandler catches it.
                    Dim aValues() As String = Split(frmSearch.pcSearchRetString, "|")
                    ctxtOutFormcode.Text = aValues(0).ToString
                    ctxtOutClientCode.Text = aValues(1).ToString
                End If
                End Using
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the placeholder only when the box still holds it, so a typed name is kept. The out
    ''' boxes clear on both Click and GotFocus.
    ''' </summary>
    Private Sub ctxtOutFirstname_Click(sender As Object, e As EventArgs) Handles ctxtOutFirstname.Click
        Try
            If ctxtOutFirstname.Text.Trim = "First Name" Then
                ctxtOutFirstname.Text = String.Empty
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtInFirstName_GotFocus(sender As Object, e As EventArgs) Handles ctxtInFirstName.GotFocus
        Try
            If ctxtInFirstName.Text.Trim = "First Name" Then ctxtInFirstName.Text = String.Empty
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtInLastName_GotFocus(sender As Object, e As EventArgs) Handles ctxtInLastName.GotFocus
        If ctxtInLastName.Text.Trim = "Last Name" Then ctxtInLastName.Text = String.Empty
    End Sub

    Private Sub ctxtOutLastName_Click(sender As Object, e As EventArgs) Handles ctxtOutLastName.Click
        If ctxtOutLastName.Text.Trim = "Last Name" Then ctxtOutLastName.Text = String.Empty
    End Sub

    Private Sub ctxtOutLastName_GotFocus(sender As Object, e As EventArgs) Handles ctxtOutLastName.GotFocus
        Try
            If ctxtOutLastName.Text.Trim = "Last Name" Then
                ctxtOutLastName.Text = String.Empty
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtInMiddleName_GotFocus(sender As Object, e As EventArgs) Handles ctxtInMiddleName.GotFocus
        Try
            If ctxtInMiddleName.Text.Trim = "Middle Name" Then ctxtInMiddleName.Text = String.Empty
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtOutMiddleName_Click(sender As Object, e As EventArgs) Handles ctxtOutMiddleName.Click
        Try
            If ctxtOutMiddleName.Text.Trim = "Middle Name" Then
                ctxtOutMiddleName.Text = String.Empty
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtOutMiddleName_GotFocus(sender As Object, e As EventArgs) Handles ctxtOutMiddleName.GotFocus
        Try
            If ctxtOutMiddleName.Text.Trim = "Middle Name" Then
                ctxtOutMiddleName.Text = String.Empty
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub leInAccountType_Validating(sender As Object, e As CancelEventArgs) Handles leInAccountType.Validating
        If mInwardmode = "" Then Exit Sub
        ' Refuses an empty account type by showing a message and moving focus back. e.Cancel is
        ' never set, so leaving the form is not blocked.
        If mInwardmode = ModRMS.cSIR Or mInwardmode = ModRMS.cASC Then
            If leInAccountType.Text.ToString.Trim = "" Then

                DevExpress.XtraEditors.XtraMessageBox.Show("Account Type cannot be empty", "Error - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leInAccountType.Focus()
                Exit Sub
            End If


        End If
    End Sub

    Private Sub leOutAccountType_Validating(sender As Object, e As CancelEventArgs) Handles leOutAccountType.Validating
        If mInwardmode = "" Then Exit Sub
        If mInwardmode = ModRMS.cSIR Or mInwardmode = ModRMS.cASC Then
            If leOutAccountType.Text.ToString.Trim = "" Then
                Dim result00 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Account Type cannot be empty", "Error - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leOutAccountType.Focus()
                Exit Sub
            End If
        End If
        ' The out account type is locked once it passes, in any non-empty mode. The empty-value
        ' error path returns before this line, so the box stays editable for a retry.
        leOutAccountType.Enabled = False

    End Sub

    Private Sub leInDocumentType_Validating(sender As Object, e As CancelEventArgs) Handles leInDocumentType.Validating
        If mInwardmode = "" Then Exit Sub
        If mInwardmode = ModRMS.cSIR Or mInwardmode = ModRMS.cASC Then
            If leInDocumentType.Text.ToString.Trim = "" Then
                Dim result01 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Document type", "Error - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leInDocumentType.Focus()
                Exit Sub
            ElseIf leInDocumentType.Text.Trim = "Customer Personal Information" Then
                ' Roles ADMIN and INITR pick a request type in lesslmodreqtype and the label is
                ' renamed to match. Other users get ccboModificationType instead.
                If gUserInfo(16) = "ADMIN" Or gUserInfo(16) = "INITR" Then
                    lesslmodreqtype.Enabled = True
                    LabelControl6.Text = "Request Type"
                Else
                    ccboModificationType.Enabled = True
                End If

            Else
                ' For any other document type the role-specific control is cleared. Non-admin
                ' users still keep ccboModificationType enabled.
                If gUserInfo(16) = "ADMIN" Or gUserInfo(16) = "INITR" Then
                    lesslmodreqtype.Text = ""
                    lesslmodreqtype.Enabled = False
                Else
                    ccboModificationType.Text = ""
                    ccboModificationType.Enabled = True
                End If

            End If
            ' Locks the chosen in document type, so it cannot change after the role-dependent
            ' controls are set.
            leInDocumentType.Enabled = False
            ' Only for cSIR with an ADMIN or INITR user, and only when the in document type's
            ' DIC_CODE is 1.
            If mInwardmode = ModRMS.cSIR AndAlso (gUserInfo(16) = "ADMIN" Or gUserInfo(16) = "INITR") And leInDocumentType.GetColumnValue("DIC_CODE").ToString.Trim = 1 Then

                Dim aFilter As String
                Dim aFilter1 As String = ""
                ' Selector 11 builds the filter. The record it returns goes into both the client
                ' code and the account-specific code, and both boxes are then locked against
                ' editing.
                aFilter = mSsl.getinwardValidation(gCompanyCode, 11, "", "", "", "", gBranchId)
                Dim amult1 As String = mValidation.GetRecord(aFilter, CInt(gBranchId))
                ctxtInClientCode.Text = amult1
                ctxtInClientCode.Enabled = False
                ctxtInAcSpecificCode.Text = amult1
                ctxtInAcSpecificCode.Enabled = False
                ' Branch-level users in mode 1 also get their branch code. Selector 12 keys it on
                ' gUserId, and the branch id 0 is passed to GetRecord.
                If mMode = 1 AndAlso gUserLevel = UserLevel.Branch Then
                    aFilter1 = mSsl.getinwardValidation(gCompanyCode, 12, gUserId, "", "", "", gBranchId)
                    Dim aBranch As String = mValidation.GetRecord(aFilter1, 0)
                    ctxtInBranchCode.Text = aBranch
                End If

            End If
        End If
    End Sub

    Private Sub leOutDocumentType_Validating(sender As Object, e As CancelEventArgs) Handles leOutDocumentType.Validating
        If mInwardmode = "" Then Exit Sub
        If mInwardmode = ModRMS.cSIR Or mInwardmode = ModRMS.cASC Then
            If leOutDocumentType.Text.ToString.Trim = "" Then
                Dim result00 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Document type", "Error - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leOutDocumentType.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ctxtInFirstName_Validating(sender As Object, e As CancelEventArgs) Handles ctxtInFirstName.Validating
        If mInwardmode = "" Then Exit Sub
        If mInwardmode = ModRMS.cSIR Or mInwardmode = ModRMS.cASC Then
            If ctxtInFirstName.Text.ToString.Trim = "" Then
                Dim result00 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Clients First Name Cannot Be Empty", "Error - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtInFirstName.Focus()
                Exit Sub
            End If
        End If
        ctxtInMiddleName.Enabled = True
    End Sub

    Private Sub ctxtOutFirstname_Validating(sender As Object, e As CancelEventArgs) Handles ctxtOutFirstname.Validating
        If mInwardmode = "" Then Exit Sub
        ' Out name checks are skipped entirely for "Account Closure", so those boxes may stay
        ' empty.
        If leOutDocumentType.Text.ToString = "Account Closure" Then
            Exit Sub
        End If
        If mInwardmode = ModRMS.cSIR Or mInwardmode = ModRMS.cASC Then
            If ctxtOutFirstname.Text.ToString.Trim = "" Then
                Dim result00 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Clients First Name Cannot Be Empty", "Error - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtOutFirstname.Focus()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub ctxtInMiddleName_Validating(sender As Object, e As CancelEventArgs) Handles ctxtInMiddleName.Validating
        If mInwardmode = "" Then Exit Sub
        If mInwardmode = ModRMS.cSIR Or mInwardmode = ModRMS.cASC Then
            If ctxtInMiddleName.Text.ToString.Trim = "" Then
                ' An empty middle name becomes "_", so the box always holds text once it is left
                ' in these modes.
                ctxtInMiddleName.Text = "_"

            End If
        End If
        ' Unlocks the last name after the middle name, continuing the first, middle, last order.
        ctxtInLastName.Enabled = True
    End Sub

    Private Sub ctxtOutMiddleName_Validating(sender As Object, e As CancelEventArgs) Handles ctxtOutMiddleName.Validating
        If mInwardmode = "" Then Exit Sub
        If leOutDocumentType.Text.ToString = "Account Closure" Then
            Exit Sub
        End If
        If mInwardmode = ModRMS.cSIR Or mInwardmode = ModRMS.cASC Then
            If ctxtOutMiddleName.Text.ToString.Trim = "" Then
                ' Same "_" filler as the in middle name, but no later box is unlocked here.
                ctxtOutMiddleName.Text = "_"

            End If
        End If
    End Sub

#End Region
End Class
