' Runs a client-unverify form that cannot be closed unless its close flag is set, and maps Ctrl+R,
' Ctrl+S, Ctrl+E and Ctrl+X to its Refresh, Save, Excel and Exit buttons, with F1 opening help. On
' load it moves to the top-left corner and pushes the calling menu form's logo controls to the
' back. It then fills the account-type lookup from the "pRptSql" procedure, which is encrypted
' first for company type 1. It also sets the grid's check editor to decimal values and disables
' three buttons.
Option Compare Text

Partial Public Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property Form_Purpose As FormPurpose

    ''' <summary>
    ''' While False, FormClosing cancels every close request; its default is False.
    ''' </summary>
    Private mblnCanClose As Boolean

    Private Sub frmClientUnverify_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mblnCanClose = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmClientUnverify_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                escpressed()
                Exit Sub
            Else
                ' F1 is only tested when Ctrl is not held, because it sits in the Else branch of
                ' this test.
                If e.Control Then
                    ' KeyValue is compared with the Keys code, which is the same for upper and
                    ' lower case. For R, that is 82.
                    If e.KeyValue = Keys.R Then
                        ' Select Case 1 always matches Case 1, so the click always runs.
                        Select Case 1
                            Case 1
                                cmdRefresh.PerformClick()
                        End Select
                    ElseIf e.KeyValue = Keys.S Then
                        Select Case 1
                            Case 1
                                cmdSave.PerformClick()
                        End Select
                    ElseIf e.KeyValue = Keys.E Then
                        Select Case 1
                            Case 1
                                cmdExcel.PerformClick()
                        End Select
                    ElseIf e.KeyValue = Keys.X Then
                        Select Case 1
                            Case 1
                                cmdExit.PerformClick()
                        End Select
                    End If
                ElseIf e.KeyCode = Keys.F1 Then
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath + "\MergeClient.chm", HelpNavigator.TopicId, "1005")
                End If
            End If
        Catch ex As Exception
            ' Exceptions from a shortcut's click handler end up here as well.
            Call General_Error_Handler(ex, Me)
        End Try
    End Sub

    Private Sub frmClientUnverify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        Dim CallingForm As frmMenu = AxL3Menu.LForm
        With CallingForm
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .PnlApexMoto.SendToBack()
            .lblapexMoto.SendToBack()
        End With

        leAcctType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

        CollForm()

        ' Checked is stored as decimal 1, and unchecked, grayed and null as 0.
        With Me.RepositoryVerify
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = 0D
        End With

        cmdRefresh.Enabled = False
        cmdSave.Enabled = False
        cmdExcel.Enabled = False

        ' Option Compare Text makes this comparison case-insensitive, so "true" also matches.
        If xPara(16) = "True" Then
            grVwUnVerifyClient.Columns("Unverifyclientcurrent").Caption = "Unverify Client"
        End If

    End Sub

    Private Sub CollForm()
        Dim strSP As String = "pRptSql"

        If CCompanyType = 1 Then
            ' Text after " --" is a SQL line comment, so the procedure run does not change and
            ' only the command text varies. For example, if Rnd returns 0.5, the text becomes
            ' "pRptSql --0.5".
            gstrRndKey = Rnd()
            strSP = strSP + " --" + gstrRndKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL: " + strSP)
            ' The plain text is logged before this line replaces it with the encrypted text.
            strSP = CCMService.Common.CommonCryptoEngine.EncryptSql(strSP, "SQL_ENCRYPTION_KEY")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL: " + strSP)
        End If
        Call FillLookUpEdit(leAcctType, strSP, gstrServer, gstrDatabase, gstrCompanyCode(0), Nothing, CCompanyType)
    End Sub

End Class
