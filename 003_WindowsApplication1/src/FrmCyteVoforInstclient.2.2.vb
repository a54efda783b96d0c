' A client brokerage form that resets and locks its controls on load, reads the signed-in user's
' database roles into mcRole, and fills the firm combo, leaving the firm choice as the only
' enabled input. Keyboard shortcuts send Escape to a confirmed Clearform and Ctrl+R/S/E/X to the
' toolbar buttons. Closing the window is refused unless the shared IsExiting flag is set. Option
' Compare Text makes every string comparison here case-insensitive, including the role-name checks
' in Load.
Option Compare Text
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors
Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

#Region "                Global Declarations                        "
    Private moLDToolBar As New LDToolBar
    Private moLdconn As New LDconnection
    Private moDataTable As New DataTable
    Private moExcelExp As New DataTable
    Private moViewGfrid As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Private lnFirmnumber As Integer = 0
    Private mcLDIntCode As String = "" ' STRING VARIABLE
    Private mbcalledbyfirm As Boolean = False ' BOOLEAN VARIABLE
    Private mbfirmset As Boolean = False ' BOOELAN VARIABLE
    Private repoleldjobbbrok As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repoleldcarrybrok As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repoleldturnbrok As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repoleldextrabrok As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repolelddelbrok As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
#End Region

    Public Sub New()
        ' The loading wait form is shown before the controls are built; Load hides it on both its
        ' success and error paths.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

#Region "                FrmCyteVoforInstclient_FormClosing     "
    Private Sub FrmCyteVoforInstclient_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not IsExiting Then
                ' Only a close with IsExiting already set is allowed through, so the window's own
                ' close box leaves the form open.
                e.Cancel = True
            End If
            ' Runs whether or not the close was cancelled.
            SetWorkingSet()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "                FrmCyteVoforInstclient_KeyDown           "
    Private Sub FrmCyteVoforInstclient_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim nlKeycontrol, nlKeyalt
        Try
            nlKeycontrol = Keys.ControlKey
            nlKeyalt = Keys.Alt

            If e.KeyCode = Keys.Escape Then
                ' Clearing needs a Yes answer; No leaves the form unchanged.
                If XtraMessageBox.Show("Do You Want To Clear the Form", "ZENSATRO -" + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    Clearform()
                End If
            ElseIf e.Control Then
                ' KeyValue holds the upper-case letter code whatever the shift state. Each
                ' shortcut exits right after its click, so only Escape and unmatched keys reach
                ' SetWorkingSet.
                If e.KeyValue = 82 Then ''R
                    cmdRefresh.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = 83 Then ''S
                    cmdSave.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = 69 Then ''E
                    cmdExcel.PerformClick()
                    Exit Sub
                ElseIf e.KeyValue = 88 Then ''X
                    cmdExit.PerformClick()
                    Exit Sub
                End If
            End If
            SetWorkingSet()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "                FrmCyteVoforInstclient_Load           "
    ''' <summary>
    ''' INITALISTIONS OF ALL CONTROLS
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmCyteVoforInstclient_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nLine As Integer
        Dim strSql As String = ""
        Dim StrExceptionDetails As String = ""

        Me.Top = 0
        Me.Left = 0
        Try
            cmdRefresh.Enabled = True
            cmdExit.Enabled = True
            ' At load only Refresh and Exit can be used; Save and Excel start disabled.
            cmdSave.Enabled = False
            cmdExcel.Enabled = False

            mbTurnbrok = True
            mbjobbbrok = True
            mbExtrabrok = True
            mbDelbrok = True

            ' All five brokerage grids are unbound and made read-only, so no stale rows remain
            ' from an earlier session.
            grconldcarryforwardbrokerage.DataSource = Nothing
            grconlddeliverybrokerage.DataSource = Nothing
            grconldextrabrokerage.DataSource = Nothing
            grconldjobbingbrokerage.DataSource = Nothing
            grconldturnoverbrokerage.DataSource = Nothing

            grvwextrabrokerage.OptionsBehavior.Editable = False
            grvwldcarryforbrokerage.OptionsBehavior.Editable = False
            grvwldjobbingbrokerage.OptionsBehavior.Editable = False
            grvwldturnoverbrokerage.OptionsBehavior.Editable = False
            grvwlddeliverybrokerage.OptionsBehavior.Editable = False

            lblclientname.Text = ""

            ' Client, branch, family and record-selection inputs stay disabled here; the firm
            ' combo is the only input this method enables.
            ccboclient.Enabled = False
            ccboBranch.Enabled = False
            ccbofamily.Enabled = False
            ctxtldclientcode.Enabled = False
            Rdgrprecselection.Enabled = False
            chkEntirebranch.CheckState = CheckState.Unchecked
            chkentirefamily.CheckState = CheckState.Unchecked
            chkentireclient.CheckState = CheckState.Unchecked
            chkentireclient.Enabled = False
            chkEntirebranch.Enabled = False
            chkentirefamily.Enabled = False

            'STORING DB ROLES TO MCROLE
            strSql = strSql & "Select granted_role from dba_role_privs where grantee='" & UCase(gcUserId.Trim).Replace("'", "''") & "' "
            ' The user id is trimmed, upper-cased and has single quotes doubled so it stays inside
            ' the SQL literal. A Nothing or empty result leaves mcRole unchanged.
            Dim dtRole As DataTable = LD_DataTable(strSql, gcUserId, gcUserPass, gcDataString(0), StrExceptionDetails)
            If dtRole IsNot Nothing Then
                If dtRole.Rows.Count > 0 Then
                    Dim i As Integer
                    ' Each matching row overwrites mcRole, so the last matching row wins: rows
                    ' ADMIN, CONNECT, DBA give "DBA", while DBA followed by VIEWBROK gives
                    ' "VIEWBROK". Other roles are ignored.
                    For i = 0 To dtRole.Rows.Count - 1
                        If dtRole.Rows(i)("granted_role") = "DBA" Then
                            mcRole = "DBA"
                        ElseIf dtRole.Rows(i)("granted_role") = "ADMIN" Then
                            mcRole = "ADMIN"
                        ElseIf dtRole.Rows(i)("granted_role") = "VIEWBROK" Then
                            mcRole = "VIEWBROK"
                        End If
                    Next
                End If
            End If
            'FILL LDFIRMUMBER
            FillFirmnumber("Firm")
            ' Selects the first firm loaded by FillFirmnumber; if the list is empty, Items(0)
            ' throws and the Catch block reports the error.
            ccboFirmnumber.Text = ccboFirmnumber.Properties.Items(0).Value
            ccboFirmnumber.Enabled = True
            ccboFirmnumber.Focus()

            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            If Regex.IsMatch(ex.StackTrace, ":line") = True Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    nLine = CInt(Val(Regex.Match(ex.StackTrace, ":line\s*(\d+)").Groups(1).Value))
                End If
            End If
            ' GetCurrentMethod names this Load handler, so the message always reports this method
            ' even when the exception was thrown in a called routine.
            XtraMessageBox.Show(Me, "Error Description : " & ex.Message & vbCrLf & "Method : " & System.Reflection.MethodBase.GetCurrentMethod.Name & vbCrLf & "Line No : " & nLine, "ZENSATRO Error")
        Finally
        End Try
    End Sub
#End Region

End Class
