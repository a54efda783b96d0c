' Sets up a DevExpress form that, on load, moves to the top-left corner, sends the main menu's
' logo controls to the back, fills the account-type lookup with a ClientReg query for the current
' client code, and starts with its action buttons disabled. Key handling turns Escape and
' Ctrl+R/S/E/X/J into button clicks. Closing is cancelled while flagret is False, and each close
' attempt re-enables the transmit-related menu items and ribbon button.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private flagret As Boolean
    Private randomkey As String

    Private Sub frmClientTransmit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only cancellation depends on flagret; the menu and ribbon re-enabling below runs even
        ' when the close is cancelled.
        If flagret = False Then
            e.Cancel = True
        End If
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .Transmit.Enabled = True
        End With
        StatutoryRibbon.BtnTransmit.Enabled = True
    End Sub

    Private Sub frmClientTransmit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape is tested before the Control check, so Ctrl+Escape also closes the form.
            If e.KeyCode = Keys.Escape Then
                Close()
                Return
            End If

            If e.Control Then
                If (e.KeyValue = Keys.R) Then
                    cmdRefresh.PerformClick()
                    Return
                End If
                If (e.KeyValue = Keys.S) Then
                    cmdSave.PerformClick()
                    Return
                End If

                If (e.KeyValue = Keys.E) Then
                    cmdExcel.PerformClick()
                    Return
                End If

                If e.KeyCode = Keys.X Then
                    cmdExit.PerformClick()
                    Return
                End If

                If e.KeyCode = Keys.J Then
                    cmdJvTransfer.PerformClick()
                    Return
                End If

            End If
        Catch ex As Exception
            HandleUnhandledException(ex, Me)
        End Try
    End Sub

    Private Sub frmClientTransmit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        With frmMenu
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .PnlApexMoto.SendToBack()
            .lblapexMoto.SendToBack()
        End With

        Me.BringToFront()

        Me.leAcctType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        select_company_bank()
        With Me.RepositoryTransmit
            ' Checked rows store 1D, while unchecked, grayed and null rows all store 0D, so the
            ' transmit column only ever holds 1 or 0.
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = 0D
        End With

        ' Refresh, Save, Excel and JV Transfer all start disabled, so their Ctrl shortcuts click
        ' disabled buttons.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = False
        cmdExcel.Enabled = False
        cmdJvTransfer.Enabled = False

        ' Option Compare Text makes this match case-insensitively, so "TRUE" or "true" also
        ' relabels the column.
        If cnfpe(16) = "True" Then
            grVwTransmit.Columns("AmendDateTime").Caption = "Returned On"
        End If
    End Sub

    Private Sub select_company_bank()
        Dim Str_sql_ccode_detl As String = EMPTY
        Str_sql_ccode_detl &= " select acctno,Account_Type from pfms_user.ClientReg" & vbCrLf
        Str_sql_ccode_detl &= " where CCLIENTCODE = '" & SWITCHCLIENT & "'"
        ' In OiCrypto mode, the Single returned by Rnd is stored as text in randomkey and added as
        ' a vc_filekey filter. The plain SQL is logged, the statement is encrypted, and then the
        ' encrypted text is logged.
        If COMMONUTIL = "OiCrypto" Then
            randomkey = Rnd()
            Str_sql_ccode_detl = Str_sql_ccode_detl & " and vc_filekey ='" & randomkey & "'"
            Logger.WriteLog(LogCategory.Appstartup, "Acc Number: " + Str_sql_ccode_detl)
            Str_sql_ccode_detl = CommonCryptoEngine.EncryptSql(Str_sql_ccode_detl, "0")
            Logger.WriteLog(LogCategory.Appstartup, "Encrypted Acc Number: " + Str_sql_ccode_detl)
        End If
        ' The lookup fills leAcctType directly, and the returned string is not used.
        Dim strLookupResult As String = UTIL.PRC_MAKELOOKUP(Me.leAcctType, Str_sql_ccode_detl, _MCON, _MADAPTER, _MPARAMS(0), Nothing, COMMONUTIL)
    End Sub

End Class
