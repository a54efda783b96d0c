' Checks the profile form's three credential groups when ProfileSaveClick is raised, and marks the
' profile saved only when every fully filled group passes CredentialModule.IsLDCredentialsValid.
' The three groups are LD, CDSL and NSDL, each with a username, password and connection string.
' They are handled in the fixed order LD, CDSL, NSDL. The first blank-field mix or rejected
' credential shows a warning and returns, so later groups are not looked at in that click. The
' result is shared through the form's IsSave and flagClick_Save members and the three CommonModule
' username backup values, which get "-" for a validated group and "NA" for a skipped one. Option
' Compare Text makes every = and <> string test in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmProfileSetting
    Inherits XtraForm

    ''' <summary>
    ''' Runs as a chain of early returns. It checks that something was entered, then the display
    ''' slab, then each group in turn, and finally maps the three group flags to IsSave and the
    ''' backup markers. The returns taken on partial input or rejected credentials do not assign
    ''' IsSave, so it keeps whatever value it held before this click.
    ''' </summary>
    Private Sub btnProfileSave_Click() Handles Me.ProfileSaveClick
        Dim loginDtls As CCMService.Entity.LoginDetails = Nothing
        ' Each group flag becomes True only when all three of that group's boxes were filled and
        ' the validator returned "200". A fully blank group leaves its flag False.
        Dim CDSL_Cred As Boolean = False
        Dim LD_Cred As Boolean = False
        Dim NSDL_Cred As Boolean = False
        Dim failureMsgNSDL_CDSL As String = String.Empty
        Dim outputResponse As String = ""
        ' Receives the status from each IsLDCredentialsValid call and is reused by all three
        ' groups. Each group tests it right after its own call, so an earlier group's status is
        ' never read by a later group.
        Dim isvalid As String = ""
        Try

            ' Boxes are trimmed first, so whitespace-only input counts as blank. Only the case
            ' where all nine boxes are blank is rejected here. VB's And does not short-circuit, so
            ' every Trim runs.
            If (Me.ctxtLdUsername.Text.Trim() = "" And Me.ctxtLDPassword.Text.Trim() = "" And Me.ctxtLDConnectionString.Text.Trim() = "" And Me.ctxtCDSLUsername.Text.Trim() = "" And Me.ctxtCDSLPassword.Text.Trim() = "" And Me.ctxtCDSLConnectionString.Text.Trim() = "" And Me.ctxtNSDLUserName.Text.Trim() = "" And Me.ctxtNSDLPassword.Text.Trim() = "" And Me.ctxtNSDLConnectionString.Text.Trim() = "") Then
                Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide at least one type of credential for the CCM application to login specifically either LD or CDSL or NSDL", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                ' Only this path and the display-slab path clear IsSave explicitly before
                ' returning.
                IsSave = False
                Me.ctxtLdUsername.Focus()
                Return
            Else
                ' Only emptiness is tested here. The slab text is not parsed or range-checked, and
                ' this test runs before any credential is sent to the validator.
                If (Me.ctxtDisplaySlab.Text.Trim() = "") Then
                    Dim dlgRes As DialogResult = XtraMessageBox.Show("Please enter valid Display Slab", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                    IsSave = False
                    Me.ctxtDisplaySlab.Focus()
                    Return
                End If


                ' A group is validated only when all three of its boxes are non-blank. The fifth
                ' argument names the group: blank for LD, and "CDSL" or "NSDL" in the later
                ' blocks.
                If (Me.ctxtLdUsername.Text.Trim() <> "" And Me.ctxtLDPassword.Text.Trim() <> "" And Me.ctxtLDConnectionString.Text.Trim() <> "") Then

                    outputResponse = CredentialModule.IsLDCredentialsValid(Me.ctxtLdUsername.Text.Trim(), Me.ctxtLDPassword.Text.Trim(), Me.ctxtLDConnectionString.Text.Trim(), isvalid, "")
                    ' Status "200" means accepted. Any other status is shown with its first three
                    ' characters removed, so a status of "401Invalid login" would display "Invalid
                    ' login". A status shorter than three characters makes Substring throw, which
                    ' ends in the Catch with only a log entry.
                    If (isvalid = "200") Then
                        LD_Cred = True
                    Else

                        LD_Cred = False
                        XtraMessageBox.Show(isvalid.Substring(3), MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        ' A rejected LD login stops the whole save, so CDSL and NSDL are not
                        ' checked in this click even if they are filled.
                        Return
                    End If
                ElseIf (Me.ctxtLdUsername.Text.Trim() = "" Or Me.ctxtLDPassword.Text.Trim() = "" Or Me.ctxtLDConnectionString.Text.Trim() = "") Then

                    ' Reached whenever the full-set test failed, meaning at least one LD box is
                    ' blank. Six of the seven blank patterns below get a message naming the
                    ' missing parts. All three blank matches none of them, so LD is skipped with
                    ' its flag False and control moves on to CDSL.
                    LD_Cred = False
                    ' Each test below names the exact blank pattern, so only one branch can match.
                    If (Me.ctxtLdUsername.Text.Trim() <> "" And Me.ctxtLDPassword.Text.Trim() = "" And Me.ctxtLDConnectionString.Text.Trim() <> "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide LD Password", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "LD"
                        Me.ctxtLDPassword.Focus()
                        Return
                    ElseIf (Me.ctxtLdUsername.Text.Trim() <> "" And Me.ctxtLDPassword.Text.Trim() <> "" And Me.ctxtLDConnectionString.Text.Trim() = "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide LD Connection String", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "LD"
                        Me.ctxtLDConnectionString.Focus()
                        Return
                    ElseIf (Me.ctxtLdUsername.Text.Trim() = "" And Me.ctxtLDPassword.Text.Trim() <> "" And Me.ctxtLDConnectionString.Text.Trim() <> "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide LD Username", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "LD"
                        Me.ctxtLdUsername.Focus()
                        Return
                    ElseIf (Me.ctxtLdUsername.Text.Trim() = "" And Me.ctxtLDPassword.Text.Trim() = "" And Me.ctxtLDConnectionString.Text.Trim() <> "") Then
                        ' When two boxes are blank, focus goes to the first of them in username,
                        ' password, connection-string order, for example the password box when
                        ' password and connection string are both empty.
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide LD Username and LD Password", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "LD"
                        Me.ctxtLdUsername.Focus()
                        Return
                    ElseIf (Me.ctxtLdUsername.Text.Trim() = "" And Me.ctxtLDPassword.Text.Trim() <> "" And Me.ctxtLDConnectionString.Text.Trim() = "") Then
                        XtraMessageBox.Show("Please provide LD Username and LD Connection String", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "LD"
                        Me.ctxtLdUsername.Focus()
                        Return
                    ElseIf (Me.ctxtLdUsername.Text.Trim() <> "" And Me.ctxtLDPassword.Text.Trim() = "" And Me.ctxtLDConnectionString.Text.Trim() = "") Then
                        XtraMessageBox.Show("Please provide LD Password and LD Connection String", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "LD"
                        Me.ctxtLDPassword.Focus()
                        Return
                    End If
                End If

                ' Same pattern as LD, run only after LD passed or was left fully blank. "CDSL" is
                ' passed as the group argument to the same validator.
                If (Me.ctxtCDSLUsername.Text.Trim() <> "" And Me.ctxtCDSLPassword.Text.Trim() <> "" And Me.ctxtCDSLConnectionString.Text.Trim() <> "") Then

                    outputResponse = CredentialModule.IsLDCredentialsValid(Me.ctxtCDSLUsername.Text.Trim(), Me.ctxtCDSLPassword.Text.Trim(), Me.ctxtCDSLConnectionString.Text.Trim(), isvalid, "CDSL")
                    If (isvalid = "200") Then
                        CDSL_Cred = True
                    Else

                        CDSL_Cred = False
                        ' As with LD, the status is shown without its first three characters, and
                        ' the save stops before NSDL is checked.
                        Dim dlgRes As DialogResult = XtraMessageBox.Show(isvalid.Substring(3), MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        Return
                    End If
                ElseIf (Me.ctxtCDSLUsername.Text.Trim() = "" Or Me.ctxtCDSLPassword.Text.Trim() = "" Or Me.ctxtCDSLConnectionString.Text.Trim() = "") Then
                    ' As with LD, an all-blank CDSL group matches none of the branches below and
                    ' falls through with CDSL_Cred False.
                    CDSL_Cred = False
                    If (Me.ctxtCDSLUsername.Text.Trim() <> "" And Me.ctxtCDSLPassword.Text.Trim() = "" And Me.ctxtCDSLConnectionString.Text.Trim() <> "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide CDSL Password", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "CDSL"
                        Me.ctxtCDSLPassword.Focus()
                        Return
                    ElseIf (Me.ctxtCDSLUsername.Text.Trim() <> "" And Me.ctxtCDSLPassword.Text.Trim() <> "" And Me.ctxtCDSLConnectionString.Text.Trim() = "") Then
                        XtraMessageBox.Show("Please provide CDSL Connection String", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "CDSL"
                        Me.ctxtCDSLConnectionString.Focus()
                        Return
                    ElseIf (Me.ctxtCDSLUsername.Text.Trim() = "" And Me.ctxtCDSLPassword.Text.Trim() <> "" And Me.ctxtCDSLConnectionString.Text.Trim() <> "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide CDSL Username", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "CDSL"
                        Me.ctxtCDSLUsername.Focus()
                        Return
                    ElseIf (Me.ctxtCDSLUsername.Text.Trim() = "" And Me.ctxtCDSLPassword.Text.Trim() = "" And Me.ctxtCDSLConnectionString.Text.Trim() <> "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide CDSL Username and CDSL Password", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "CDSL"
                        Me.ctxtCDSLUsername.Focus()
                        Return
                    ElseIf (Me.ctxtCDSLUsername.Text.Trim() = "" And Me.ctxtCDSLPassword.Text.Trim() <> "" And Me.ctxtCDSLConnectionString.Text.Trim() = "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide CDSL Username and CDSL Connection String", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "CDSL"
                        Me.ctxtCDSLUsername.Focus()
                        Return
                    ElseIf (Me.ctxtCDSLUsername.Text.Trim() <> "" And Me.ctxtCDSLPassword.Text.Trim() = "" And Me.ctxtCDSLConnectionString.Text.Trim() = "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide CDSL Password and CDSL Connection String", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "CDSL"
                        Me.ctxtCDSLPassword.Focus()
                        Return
                    End If
                End If

                ' Same pattern again for NSDL, reached only when LD and CDSL are each either
                ' validated or fully blank.
                If (Me.ctxtNSDLUserName.Text.Trim() <> "" And Me.ctxtNSDLPassword.Text.Trim() <> "" And Me.ctxtNSDLConnectionString.Text.Trim() <> "") Then
                    outputResponse = CredentialModule.IsLDCredentialsValid(Me.ctxtNSDLUserName.Text.Trim(), Me.ctxtNSDLPassword.Text.Trim(), Me.ctxtNSDLConnectionString.Text.Trim(), isvalid, "NSDL")
                    If (isvalid = "200") Then
                        NSDL_Cred = True
                    Else

                        NSDL_Cred = False
                        XtraMessageBox.Show(isvalid.Substring(3), MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        Return
                    End If
                ElseIf (Me.ctxtNSDLUserName.Text.Trim() = "" Or Me.ctxtNSDLPassword.Text.Trim() = "" Or Me.ctxtNSDLConnectionString.Text.Trim() = "") Then
                    ' An all-blank NSDL group falls through silently, leaving NSDL_Cred False.
                    NSDL_Cred = False
                    If (Me.ctxtNSDLUserName.Text.Trim() <> "" And Me.ctxtNSDLPassword.Text.Trim() = "" And Me.ctxtNSDLConnectionString.Text.Trim() <> "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide NSDL Password", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "NSDL"
                        Me.ctxtNSDLPassword.Focus()
                        Return
                    ElseIf (Me.ctxtNSDLUserName.Text.Trim() <> "" And Me.ctxtNSDLPassword.Text.Trim() <> "" And Me.ctxtNSDLConnectionString.Text.Trim() = "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide NSDL Connection String", MsgBoxHeading.mbhMSGBOX_HEAD_WARNING + Me.Text, MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "NSDL"
                        Me.ctxtNSDLConnectionString.Focus()
                        Return
                    ElseIf (Me.ctxtNSDLUserName.Text.Trim() = "" And Me.ctxtNSDLPassword.Text.Trim() <> "" And Me.ctxtNSDLConnectionString.Text.Trim() <> "") Then
                        ' Several NSDL messages here use the plain caption "Warning" instead of
                        ' the form-prefixed heading used in the other groups.
                        XtraMessageBox.Show("Please provide NSDL Username", "Warning", MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "NSDL"
                        Me.ctxtNSDLUserName.Focus()
                        Return
                    ElseIf (Me.ctxtNSDLUserName.Text.Trim() = "" And Me.ctxtNSDLPassword.Text.Trim() = "" And Me.ctxtNSDLConnectionString.Text.Trim() <> "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide NSDL Username and NSDL Password", "Warning", MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "NSDL"
                        Me.ctxtNSDLUserName.Focus()
                        Return
                    ElseIf (Me.ctxtNSDLUserName.Text.Trim() = "" And Me.ctxtNSDLPassword.Text.Trim() <> "" And Me.ctxtNSDLConnectionString.Text.Trim() = "") Then
                        Dim dlgRes As DialogResult = XtraMessageBox.Show("Please provide NSDL Username and NSDL Connection String", "Warning", MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "NSDL"
                        Me.ctxtNSDLUserName.Focus()
                        Return
                    ElseIf (Me.ctxtNSDLUserName.Text.Trim() <> "" And Me.ctxtNSDLPassword.Text.Trim() = "" And Me.ctxtNSDLConnectionString.Text.Trim() = "") Then
                        XtraMessageBox.Show("Please provide NSDL Password and NSDL Connection String", "Warning", MessageBoxButtons.OK)
                        failureMsgNSDL_CDSL = "NSDL"
                        Me.ctxtNSDLPassword.Focus()
                        Return
                    End If
                End If

            End If

            ' The eight branches cover every True/False mix of the three flags, so exactly one
            ' runs. Each validated group's backup marker becomes "-" and each skipped group's
            ' becomes "NA". For example, with LD and NSDL validated and CDSL blank, the Cdsl
            ' marker becomes "NA", the Nsdl and Ld markers become "-", and IsSave is True.
            If (CDSL_Cred = True And NSDL_Cred = True And LD_Cred = True) Then
                Me.IsSave = True
                CommonModule.CdslUsername_Backup = "-"
                CommonModule.LdUsername_Backup = "-"
                CommonModule.NsdlUsername_Backup = "-"

            ElseIf (CDSL_Cred = True And NSDL_Cred = False And LD_Cred = False) Then
                Me.IsSave = True
                CommonModule.CdslUsername_Backup = "-"
                CommonModule.NsdlUsername_Backup = "NA"
                CommonModule.LdUsername_Backup = "NA"

            ElseIf (CDSL_Cred = False And NSDL_Cred = True And LD_Cred = False) Then
                Me.IsSave = True
                CommonModule.NsdlUsername_Backup = "-"
                CommonModule.LdUsername_Backup = "NA"
                CommonModule.CdslUsername_Backup = "NA"

            ElseIf (CDSL_Cred = False And NSDL_Cred = False And LD_Cred = True) Then
                Me.IsSave = True
                CommonModule.CdslUsername_Backup = "NA"
                CommonModule.NsdlUsername_Backup = "NA"
                CommonModule.LdUsername_Backup = "-"

            ElseIf (CDSL_Cred = False And NSDL_Cred = True And LD_Cred = True) Then
                Me.IsSave = True
                CommonModule.CdslUsername_Backup = "NA"
                CommonModule.NsdlUsername_Backup = "-"
                CommonModule.LdUsername_Backup = "-"

            ElseIf (CDSL_Cred = True And NSDL_Cred = False And LD_Cred = True) Then
                Me.IsSave = True
                CommonModule.CdslUsername_Backup = "-"
                CommonModule.NsdlUsername_Backup = "NA"
                CommonModule.LdUsername_Backup = "-"
            ElseIf (CDSL_Cred = False And NSDL_Cred = False And LD_Cred = False) Then
                ' Only the all-False mix leaves IsSave False in this table. Every other mix has at
                ' least one validated group and saves.
                Me.IsSave = False
                CommonModule.CdslUsername_Backup = "NA"
                CommonModule.NsdlUsername_Backup = "NA"
                CommonModule.LdUsername_Backup = "NA"
            ElseIf (CDSL_Cred = True And NSDL_Cred = True And LD_Cred = False) Then
                Me.IsSave = True
                CommonModule.CdslUsername_Backup = "-"
                CommonModule.NsdlUsername_Backup = "-"
                CommonModule.LdUsername_Backup = "NA"
            End If

            ' The table above always assigns IsSave, so this test reflects the current click
            ' rather than an earlier one.
            If (Me.IsSave = True) Then
                XtraMessageBox.Show("Profile  have been saved successfully...!", "Save Profile Details", MessageBoxButtons.OK)
                ' Set True on a successful save and never reset in this method.
                Me.flagClick_Save = True
                ' Locks the usernames, passwords, display slab and checker count after a save. The
                ' three connection-string boxes are not disabled here.
                Me.ctxtLdUsername.Enabled = False
                Me.ctxtLDPassword.Enabled = False
                Me.ctxtCDSLUsername.Enabled = False
                Me.ctxtCDSLPassword.Enabled = False
                Me.ctxtNSDLUserName.Enabled = False
                Me.ctxtNSDLPassword.Enabled = False
                Me.ctxtDisplaySlab.Enabled = False
                Me.ntxtNoofCheckers.Enabled = False

            End If
        Catch ex As Exception
            ' Any exception is logged together with the form and then swallowed, including one
            ' thrown by the validator or by Substring. The user sees no message, and IsSave keeps
            ' its earlier value unless the flag table had already run.
            CommonModule.WriteLog(ex, Me)
        End Try
    End Sub


End Class
