' Handles part of a user-maintenance form: it flips a flag in the focused row of the user grid,
' applies access rights fetched for the logged-in user, reorders the main window's logo controls
' when maximized, and checks the password in certain modes. The session field gates two of these
' handlers. The toggle does nothing while session is empty. The password check runs only for two
' specific session values. Option Compare Text makes these string comparisons ignore case.
Option Compare Text

Imports TORVEDOR
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Partial Public Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    Dim session As String
    Dim forminfo As clsUtility

    Private Sub Repochkuserrole_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Repochkuserrole.CheckStateChanged
        'STARTUP--->1
        Try
            ' An empty session means the form is not in an editing mode, so checkbox changes leave
            ' the row unchanged.
            If session = "" Then
                Exit Sub
            End If
            ' The cell is flipped by comparing it with 0. A value of 0 becomes 1, and any other
            ' value becomes 0. For example, 1 becomes 0 and 2 also becomes 0.
            If grVwUser.GetRowCellValue(grVwUser.FocusedRowHandle, modStrings.GetString(4842815)) = 0 Then
                grVwUser.SetRowCellValue(grVwUser.FocusedRowHandle, modStrings.GetString(4842815), 1)
            Else
                grVwUser.SetRowCellValue(grVwUser.FocusedRowHandle, modStrings.GetString(4842815), 0)
            End If
        Catch ex As Exception

            modCommon.ShowError(ex, Me)

        End Try
    End Sub

    '=================================================
    '=================================================
    'END--->1
    Private Sub frmUser_LoadRights() Handles Me.LoadRights
        'STARTUP--->2
        Try
            Dim dte As DataTable
            Dim cmd As String = ""
            Dim ccp As String = ""
            ' Builds the query text from the current user code and selector 13. forminfo must be
            ' assigned before LoadRights fires; otherwise the call throws and the error is shown.
            cmd = forminfo.getuser(modCommon.UserCode, 13, "", modCommon.ConnectionString)
            dte = modCommon.GetTable(cmd, modCommon.ConnectionString)
            If dte IsNot Nothing Then
                ' Rights are applied only when at least one row comes back. A Nothing or empty
                ' table leaves every control as it was.
                If dte.Rows.Count() > 0 Then
                    modRights.ApplyRights(dte, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            modCommon.ShowError(ex, Me)
        End Try
    End Sub

    '=================================================
    '=================================================
    'END--->2
    Private Sub frmUser_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'STARTUP--->816
        Try
            ' Only the maximized state moves these four main-window controls to the back of their
            ' z-order.
            If WindowState = FormWindowState.Maximized Then
                frmApex.PicApexLogo.SendToBack()
                frmApex.PnlCntrApexlogo.SendToBack()
                frmApex.lblapexMoto.SendToBack()
                frmApex.PnlApexMoto.SendToBack()
            Else
                If WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal Then

                End If
            End If
        Catch ex As Exception

            modCommon.ShowError(ex, Me)
        End Try
    End Sub
    '=================================================
    '=================================================
    'END--->816
    Private Sub ctxtPassword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtPassword.Leave
        If session <> modStrings.GetString(135876) And session <> modStrings.GetString(149407) Then

        End If
    End Sub

    Private Sub ctxtPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtPassword.Validating
        'STARTUP--->817
        Try
            ' Any session value other than these two skips validation entirely.
            If session <> modStrings.GetString(135876) And session <> modStrings.GetString(149407) Then
                Exit Sub
            End If
            Dim validpass As New clsValidate

            If validpass.validatepassword(modCommon.CompanyCode, ctxtPassword.Text.Trim, modStrings.GetString(2134), Nothing) = False Then
                ctxtPassword.Focus()
                ' Setting e.Cancel keeps focus in the password box until validatepassword accepts
                ' the text.
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            modCommon.ShowError(ex, Me)
        End Try
    End Sub
    '=================================================
    '=================================================
    'END--->817

    Private Delegate Sub LoadRightsHandler()
    Private Delegate Sub RefreshHandler()
    Private Delegate Sub SaveHandler()
    Private Delegate Sub DeleteHandler()
    Private Delegate Sub ClearHandler()
    Private Delegate Sub NewHandler()
    Private Delegate Sub EditHandler()
    Private Delegate Sub CancelHandler()
    Private Delegate Sub CloseHandler()

End Class
