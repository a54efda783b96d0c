' On form load, the brokerage grids and the client, branch and family selectors are reset to a
' starting state. A query then fetches the financial-year flag for the business date, and the firm
' list is filled and its first firm selected. Option Compare Text makes the file's text
' comparisons case-insensitive, including the flag checks against the three financial-year
' constants. Any exception is shown in a message box with the line number taken from the stack
' trace.
Option Compare Text
Imports System.Text.RegularExpressions
Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the financial-year flag found by the load query; left unchanged if no row matches one
    ''' of the three constants.
    ''' </summary>
    Dim mstrDateChk As String
    ''' <summary>
    ''' These four change flags are all set to True on load.
    ''' </summary>
    Dim mblnclientchanged As Boolean
    Dim mblnFirmchanged As Boolean
    Dim mblnbranchchanged As Boolean
    Dim mblnfamilychanged As Boolean

    Private Sub FrmCyteVoforInstclient_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SqlStr As String = ""
        Dim strErrorStr As String = ""
        Dim dt As DataTable
        Dim i, intCount As Integer
        Dim strDate As String

        Me.Top = 0
        Me.Left = 0

        Try
            cmdRefresh.Enabled = True
            cmdExit.Enabled = True
            ' Only Refresh and Exit start enabled; Save and Excel stay off.
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            mblnclientchanged = True
            mblnFirmchanged = True
            mblnbranchchanged = True
            mblnfamilychanged = True

            grconldcarryforwardbrokerage.DataSource = Nothing
            grconlddeliverybrokerage.DataSource = Nothing
            grconldextrabrokerage.DataSource = Nothing
            grconldjobbingbrokerage.DataSource = Nothing
            grconldturnoverbrokerage.DataSource = Nothing
            grvwextrabrokerage.OptionsBehavior.Editable = False
            grvwldcarryforbrokerage.OptionsBehavior.Editable = False
            grvwldjobbingbrokerage.OptionsBehavior.Editable = False
            grvwldturnoverbrokerage.OptionsBehavior.Editable = False
            grvwextrabrokerage.OptionsBehavior.Editable = False

            lblclientname.Text = ""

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

            ' The query text is gstrSQLdate split after its first character, with the trimmed,
            ' upper-cased business date placed in between.
            SqlStr = SqlStr & Mid(gstrSQLdate, 1, 1) & UCase(gsIntBizDate.Trim) & Mid(gstrSQLdate, 2)
            ' For this database only, a Rnd value in [0, 1) and the tail of gstrSQLdate from its
            ' third character are appended. The query is then encrypted before sending, and both
            ' the plain and encrypted forms are logged.
            If gstrDatabaseName = gcDBUSUsr1 Then
                gsRandomFlag = Rnd()
                SqlStr = SqlStr & Mid(gstrSQLdate, 3) & gsRandomFlag
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Query : " & SqlStr)
                SqlStr = CCMService.Common.CommonCryptoEngine.EncryptSql(SqlStr, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted Query : " & SqlStr)
            End If
            dt = DBXecute(SqlStr, gsIntBizDate, gstrConnection, gstrDataSource(0), strErrorStr, gstrDatabaseName)
            If Not IsNothing(dt) Then
                If dt.Rows.Count > 0 Then
                    intCount = dt.Rows.Count - 1
                    ' Every row is checked, so the last row whose flag matches wins; other flag
                    ' values leave mstrDateChk as it was.
                    For i = 0 To intCount
                        If dt.Rows(i)(gcFinPrevYrFlag) = gcFinYearEnded Then
                            mstrDateChk = gcFinYearEnded
                        ElseIf dt.Rows(i)(gcFinPrevYrFlag) = gcFinPrevYr Then
                            mstrDateChk = gcFinPrevYr
                        ElseIf dt.Rows(i)(gcFinPrevYrFlag) = gcFinCurrYr Then
                            mstrDateChk = gcFinCurrYr
                        End If
                    Next
                End If
            End If

            strDate = gcBizDateasAllDate
            FillFirmnumber(strDate)
            ' Selects the first firm; an empty list throws here and lands in the Catch below.
            ccboFirmnumber.Text = ccboFirmnumber.Properties.Items(0).Value
            ccboFirmnumber.Enabled = True
            ccboFirmnumber.Focus()

            WaitForm.Instance.ShowCustomImage = False
        Catch ex As Exception
            ' Stays 0 when the stack trace carries no line information.
            Dim linenumber As Integer = Nothing
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line \d*", RegexOptions.None, TimeSpan.FromSeconds(1)) = True Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line \d*", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    linenumber = Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "line \d*", RegexOptions.None, TimeSpan.FromSeconds(1)).Value.Substring(5))
                End If
            End If
            Dim msg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Error at : " + ex.Message + vbCrLf + ", while Running " + System.Reflection.MethodBase.GetCurrentMethod().Name + vbCrLf + ", the line number is: " + CStr(linenumber), "System Alert")
        End Try
    End Sub

End Class
