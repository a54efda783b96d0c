' Lets the user work with client records through a form that cannot be closed until mbFormClose is
' True and that maps Escape, Ctrl shortcuts and F1 to its actions. Loading pins the form to the
' top-left corner, sends the menu form's logo controls to the back, fills the account type lookup
' and sets up the verify check editor. The Refresh, Save and Excel buttons start disabled. Option
' Compare Text makes string comparisons here, such as the company code check, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity

Partial Public Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property Form_Purpose As FormPurpose

    Private Sub frmClientUnverify_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Any close attempt, including from the user, is cancelled while the flag is False.
        If mbFormClose = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub frmClientUnverify_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try
            If e.KeyCode = Keys.Escape Then
                Clearform()
            ElseIf e.Control Then
                ' Each shortcut is matched on its letter key, so Ctrl+R refreshes,
                ' Ctrl+S saves, Ctrl+E exports and Ctrl+X exits.
                If e.KeyCode = Keys.R Then
                    cmdRefresh.PerformClick()
                ElseIf e.KeyCode = Keys.S Then
                    cmdSave.PerformClick()
                ElseIf e.KeyCode = Keys.E Then
                    cmdExcel.PerformClick()
                ElseIf e.KeyCode = Keys.X Then
                    cmdExit.PerformClick()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens the compiled help file in the application folder at a fixed topic ID.
                Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "2907")
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub frmClientUnverify_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        With frmMenu
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .PnlApexMoto.SendToBack()
            .lblapexMoto.SendToBack()
        End With


        ' Space, rather than the default key, closes the open lookup dropdown.
        leAcctType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Call FillComboBox()

        With RepositoryVerify
            ' Checked stores 1 and unchecked stores 0, and a null value shows as grayed with the
            ' text "0".
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = StyleIndeterminate.Grayed
            .NullText = CStr(0D)
        End With

        cmdRefresh.Enabled = False
        cmdSave.Enabled = False
        cmdExcel.Enabled = False


        ' For this one company code, the client code column is relabelled.
        If gCompanyinfo(16) = "0028" Then
            grVwUnVerifyClient.Columns("CCLIENTCODE").Caption = "Form Code"
        End If
    End Sub

    Private Sub FillComboBox()
        Dim lsCommand As String

        lsCommand = " Select tblAccounttype.cAccountDesc as CACCOUNTDESC, tblAccounttype.nAccounttype as nAccounttype " & _
                    " from tblAccounttype tblAccounttype" & _
                    " Order by tblAccounttype.nAccounttype "


        LD_FillLookUpCombo(leAcctType, lsCommand, gcUserId, gcUserPass, gcDataString(0), Nothing)

    End Sub
End Class
