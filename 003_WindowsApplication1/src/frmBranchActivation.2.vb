' Lets an operator pick a user and see that user's branch, login type, allow-login and sub-HO
' settings, with comparisons case-insensitive under Option Compare Text. Each lookup calls
' getBranchActivation with a mode number (1 for user, 2 for branch detail, 3 for branch) and runs
' the query through oDataAccess.GetDataTable. The form cannot be closed normally until IsAcceptOTP
' is set, which the Ctrl+X shortcut does before clicking Exit. The search popup learns who opened
' it through the shared OpenBy value, and the picked value is written back into the calling text
' box.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports TORVEDOR.clsFunctionCalling
Imports TORVEDOR.clsCommonFunctionWS
Imports TORVEDOR.clsAccounting
Imports System.ServiceModel
Imports CCMService.Authentication
Imports System.Data.SqlClient
Imports TORVEDOR.clsCMFunctionCalling
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Any close request, including Alt+F4 or a close from code, is cancelled while IsAcceptOTP is
    ''' False, so the flag must be set before closing.
    ''' </summary>
    Private Sub frmBranchActivation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (IsAcceptOTP = False) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmBranchActivation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape asks for confirmation first; the form closes through CloseForm only on
                ' Yes.
                If (XtraMessageBox.Show(ClsMsg.ExitForm, ClsMsg.CallaTo & Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes) Then
                    CloseForm()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                Help.ShowHelp(Me, Application.StartupPath & Constants.helpfilepath, HelpNavigator.TopicId, "4260")
            End If
        Catch ex As Exception
            CommonFun.writeerror(ex, Me)
        End Try
    End Sub

    Private Sub frmBranchActivation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPress gives control characters, so Chr(18), Chr(19) and Chr(24) are Ctrl+R (refresh),
        ' Ctrl+S (save) and Ctrl+X (exit).
        If (e.KeyChar = Chr(18)) Then
            cmdRefresh.PerformClick()
        ElseIf (e.KeyChar = Chr(19)) Then
            cmdSave.PerformClick()
        ElseIf (e.KeyChar = Chr(24)) Then
            ' The flag is set before the click so that FormClosing does not cancel the close that
            ' Exit starts.
            IsAcceptOTP = True
            cmdExit.PerformClick()
        End If
    End Sub

    Private Sub frmBranchActivation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window close button is disabled, leaving the keyboard shortcuts and buttons as the
        ' ways out.
        LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            ctxtOperatorname.Text = ""
            ctxtBranchCode.Text = ""
            nchkAllowLogin.CheckState = CheckState.Unchecked
            nchkSubHO.CheckState = CheckState.Unchecked
            ' The item values come from CommonFun.InternalUser and CommonFun.ExternalUser, the
            ' same values that user rows are compared against later.
            repoLoginType.Items.AddRange(New Object() {New ImageComboBoxItem(ClsMsg.turno, CommonFun.InternalUser, 0), New ImageComboBoxItem(ClsMsg.cash, CommonFun.ExternalUser, 1)})
            repoLoginType.NullText = ClsMsg.blank
            repoLoginType.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            repoLoginType.TextEditStyle = TextEditStyles.HideTextEditor

            ' These grid check editors store 1 for checked and 0 for unchecked, grayed or null, so
            ' bound columns only ever get 0 or 1.
            With Repochkbrokallow
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = 0D
                .CheckStyle = CheckStyles.UserDefined

            End With
            With Repochkselprofile
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = 0D
                .CheckStyle = CheckStyles.UserDefined
            End With

            With Repochkldfirm
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = 0D
                .CheckStyle = CheckStyles.UserDefined
            End With
            grConBranchActivation.DataSource = Nothing
            ' Save stays disabled until other code enables it; on load the grid is cleared and
            ' then refilled by FillGridview.
            cmdSave.Enabled = False
            cCurrGridViewName = ""
            FillGridview()
            WaitForm.Instance(WaitForm.Instance.DPfromLD, Nothing) = False

            ctxtOperatorname.Focus()
        Catch ex As Exception
            CommonFun.writeerror(ex, Me)
        End Try
    End Sub

    Private Sub ctxtOperatorname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtOperatorname.KeyDown
        ' Sets which grid the common search should serve before F2 can open it.
        cCurrGridViewName = "frmBranchActivation"
        If e.KeyCode = Keys.F2 Then
            BindSearch(sender)
        End If
    End Sub
    Private Sub BindSearch(ByVal sender As Object)
        Dim searchform As New frmCommonSearch
        ' frmCommonSearch reads OpenBy to decide what to search, so it is set just for the modal
        ' call and cleared afterwards.
        OpenBy = "FrmBranchActivation"
        searchform.ShowDialog(Me)
        OpenBy = ""
        If searchform.pcSearchRetString <> "" Then
            Dim selectdata() As String
            ' The search returns fields joined with "@"; only the first field is copied into the
            ' control that raised the search.
            selectdata = Split(searchform.pcSearchRetString, "@")
            sender.Text = selectdata(0).ToString()
        End If
        searchform.Dispose()
    End Sub
    Private Sub getBranchCodefromServer(ByVal cUserCode As String)
        Dim query As String = ""
        Dim cErrormsg As String = ""
        Dim dt As New DataTable

        query = getBranchActivation(pnLangFromLD, 1, cUserCode, "", "", 0, "", flxConString)
        ' If the table is Nothing, pcLoginedUserBrCode keeps its previous value; if there are no
        ' rows, it is set to blank.
        dt = oDataAccess.GetDataTable(query, pcAStClntLevel, pcClntConString, pcCZClntLvl(0), cErrormsg, flxConString)

        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                pcLoginedUserBrCode = dt.Rows(0)("nuserBranchCode").ToString.Trim
            Else
                pcLoginedUserBrCode = ClsMsg.blank
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the user is NOT found, after showing an error and moving focus to the
    ''' operator box, so True means stop. The user code is passed in a different argument slot from
    ''' getBranchCodefromServer.
    ''' </summary>
    Public Function ChkUserExist(ByVal cUserCode As String) As Boolean
        Dim query
        Dim cErrormsg As String = ""
        Dim dt As DataTable
        query = getBranchActivation(pnLangFromLD, 1, "", cUserCode.Trim, "", 0, "", flxConString)
        dt = oDataAccess.GetDataTable(query, pcAStClntLevel, pcClntConString, pcCZClntLvl(0), cErrormsg, flxConString)

        If dt.Rows.Count = 0 Then
            Dim d As DialogResult = XtraMessageBox.Show(ClsMsg.msguseractivation, ClsMsg.CallaTo & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtOperatorname.Focus()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The two check boxes are cleared before the lookup, so a missing user leaves them unchecked.
    ''' The function returns True only when a row is found; otherwise it returns Nothing.
    ''' </summary>
    Private Function getUserBranchDetail(ByVal cUserCode As String)
        Dim query As String = ""
        Dim cErrormsg As String = ""
        Dim dt As New DataTable

        nchkAllowLogin.Checked = False
        nchkSubHO.Checked = False

        query = getBranchActivation(pnLangFromLD, 2, cUserCode, "", "", 0, "", flxConString)
        dt = oDataAccess.GetDataTable(query, pcAStClntLevel, pcClntConString, pcCZClntLvl(0), cErrormsg, flxConString)

        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                ctxtBranchCode.Text = dt.Rows(0)("cBranchCode").ToString.Trim
                cboLoginType.Text = dt.Rows(0)("nLoginType").ToString.Trim
                ' For any of these six login-type texts, the branch code read from the row is
                ' replaced by DefaultBranchCode, and the firm row whose nFirmNumber equals
                ' pnFirmNumber is ticked in the firm grid.
                If (cboLoginType.Text = ClsMsg.turno) Or (cboLoginType.Text = ClsMsg.cash) Or (cboLoginType.Text = ClsMsg.cheque) Or (cboLoginType.Text = ClsMsg.Credit) Or (cboLoginType.Text = ClsMsg.cardsale) Or (cboLoginType.Text = ClsMsg.DebitCreditCard) Then
                    ctxtBranchCode.Text = DefaultBranchCode
                    Dim nFindRow As Integer = grvwFirmDetail.LocateByValue("nFirmNumber", pnFirmNumber)
                    ' LocateByValue gives a negative index when no row matches, and in that case
                    ' nothing is ticked.
                    If Not nFindRow < 0 Then
                        grvwFirmDetail.SetRowCellValue(nFindRow, "lChk", 1)
                    End If
                End If
                If (dt.Rows(0)("nAllowLogin").ToString.Trim = CommonFun.InternalUser) Then
                    nchkAllowLogin.Checked = True
                Else
                    nchkAllowLogin.Checked = False
                End If

                ' A stored value of 1 checks Sub-HO; any other value clears it.
                If (dt.Rows(0)("nIsSubHO").ToString.Trim = 1) Then
                    nchkSubHO.Checked = True
                Else
                    nchkSubHO.Checked = False
                End If

                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Works like ChkUserExist, using mode 3: True means the branch was not found and focus has
    ''' moved to the branch code box.
    ''' </summary>
    Public Function ChkBranchExist(ByVal cBranchCode As String) As Boolean
        Dim query
        Dim cErrormsg As String = ""
        Dim dt As DataTable
        query = getBranchActivation(pnLangFromLD, 3, "", "", cBranchCode.Trim, 0, "", flxConString)
        dt = oDataAccess.GetDataTable(query, pcAStClntLevel, pcClntConString, pcCZClntLvl(0), cErrormsg, flxConString)

        If dt.Rows.Count = 0 Then
            Dim d As DialogResult = XtraMessageBox.Show(ClsMsg.msgbranchactivation, ClsMsg.CallaTo & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtBranchCode.Focus()
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub BindGridview()
        ' Binds to the default view of the shared dtDataSource and makes the grid read-only.
        grConBranchActivation.DataSource = dtDataSource.DefaultView
        grVwBranchActivation.OptionsBehavior.Editable = False

    End Sub

End Class
