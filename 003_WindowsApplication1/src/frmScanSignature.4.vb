' Event handlers for a signature-scanning form: they reset or pick the scanner, reload the client
' grid for a chosen account type, and confirm before closing. A refresh needs an account type in
' leActype and builds one query, or two for type 2. For some DbType values each query is salted,
' logged and encrypted before GetDataTable runs it. The scanner buttons are enabled only after
' every refresh query succeeds. Confirmed exit re-enables controls on frmMenu and frmScanMain,
' then closes. Under Option Compare Text, every = and <> string test in this file ignores case.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmScanSignature
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True only in btnExit_Click, after the user confirms and just before Me.Close().
    ''' </summary>
    Private blnExiting As Boolean
    ''' <summary>
    ''' Reset on every successful pass through the refresh, after the grid columns are set.
    ''' </summary>
    Private strScanMode As String

    ''' <summary>
    ''' Khi click button btnResetScanner
    ''' </summary>
    Private Sub btnResetScanner_Click(sender As Object, e As EventArgs) Handles btnResetScanner.Click
        Try
            ' The scanner is reset, then closed, and both image displays are cleared, so no old
            ' image stays on screen.
            AxImgScan.ResetScanner()
            Dim intResult As Integer = AxImgScan.CloseScanner()
            AxImgMain.ClearDisplay()
            ImgCl.ClearDisplay()
        Catch ex As Exception
            CallError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Khi click button btnExit
    ''' </summary>
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Try
            ' Only a Yes answer goes on; No leaves the form and all menu states as they were.
            Dim dlgResult As DialogResult = XtraMessageBox.Show(My.Resources.thoatkhongcanchuyen, My.Resources.thongbao + Text, MessageBoxButtons.YesNo)
            If dlgResult = DialogResult.Yes Then
                blnExiting = True
                ' The listed frmMenu items and frmScanMain.btnscansign are enabled again before
                ' this form closes.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuScan.Enabled = True
                End With
                frmScanMain.btnscansign.Enabled = True
                Me.Close()
            End If

        Catch ex As Exception
            CallError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Khi click button btnRefresh
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Try
            Dim strSql As String = ""
            Dim strError As String = ""
            ' With no account type chosen, a message is shown, the lookup is enabled and focused,
            ' and the handler returns before any query runs.
            If leActype.EditValue Is Nothing Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show("", My.Resources.thongbao + Text)
                leActype.Enabled = True
                Dim blnFocused As Boolean = leActype.Focus()
                Return
            End If
            strSql = ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            strSql &= ""
            ' The selected account type is joined into the query text, and the radio group then
            ' chooses one of two fragments (index 0 or any other).
            strSql &= "" & leActype.EditValue & ""
            If rdgrptypeofrecord.SelectedIndex = 0 Then
                strSql &= ""
            Else
                strSql &= ""
            End If
            strSql &= ""
            ' For a matching DbType, a Rnd value (a Single in [0,1), e.g. 0.7055475 as text) goes
            ' into the shared RandomKey and is appended. The query is logged before and after
            ' EncryptSql.
            If DbType = "" Then
                RandomKey = CStr(Rnd())
                strSql = strSql + "" + RandomKey
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + strSql)
                strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "YOUR_SQL_ENCRYPTION_KEY")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + strSql)
            End If
            Dim dtData As DataTable = GetDataTable(strSql, ConnectionString, UserId, ServerNames(0), strError, DbType)
            ' The first two characters of the trimmed strError are checked, and the text after
            ' them is shown as the message. A trimmed strError shorter than two characters makes
            ' Substring throw, and the Catch sends it to CallError.
            If strError.Trim().Substring(0, 2) <> "" Then
                XtraMessageBox.Show(strError.Substring(2).Trim(), My.Resources.thongbao + Text, MessageBoxButtons.OK)
                Return
            End If
            grConClient.DataSource = dtData
            FormatGridView(grViewClient)
            grViewClient.OptionsBehavior.Editable = True
            ' Each type from 1 to 6 shows or hides columns 2, 3, 4 and 9. For example, type 5
            ' shows columns 2, 4 and 9 and hides 3, and any other value shows all four.
            If leActype.EditValue = 1 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = False
                grViewClient.Columns(4).Visible = False
                grViewClient.Columns(9).Visible = True
            ElseIf leActype.EditValue = 2 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = False
                grViewClient.Columns(9).Visible = False
            ElseIf leActype.EditValue = 3 Then
                grViewClient.Columns(2).Visible = True
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = False
                grViewClient.Columns(9).Visible = True
            ElseIf leActype.EditValue = 4 Then
                grViewClient.Columns(2).Visible = False
                grViewClient.Columns(3).Visible = False
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = False
            ElseIf leActype.EditValue = 5 Then
                grViewClient.Columns(2).Visible = True
                grViewClient.Columns(3).Visible = False
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = True
            ElseIf leActype.EditValue = 6 Then
                grViewClient.Columns(2).Visible = True
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = False
            Else
                grViewClient.Columns(2).Visible = True
                grViewClient.Columns(3).Visible = True
                grViewClient.Columns(4).Visible = True
                grViewClient.Columns(9).Visible = True
            End If
            strScanMode = ""
            ' Because 2 is never 3, this branch runs only for type 2. It loads a second grid
            ' through the DataTable's DefaultView, with the same encryption and error check.
            If leActype.EditValue = 2 And leActype.EditValue <> 3 Then
                dtData = Nothing
                strSql = ""
                strSql &= ""
                strSql &= ""
                If DbType = "" Then
                    RandomKey = CStr(Rnd())
                    strSql = strSql + "" + RandomKey
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "YOUR_SQL_ENCRYPTION_KEY")
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + strSql)
                End If
                dtData = GetDataTable(strSql, ConnectionString, UserId, ServerNames(0), strError, DbType)
                If strError.Trim().Substring(0, 2) <> "" Then
                    XtraMessageBox.Show(strError.Substring(2).Trim(), My.Resources.thongbao + Text, MessageBoxButtons.OK)
                    Return
                End If
                grConNSDlAuthSign.DataSource = dtData.DefaultView
                grViewNSDlAuthSign.OptionsBehavior.Editable = True
            End If
            ' Reached only when every query succeeds, since each error path returns before the
            ' buttons are enabled.
            grViewClient.ShowFindPanel()
            dtData = Nothing
            btnRefresh.Enabled = True
            btnResetScanner.Enabled = True
            btnScanSignature.Enabled = True
            btnSelectScanner.Enabled = True
        Catch ex As Exception
            CallError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Khi click button btnSelectScanner
    ''' </summary>
    Private Sub btnSelectScanner_Click(sender As Object, e As EventArgs) Handles btnSelectScanner.Click
        Try
            ' The main display's image is given to the scanner control before the
            ' scanner-selection dialog opens.
            AxImgScan.Image = AxImgMain.Image
            AxImgScan.ShowSelectScanner()

        Catch ex As Exception
            CallError(ex, Me)
        End Try
    End Sub


End Class
