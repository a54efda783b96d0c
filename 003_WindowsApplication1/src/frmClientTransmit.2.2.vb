' Runs a DevExpress transmit form's setup, shortcuts and closing. Load pins the form to the
' top-left, sends the menu's logo controls behind it, fills the account-type lookup and sets the
' check editor to store decimals. The Refresh, Save, Excel and JV transfer buttons start disabled.
' Closing is cancelled unless mbFormClose is True, and the menu and quick-launch entries are
' re-enabled in either case. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.Utils
Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmClientTransmit_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbFormClose = False Then
            ' Setting Cancel keeps the form open whenever mbFormClose is False.
            e.Cancel = True
        End If

        With frmMenu
            .mnucompparameter.Enabled = True 'Co. parameters menu
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True

            .Transmit.Enabled = True
        End With
        frmQuickLaunch.BtnTransmit.Enabled = True
    End Sub

    Private Sub frmClientTransmit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Clearform()
            ElseIf e.Control = True Then
                ' Asc("R") gives 82, the same value as Keys.R, so KeyValue and KeyCode checks
                ' behave alike for these letters.
                If e.KeyValue = Asc("R") Then
                    cmdRefresh.PerformClick()
                ElseIf e.KeyValue = Asc("S") Then
                    cmdSave.PerformClick()
                ElseIf e.KeyValue = Asc("E") Then
                    cmdExcel.PerformClick()
                ElseIf e.KeyCode = Keys.X Then
                    cmdExit.PerformClick()
                ElseIf e.KeyCode = Keys.J Then
                    cmdJvTransfer.PerformClick()
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmClientTransmit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        With frmMenu
            .PicApexLogo.SendToBack()
            .PnlCntrApexlogo.SendToBack()
            .PnlApexMoto.SendToBack()
            .lblapexMoto.SendToBack()
        End With

        Me.BringToFront()
        ' Pressing Space closes the account-type popup.
        Me.leAcctType.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        FillComboBox()

        With RepositoryTransmit
            ' The check editor writes decimal 1 for checked, and 0 for unchecked or grayed; a null
            ' value shows as unchecked.
            .ValueChecked = 1D
            .ValueUnchecked = 0D
            .ValueGrayed = 0D
            .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
            .NullText = 0D
        End With

        cmdRefresh.Enabled = False
        cmdSave.Enabled = False
        cmdExcel.Enabled = False
        cmdJvTransfer.Enabled = False

        If gCompanyinfo(16) = "0028" Then
            grVwTransmit.Columns("CCLIENTCODE").Caption = "Form Code"
        End If

    End Sub

    Private Sub FillComboBox()
        Dim lcResult As String
        Dim lcWhere As String
        lcWhere = " "
        ' The lookup gets each account type's description as CACCOUNTDESC and its nAccounttype,
        ' sorted by type number.
        lcWhere = lcWhere & " Select tblAccounttype.cAccountDesc as CACCOUNTDESC, tblAccounttype.nAccounttype as nAccounttype "
        lcWhere = lcWhere & " from tblAccounttype tblAccounttype Order by tblAccounttype.nAccounttype "
        lcResult = LD_FillLookUpCombo(Me.leAcctType, lcWhere, gcUserId, gcUserPass, gcDataString(0), Nothing)
    End Sub

End Class
