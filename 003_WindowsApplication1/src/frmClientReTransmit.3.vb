' Sets up and tears down a client retransmit window. On load it reads the depository account flag
' and stops early unless one of three known values is found. Otherwise it prepares the
' account-type lookup, the transmit checkbox column and the date pickers, and leaves refresh, save
' and Excel off. Ctrl shortcuts click the matching buttons. A closing flag blocks every close
' until the exit button is confirmed. Option Compare Text makes every string comparison here
' ignore case.
Option Compare Text
Imports CommonUtility
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationManager
Imports System.Math
Imports System.Threading.Thread
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports DevExpress.XtraEditors.Mask.MaskSettings
Imports DevExpress.XtraEditors
Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Dim LDcommonFunc As LDcommonFunctions
    ''' <summary>
    ''' Stays False until exit is confirmed, so FormClosing cancels any other attempt to close the
    ''' form.
    ''' </summary>
    Dim ChildFormIsClosing As Boolean
    Dim CTTable As DataTable
    Dim CTTable1 As DataTable
    Dim CTTable2 As DataTable
    Private Sub frmclienttransmit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only closes set up through cmdExit_Click can get past this check.
        If Not ChildFormIsClosing Then e.Cancel = True
    End Sub
    Private Sub frmclienttransmit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                CloseForm()
            ElseIf e.Control Then
                Select Case True
                    ' Each Ctrl shortcut is matched by its key code, which is the same for either case.
                    Case e.KeyValue = Keys.R
                        cmdRefresh.PerformClick()
                    Case e.KeyValue = Keys.S
                        cmdSave.PerformClick()
                    Case e.KeyValue = Keys.E
                        cmdExcel.PerformClick()
                    Case e.KeyValue = Keys.X
                        cmdExit.PerformClick()
                End Select
            End If
        Catch ex As Exception
            ' Errors are logged and not rethrown, so a failing shortcut leaves the form open.
            ExcLog(ex, Me)
        End Try
    End Sub
    Private Sub FClientTransmit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strSql As String = ""
        Dim strSqlE As String = ""

        Dim Achk As String = ""
        Me.Top = 0
        Me.Left = 0
        leAcctType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        SetFromDateToDate()
        Dim ChkCDSLTab As DataTable = Nothing
        strSqlE = strSqlE & "select accflag from depositoryparameter where 'x'||'x' = " & Chr(39) & UCase(Pub_CompCode.Trim()) & Chr(39)

        ' The product-name match ignores case. Only for CDSL does the query get a depository
        ' condition and pass through EncryptSql before it runs; it is logged before and after
        ' encryption.
        If gblproductname = "CDSL" Then
            Pub_EncryptKey = Rnd()
            strSqlE = strSqlE & " and depository = " & Pub_EncryptKey
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "strSqlE : " + strSqlE)
            strSqlE = CCMService.Common.CommonCryptoEngine.EncryptSql(strSqlE, "CDSLAcctType")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "strSqlE after encrypt : " + strSqlE)
        End If

        ChkCDSLTab = ExecuteToDataTable(strSqlE, gblproductname)
        If ChkCDSLTab IsNot Nothing Then
            If ChkCDSLTab.Rows.Count > 0 Then
                ' The last row holding a known flag wins, and rows with other values leave Achk
                ' unchanged. An empty table leaves it empty.
                For iLoop1 As Integer = 0 To ChkCDSLTab.Rows.Count - 1
                    If ChkCDSLTab.Rows(iLoop1)("accflag") = "CMBP" Then
                        Achk = "CMBP"
                    ElseIf ChkCDSLTab.Rows(iLoop1)("accflag") = "Beneficiary Owner" Then
                        Achk = "Beneficiary Owner"
                    ElseIf ChkCDSLTab.Rows(iLoop1)("accflag") = "DUMMY" Then
                        Achk = "DUMMY"
                    End If
                Next
            End If
            ' If Achk is still empty or unknown, the method shows the message and returns, and the
            ' setup below never runs. A Nothing result skips this check entirely, so setup
            ' continues.
            If Achk <> "CMBP" And Achk <> "Beneficiary Owner" And Achk <> "DUMMY" Then
                XtraMessageBox.Show("Please Contact Administrator For CDSL Parameter", "CCM - " & Me.Text)
                Exit Sub
            End If
        End If

        leAcctType.Enabled = True : leAcctType.Focus()
        With RepositoryTransmit
            ' The checkbox stores decimal 1 or 0, and a null cell is drawn grayed with the text
            ' "0".
            .ValueChecked = CDec(1)
            .ValueUnchecked = CDec(0)
            .ValueGrayed = CDec(0)
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed
            .NullText = CStr(CDec(0))
        End With
        ' These three buttons start disabled; nothing in this method turns them back on.
        cmdRefresh.Enabled = False : cmdSave.Enabled = False : cmdExcel.Enabled = False
        ' Taking only the date part drops the time of day.
        ddpfromdt.DateTime = CDate(Pub_sysdate).Date
        ddptodt.DateTime = CDate(Pub_sysdate).Date
        ' Both dates are fixed to the system date and locked.
        ddpfromdt.Enabled = False : ddptodt.Enabled = False
        ' When right 16 is "Y", the CCHK1 column header is blanked.
        If Pub_azFormRights(16) = "Y" Then grVwReTransmit.Columns("CCHK1").Caption = ""
    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        If XtraMessageBox.Show("Do You Want To Exit ? ", "CCM - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' The flag must be set before Me.Close, or FormClosing would cancel the close.
            ' Answering No changes nothing.
            ChildFormIsClosing = True
            With frmMenu
                .mnucompparameter.Enabled = True : .mnCompany.Enabled = True : .mnumandatory.Enabled = True : .mnuResetDisplay.Enabled = True
                .Transmit.Enabled = True : .mnuClientRetransmit.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.[Exit], frmMenu.mnuClientRetransmit)
            End With
            frmLoader.BtnRetransm.Enabled = True
            CTTable = Nothing : CTTable1 = Nothing : CTTable2 = Nothing : LDcommonFunc = Nothing : Me.Close()
        End If
    End Sub
End Class
