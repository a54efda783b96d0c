' Drives the filter panel of a brokerage audit report form. Combo boxes fill on load or focus
' loss, and the date fields must be non-empty before focus can leave them. The account and
' operator check boxes switch each other off, with an override box that disables both. Leaving the
' account code looks up its name. The Exit and Excel buttons raise the form's own events, which it
' handles itself. Confirming exit sets bolResetDisplay, re-enables main-menu items, records the
' action and closes the form.
Option Compare Text
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports WindowsApplication1.clsDBO
Imports WindowsApplication1.modUtilities
Imports WindowsApplication1.modGlobals
Imports WindowsApplication1.Constants
Imports System.ComponentModel
Partial Public Class frmAuditBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True only in ConfirmExit, just before the form closes.
    ''' </summary>
    Private bolResetDisplay As Boolean

    ''' <summary>
    ''' Raised by the Exit and Excel buttons and handled inside this class, so the button clicks and
    ''' the real work are joined only through these events.
    ''' </summary>
    Public Event ExitClick As ExitClickEventHandler
    Public Event ExcelClick As ExcelClickEventHandler

    ''' <summary>
    ''' Rebuilds the report-type list each time the show-details box loses focus, so the list
    ''' follows the current selection.
    ''' </summary>
    Private Sub ccboShowDetails_LostFocus(sender As Object, e As EventArgs) Handles ccboShowDetails.LostFocus
        Try
            PopulatReportType()
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub PopulatReportType()
        Try
            ccboReportType.Properties.Items.Clear()
            ' Only the first show-details entry has report types; any other selection leaves the
            ' list empty.
            Select Case ccboShowDetails.SelectedIndex
                Case 0
                    ' KEY_CHOOSE goes first so that selecting index 0 below makes it the default.
                    ccboReportType.Properties.Items.Add(KEY_CHOOSE)
                    ccboReportType.Properties.Items.Add(CRUD_MODIFY)
                    ccboReportType.Properties.Items.Add(CRUD_ADD)
                    ccboReportType.Properties.Items.Add(CRUD_Delete)
                    ccboReportType.Properties.Items.Add(CRUD_Authorize)
            End Select
            ccboReportType.SelectedIndex = 0
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub PopulateShowDetails()
        Try
            Dim ShowDetails As Integer = 0
            ' Add returns the new item's index; with a single entry, selecting index 0 gives the
            ' case PopulatReportType fills.
            ShowDetails = ccboShowDetails.Properties.Items.Add("All Show Details")
            ccboShowDetails.SelectedIndex = 0
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub ConfirmExit() Handles Me.ExitClick
        ' Any answer but Yes leaves the form open and the main menu unchanged.
        If XtraMessageBox.Show(MESSAGE_EXITCONFIRM, CAPTION_WARNING & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            bolResetDisplay = True
            frmMain.mnucompparameter.Enabled = True
            frmMain.mnCompany.Enabled = True
            frmMain.mnumandatory.Enabled = True
            frmMain.mnuResetDisplay.Enabled = True
            frmMain.mnucytevoaudit.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.[Exit], frmMain.mnucytevoaudit)
            Me.Close()
        End If
    End Sub
    Private Sub dtxtDatefrom_Validating(sender As Object, e As CancelEventArgs) Handles dtxtDatefrom.Validating
        ' Cleared first so that a non-empty date lets focus leave; Trim makes a blank of spaces
        ' count as empty.
        e.Cancel = False
        If dtxtDatefrom.Text.Trim = "" Then
            Dim response5 As DialogResult = XtraMessageBox.Show(REQUIRED_STARTDATE, CAPTION_WARNING & Text, MessageBoxButtons.OK)
            ' Cancelling keeps focus in the empty field until a start date is entered.
            e.Cancel = True
            Return
        End If
    End Sub

    Private Sub dtxtDateTo_Validating(sender As Object, e As CancelEventArgs) Handles dtxtDateTo.Validating
        Try
        e.Cancel = False
        If dtxtDateTo.Text.Trim = "" Then
            Dim response5 As DialogResult = XtraMessageBox.Show(REQUIRED_ENDDATE, CAPTION_WARNING & Text, MessageBoxButtons.OK)
            e.Cancel = True
            Return
        End If
        Catch ex As Exception
            HandleException(ex,Me)
        End Try
    End Sub
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Try
            RaiseEvent ExitClick()
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click

        Try
            ' The Refresh action is logged against the audit menu item before the form reloads.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMain.mnucytevoaudit)
            RefreshFrm()
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub nchkIgnoreBoth_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkIgnoreBoth.CheckStateChanged
        Try
            'disable account and operator details if the check box is checked
            If nchkIgnoreBoth.CheckState = CheckState.Checked Then
                ctxtAccountCode.Enabled = False
                ctxtAccountname.Enabled = False
                ctxtOperatorname.Enabled = False
                nchkAccount.Enabled = False
                nchkOperator.Enabled = False
            Else
                nchkAccount.Enabled = True
                nchkOperator.Enabled = True
                If nchkAccount.CheckState = CheckState.Checked Then
                    nchkOperator.CheckState = CheckState.Unchecked
                    ctxtAccountCode.Enabled = True
                    ctxtOperatorname.Enabled = False
                Else
                    ctxtOperatorname.Enabled = True
                    ctxtAccountCode.Enabled = False
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditBrokerage_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            ' The grid keeps fixed margins; a 1000 by 700 form gives a grid of 982 by 555.
            Me.grAuditBankDetails.Width = Width - 18
            Me.grAuditBankDetails.Height = Height - 145

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Checking one box unchecks the other, which fires that box's handler too. Its Else branch
    ''' sets the same fields, so the state stays consistent.
    ''' </summary>
    Private Sub nchkAccount_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkAccount.CheckStateChanged
        Try
            If nchkAccount.CheckState = CheckState.Checked Then
                nchkOperator.CheckState = CheckState.Unchecked
                ctxtAccountCode.Enabled = True
                ctxtOperatorname.Enabled = False
            Else
                ctxtOperatorname.Enabled = True
                ctxtAccountCode.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub nchkOperator_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkOperator.CheckStateChanged
        Try
            If nchkOperator.CheckState = CheckState.Checked Then
                nchkAccount.CheckState = CheckState.Unchecked
                ctxtOperatorname.Enabled = True
                ctxtAccountCode.Enabled = False
            Else
                ' Unchecking the operator box enables the account code even when nchkAccount is
                ' not checked.
                ctxtOperatorname.Enabled = False
                ctxtAccountCode.Enabled = True
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub ctxtAccountCode_LostFocus(sender As Object, e As EventArgs) Handles ctxtAccountCode.LostFocus
        Try
            ' Quotes are doubled so the code stays inside the SQL literal; O'Neil becomes O''Neil,
            ' and the closing quote ends the literal.
            Dim sql As String = clsCashDescription.CASH_DESCRIPTION & ctxtAccountCode.Text.Trim.Replace("'", "''") & "'"
            'Encryption of the where selection parameters on request form
            If cterData = "<ENCRYPTED_DATA_SOURCE>" Then
                Dim keyBytes(3) As Byte
                Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                    rng.GetBytes(keyBytes)
                End Using
                ' Four random bytes form a UInt32; shifting right by 8 keeps 24 bits, and dividing
                ' by 2^24 gives a fraction below 1. For example, 2147483648 >> 8 = 8388608, and
                ' 8388608 / 16777216 gives "0.5".
                glLDRandomMsg = CStr(CSng((BitConverter.ToUInt32(keyBytes, 0) >> 8) / 16777216.0))

                ' The key is appended to the where clause before encryption, so it travels inside
                ' the encrypted text.
                sql &= " And AES_KEY='" & glLDRandomMsg & "'"

                ' The key is masked as **** in the plain-text log line.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Report, "Need to be encrypted:" & sql.Replace(glLDRandomMsg, "****"))
                sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Report, "Encrypted LDMsg:" & sql)
            End If

            ' Runs the plain or encrypted statement against cterData.
            Dim dt As DataTable = GetDataTableCommand(sql, cterData)

            ' A null or empty result leaves the account name unchanged; otherwise only the first
            ' row's DESCRIPTION is used.
            If IsNothing(dt) = True Then
                Return
            ElseIf dt.Rows.Count = 0 Then
                Return
            Else
                Me.ctxtAccountname.Text = Trim(dt(0)(DESCRIPTION).ToString)
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

#Region "Export to Excel"
    Private Sub ExportToExcel() Handles Me.ExcelClick
        ' An empty grid shows a warning instead of opening the save step.
        If grvwAuditBankDetails.RowCount = 0 Then
            Dim result As DialogResult = XtraMessageBox.Show(NO_RECORDS_FOUND, CAPTION_WARNING & Text)
        Else
            SaveFileGrid(grvwAuditBankDetails, Me, True, Nothing, Nothing, False, False, False)
        End If
    End Sub

    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Try
            ' Raising the event runs ExportToExcel through its Handles clause.
            RaiseEvent ExcelClick()
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region
End Class
