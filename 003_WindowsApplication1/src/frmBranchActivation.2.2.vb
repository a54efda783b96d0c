' Lets a user pick an operator, edit that operator's branch code, login type, allow-login and
' nchkSubHO settings, and work with the firm, brokerage and profile grids. Keyboard shortcuts
' cover refresh, save, exit, clear and help. The constructor shows a wait form and Load hides it
' after setting up the grid editors and calling GetFirmDetails. Lookups build SQL text with single
' quotes doubled and run it through ModDataCall.LD_DataTable with the global login and the first
' connection string. Closing is cancelled unless IsExiting is True, which cmdExit_Click sets after
' the user confirms. Option Compare Text makes every string = and <> in this class
' case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports CCMUpdate
Imports DevExpress.XtraGrid
Imports CCMService

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' FillGrid binds this table as the branch activation grid's data source; nothing here fills
    ''' it.
    ''' </summary>
    Dim moDataTable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' While False, FormClosing cancels every close request, so the form leaves through
    ''' cmdExit_Click.
    ''' </summary>
    Dim IsExiting As Boolean = False
    ''' <summary>
    ''' Shared Yes/No drop-down editor set up in Load; it displays "Yes" or "No" but stores "Y" or
    ''' "N" as the cell value.
    ''' </summary>
    Dim repoleYorN As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmBranchActivation_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsExiting = False Then
            ' Cancelling here blocks the title-bar close, Alt+F4 and any other close request until
            ' IsExiting has been set.
            e.Cancel = True
        End If
    End Sub

    Private Sub frmBranchActivation_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape asks before wiping the operator, branch and grid data through clearform;
                ' answering No leaves everything unchanged.
                If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Call clearform()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 opens the compiled help file in the application's startup folder at a fixed
                ' topic ID.
                System.Windows.Forms.Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "\ZENSATRO-21062012.chm", Windows.Forms.HelpNavigator.TopicId, "1002")
            End If
        Catch ex As Exception
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmBranchActivation_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' For Ctrl key combinations KeyPress delivers control characters: Chr(18) is Ctrl+R,
        ' Chr(19) is Ctrl+S and Chr(24) is Ctrl+X. Each runs the same handler as clicking the
        ' matching button.
        If e.KeyChar = Chr(18) Then
            cmdRefresh.PerformClick()
        ElseIf e.KeyChar = Chr(19) Then
            cmdSave.PerformClick()
        ElseIf e.KeyChar = Chr(24) Then
            ' IsExiting is set before the click so the boxes' validation is skipped. cmdExit
            ' clears it again if the exit prompt is declined.
            IsExiting = True
            cmdExit.PerformClick()
        End If
    End Sub

    Private Sub frmBranchActivation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This call and the positioning below sit outside the Try, so their exceptions are not
        ' handled by this method's Catch.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            ctxtOperatorname.Text = ""
            ctxtBranchCode.Text = ""
            nchkAllowLogin.CheckState = CheckState.Unchecked
            nchkSubHO.CheckState = CheckState.Unchecked

            'Combobox for 'Y'/'N' values
            repoleYorN.Items.AddRange(New Object() _
                                           {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Yes", "Y", 0), _
                                            New DevExpress.XtraEditors.Controls.ImageComboBoxItem("No", "N", 1)})
            ' An unset Y/N cell shows a blank rather than either choice.
            repoleYorN.NullText = " "
            ' Space closes the list, and with the text editor hidden a value can only be picked
            ' from the two items, never typed.
            repoleYorN.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            repoleYorN.TextEditStyle = TextEditStyles.HideTextEditor


            ' The check editors store Decimal 1 when checked and Decimal 0 for both unchecked and
            ' grayed. A cell holding 1D shows ticked, and a null cell shows unchecked rather than
            ' indeterminate.
            With Repochkbrokallow
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = 0D
                .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
            End With

            ' Same decimal 1/0 mapping and null handling as the editor above.
            With Repochkselprofile
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = 0D
                .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined

            End With
            With Repochkldfirm
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = 0D
                .CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
            End With

            grConBranchActivation.DataSource = Nothing
            ' Save starts disabled here and is disabled again by clearform.
            cmdSave.Enabled = False
            ' mCuact is empty while no operator is being worked on; any key in the operator box
            ' sets it to "R".
            mCuact = ""
            ' GetFirmDetails runs while the wait form is still showing.
            Call GetFirmDetails()


            ' This hides the wait form shown in the constructor. The Catch block hides it when an
            ' exception is thrown earlier.
            WaitForm.Instance("Loading...", Nothing) = False

            ctxtOperatorname.Focus()

        Catch ex As Exception
            WaitForm.Instance("Loading...", Nothing) = False
            Call generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtOperatorname_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtOperatorname.KeyDown
        ' Any key pressed in the operator box sets mCuact, not only F2.
        mCuact = "R"
        If e.KeyCode = Keys.F2 Then
            ' The box is passed as sender so GetOperatorName can write the chosen operator back
            ' into it.
            GetOperatorName(sender)
        End If
    End Sub

    Private Sub GetOperatorName(ByVal sender As System.Object)
        Dim lcSearchString() As String
        Dim loFrm As frmCommonSearch

        loFrm = New frmCommonSearch
        ' pHelpon holds "User" only while the modal search dialog is open and is cleared as soon
        ' as it returns.
        pHelpon = "User"

        loFrm.ShowDialog(Me)
        pHelpon = ""
        ' An empty result means nothing was picked, and the box keeps its text.
        If loFrm.pcSearchRetString <> "" Then
            ' The result is "¥"-separated, and only its first field is used; "OP01¥Some Name" puts
            ' "OP01" in the box.
            lcSearchString = Split(loFrm.pcSearchRetString, "¥")
            sender.Text = lcSearchString(0).ToString
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        loFrm.Dispose()
    End Sub

    Private Sub getUserPass(ByVal lcusername As String)
        Dim lcSqlStringuse As String
        Dim lccomp_code As String = ""
        Dim lcError As String = ""
        Dim loDatatable As New DataTable
        lccomp_code = ""
        ' Doubling single quotes keeps the name inside the SQL literal; O'Neil becomes O''Neil.
        lcSqlStringuse = "select tbluserlevel.cpassword from tbluserlevel where coperator='" + Replace(lcusername, "'", "''") + "'"
        loDatatable = ModDataCall.LD_DataTable(lcSqlStringuse, gcUserId, gcUserPass, gcDataString(0), lcError)
        ' If the call returns Nothing, mcUserPass keeps its previous value, while a lookup with no
        ' matching row sets it to a single space.
        If Not loDatatable Is Nothing Then
            If loDatatable.Rows.Count > 0 Then
                mcUserPass = loDatatable.Rows(0)("cpassword").ToString.Trim
            Else
                mcUserPass = " "
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the operator is not found, after showing an error and refocusing the
    ''' operator box, and returns False when it exists. Callers must read True as failure. Both
    ''' sides are trimmed before comparing.
    ''' </summary>
    Function ChkUserExist(ByVal cUserCode As String) As Boolean
        Dim lcError As String = ""
        Dim lcSQLString As String = ""
        Dim loDatatable As DataTable


        lcSQLString = lcSQLString & " Select cOperator as  cOperator from tbluserlevel tbluserlevel "
        lcSQLString = lcSQLString & " where Trim(cOperator)='" & cUserCode.Trim.Replace("'", "''") & "' "


        loDatatable = ModDataCall.LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcError)
        If loDatatable.Rows.Count = 0 Then
            XtraMessageBox.Show("User Name Not Found", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtOperatorname.Focus()
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns Object: True when a row for the operator
    ''' exists, otherwise Nothing. Both check boxes are cleared first, so with no row they end
    ''' unchecked while the branch code and login type keep their earlier text.
    ''' </summary>
    Private Function GetBranchDetails(ByVal lcUsername As String)
        Dim lcSqlString As String
        Dim lcError As String
        Dim lccomp_code As String = ""
        Dim lopropdatatable As New DataTable
        nchkAllowLogin.Checked = False
        nchkSubHO.Checked = False

        lccomp_code = ""

        lcSqlString = "select tblccminternetuser.cbranchcode,tblccminternetuser.callowccmlogin,tblccminternetuser.nsubsho,tblccminternetuser.clogintype from tblccminternetuser where coperator='" + Replace(lcUsername, "'", "''") + "'"
        lopropdatatable = ModDataCall.LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcError)
        If Not lopropdatatable Is Nothing Then
            If lopropdatatable.Rows.Count > 0 Then
                ctxtBranchCode.Text = lopropdatatable.Rows(0)("cbranchcode").ToString.Trim
                cboLoginType.Text = lopropdatatable.Rows(0)("clogintype").ToString.Trim
                ' For any of these six login types, matched case-insensitively, the branch code
                ' just read is replaced with "H.O.". If the default firm has a row in the firm
                ' grid, that row's NSEL cell is set to 1.
                If cboLoginType.Text = "INTRODUCER" Or cboLoginType.Text = "TEAMLEADER" Or cboLoginType.Text = "DEALER" Or cboLoginType.Text = "FAMILY" Or cboLoginType.Text = "SUB-FAMILY" Or cboLoginType.Text = "RM" Then
                    ctxtBranchCode.Text = "H.O."
                    ' LocateByValue gives a negative handle when no row matches, which the next
                    ' check skips.
                    Dim rowHandle As Integer = grvwFirmDetail.LocateByValue("CFIRMNUMBER", gcdefaultfirm)
                    If rowHandle >= 0 Then
                        grvwFirmDetail.SetRowCellValue(rowHandle, "NSEL", 1)
                    End If
                End If
                ' Any value other than "Y" or "y", including empty or null, unchecks allow login.
                If lopropdatatable.Rows(0)("callowccmlogin").ToString.Trim = "Y" Then
                    nchkAllowLogin.Checked = True
                Else
                    nchkAllowLogin.Checked = False
                End If
                ' The stored flag is compared as the text "1".
                If lopropdatatable.Rows(0)("nsubsho").ToString.Trim = "1" Then
                    nchkSubHO.Checked = True
                Else
                    nchkSubHO.Checked = False
                End If
                GetBranchDetails = True
            Else

            End If
        Else

        End If
    End Function

    ''' <summary>
    ''' Same inverted result as ChkUserExist: True after an error message when tblCommonBrMast has
    ''' no such branch code, False when it does.
    ''' </summary>
    Function ChkBranchExist(ByVal cBranchCode As String) As Boolean
        Dim lcError As String = ""
        Dim lcSQLString As String = ""
        Dim loDatatable As DataTable


        lcSQLString = lcSQLString & " Select tblCommonBrMast.cCommonbranchcode as cCommonbranchcode from tblCommonBrMast tblCommonBrMast "
        lcSQLString = lcSQLString & " where Trim(tblCommonBrMast.cCommonbranchcode)='" & cBranchCode.Trim.Replace("'", "''") & "' "


        loDatatable = ModDataCall.LD_DataTable(lcSQLString, gcUserId, gcUserPass, gcDataString(0), lcError)
        If loDatatable.Rows.Count = 0 Then
            XtraMessageBox.Show("Branch Code Not Found", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtBranchCode.Focus()
            Return True
        Else
            Return False
        End If

    End Function
    Private Sub FillGrid()
        grConBranchActivation.DataSource = moDataTable.DefaultView
        ' The bound view is read-only, so this grid only displays moDataTable.
        grVwBranchActivation.OptionsBehavior.Editable = False
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state. Save is disabled, the login type goes back to
    ''' "BRANCH" and all four grids are unbound. Three tabs are shown and tbpagOther is hidden, the
    ''' select-all boxes are cleared and focus moves to Refresh.
    ''' </summary>
    Private Sub clearform()
        cmdRefresh.Enabled = True
        cmdSave.Enabled = False
        mCuact = ""
        ctxtOperatorname.Text = ""
        ctxtBranchCode.Text = ""

        cTxtUserCreatedAS.Text = ""
        cboLoginType.Text = "BRANCH"
        nchkAllowLogin.CheckState = CheckState.Unchecked
        nchkSubHO.CheckState = CheckState.Unchecked
        grConBranchActivation.DataSource = Nothing
        grConFirmDetail.DataSource = Nothing
        grconuserbrokerage.DataSource = Nothing
        grConUserProfile.DataSource = Nothing
        tbpagebrokerage.PageVisible = True
        tbpageProfile.PageVisible = True

        tbpageSubBranch.PageVisible = True
        tbpagOther.PageVisible = False
        tbpgBasicDetails.SelectedTabPage = tbpageSubBranch
        grVwBranchActivation.HideFindPanel()
        chkselectallBranch.CheckState = CheckState.Unchecked
        chkSelectAllBrok.CheckState = CheckState.Unchecked
        chkselectAllProfile.CheckState = CheckState.Unchecked
        cmdRefresh.Focus()

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Only a Yes answer sets IsExiting, re-enables the listed frmMenu entries, records the
        ' exit with ActionAudit and closes. The close then passes FormClosing because IsExiting is
        ' True.
        If XtraMessageBox.Show("Do You Want To Exit", Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCuact = ""
            IsExiting = True
            frmMenu.mnucompparameter.Enabled = True
            frmMenu.mnCompany.Enabled = True
            frmMenu.mnumandatory.Enabled = True
            frmMenu.mnuResetDisplay.Enabled = True
            frmMenu.mnubractivation.Enabled = True
            ' moLdcommFunc is released before Close, so nothing that runs during closing can use
            ' it.
            moLdcommFunc = Nothing
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.[Exit], frmMenu.mnubractivation)
            Me.Close()
        Else
            IsExiting = False
        End If
    End Sub
End Class
