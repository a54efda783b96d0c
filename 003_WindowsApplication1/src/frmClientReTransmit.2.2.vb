' Runs the client retransmit form's load, keyboard and exit handling. On load the user's granted
' database roles are read, and the rest of setup runs only if one is DBA, ADMIN or
' CLIENTRETRANMSIT. Ctrl shortcuts click the matching command buttons, and Escape clears the form.
' Closing is cancelled unless the exit button has set IsExiting after the user confirms. Option
' Compare Text makes every = and <> string test here, including the role checks, case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports System.Data.OleDb

Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmClientReTransmit_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' IsExiting is set only in cmdExit_Click, so closing the window any other way is refused.
        If Not IsExiting Then e.Cancel = True
    End Sub
    Private Sub frmClientReTransmit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Clearform()
                Return
            End If
            If e.Control Then
                ' Each letter is matched by its key code, which is the same for either case.
                If e.KeyCode = Keys.R Then
                    cmdRefresh.PerformClick() : Return
                ElseIf e.KeyCode = Keys.S Then
                    cmdSave.PerformClick() : Return
                ElseIf e.KeyCode = Keys.E Then
                    cmdExcel.PerformClick() : Return
                ElseIf e.KeyCode = Keys.X Then
                    cmdExit.PerformClick() : Return
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub frmClientReTransmit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lcSubSql As String = "" : Dim SqlQuery As String = ""
        Dim lcRole As String
        lcRole = ""
        Me.Top = 0 : Me.Left = 0
        leAcctType.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        FillComboBox()
        Dim dt As DataTable = Nothing
        ' The user id is upper-cased and single quotes are doubled before being joined into the
        ' query text.
        SqlQuery = SqlQuery + "Select granted_role from dba_role_privs where grantee='" + Replace(UCase(gcUserId.Trim()), "'", "''") + "' "
        dt = GetDataTable(SqlQuery)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                ' With several granted roles, the last matching row sets lcRole, but any one match
                ' passes the check below.
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)("granted_role") = "DBA" Then
                        lcRole = "DBA"
                    ElseIf dt.Rows(i)("granted_role") = "ADMIN" Then
                        lcRole = "ADMIN"
                    ElseIf dt.Rows(i)("granted_role") = "CLIENTRETRANMSIT" Then
                        lcRole = "CLIENTRETRANMSIT"
                    End If
                Next
            End If
        End If
        ' Returning here skips enabling the lookup, the checkbox setup and the date defaults, so
        ' the form stays unprepared for users without a listed role.
        If lcRole <> "DBA" And lcRole <> "ADMIN" And lcRole <> "CLIENTRETRANMSIT" Then
            XtraMessageBox.Show("User has no rights to Retransmit", "ZENSATRO - " & Me.Text)
            Return
        End If

        leAcctType.Enabled = True : leAcctType.Focus()

        ' Checked maps to decimal 1, and unchecked, grayed and null all map to 0, so the transmit
        ' column only ever holds 0 or 1.
        With RepositoryTransmit
            .ValueChecked = 1D          ' CHECKED
            .ValueUnchecked = 0D     ' UNCHECKED
            .ValueGrayed = 0D        ' INDETERMINATE
            .NullStyle = StyleIndeterminate.Unchecked
            .NullText = 0D

        End With
        ' The date range is fixed to the system date and locked, and refresh, save and Excel stay
        ' off until enabled elsewhere.
        cmdRefresh.Enabled = False : cmdSave.Enabled = False
        cmdExcel.Enabled = False
        ddpfromdt.DateTime = gcSystemdate
        ddptodt.DateTime = gcSystemdate
        ddpfromdt.Enabled = False : ddptodt.Enabled = False
        ' For this one value of gCompanyinfo(16), the client code column is shown as "Form Code".
        If gCompanyinfo(16) = "0028" Then
            grVwReTransmit.Columns("CCLIENTCODE").Caption = "Form Code"
        End If

    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If (XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes) Then
            ' This is set before Me.Close so the FormClosing handler lets the close go through.
            IsExiting = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .Transmit.Enabled = True
                .mnuClientRetransmit.Enabled = True
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuClientRetransmit)
            End With
            frmQuickLaunch.BtnRetransm.Enabled = True

            ' These shared module objects are cleared only on a confirmed exit.
            moLDBackOffice = Nothing
            moCDSL = Nothing
            moNSDL = Nothing
            moLdcommFunc = Nothing
            Me.Close()
        End If
    End Sub

End Class
