' Drives a filter form for the broker audit trail report: the load handler fills the report-type
' and detail lists, sets both dates to now, and turns on the "ignore both" option. Three check
' boxes decide whether the account code box, the operator name box or neither is editable. Leaving
' the account code box looks up and shows the matching account label. The form cannot be closed
' until the exit button raises SearchData and the user confirms, which sets blnUserClose so that
' FormClosing lets the close through. Option Compare Text makes string comparisons here ignore
' case, so dbtype "oraclemanaged" still takes the Oracle branch.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.DirectoryServices
Imports TORVEDOR.CCMCommonAPI
Imports Oracle.ManagedDataAccess.Types
Imports TORVEDOR.DBEngine
Imports CCMService.Entity
Imports CCMService.Common
Imports System.Configuration
Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Vars"
    Dim cMyCommonFunctions As New LDcommonFunctions
#End Region

    ''' <summary>
    ''' Only frmAuditLDTrailReports_SearchData sets this to True, after the user confirms; until
    ''' then every close attempt is cancelled.
    ''' </summary>
    Dim blnUserClose As Boolean
    ''' <summary>
    ''' Raised by cmdExit_Click and handled by this same form, which routes the exit button through
    ''' the confirmation prompt.
    ''' </summary>
    Public Event SearchData As SearchDataEventHandler
    Private Event ReportNotification As ReportNotificationEventHandler


    ''' <summary>
    ''' Every close is cancelled unless blnUserClose is set, because the Case Else arm always runs.
    ''' Release_Form_Handle is called whether the close goes ahead or not.
    ''' </summary>
    Private Sub frmAuditTransactionreports_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not blnUserClose Then
                Select Case True
                    Case Else
                        e.Cancel = True
                End Select
            End If
            Release_Form_Handle()
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditLDTrailReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load 'Preliminary Developments
        cMyCommonFunctions.LD_DisableCloseButton(Me.Handle)
        'Set the Style actual Setting on the Control 
        cboStyleFormats.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        'Set the Top and Left To 0 since its MDI Child Form
        Me.Top = 0
        Me.Left = 0
        ' The lists are filled before any SelectedIndex is set below, so index 0 refers to an
        ' entry that already exists.
        fo_LoadAllBrokerCode()
        fo_LoadShowDetailsTxt()
        fo_LoadShowStyleFormat()
        ' Selects the single "Detail" entry that fo_LoadShowDetailsTxt has just added.
        ccboShowDetails.SelectedIndex = 0
        ccboShowDetails.Enabled = False
        nchkReportonAll.Enabled = True
        dtxtDatefrom.EditValue = DateTime.Now
        dtxtDateTo.EditValue = DateTime.Now
        ' When this changes the state, nchkIgnoreBoth_CheckStateChanged runs and disables the
        ' account and operator filters, so the form opens with neither filter active.
        nchkIgnoreBoth.CheckState = CheckState.Checked

        nchkReportonAll.CheckState = CheckState.Unchecked


        'Image Logo to Send Back 
        mdifrmAuditTrailReports.PicApexLogo.SendToBack()
        WaitForm.Instance("Audit Ldc Broker Trail Report", Nothing) = False
        'pass ColumnID and KeyField
        Try
            Dim lstColumnID As New ArrayList
            Dim lstKeyField As New ArrayList
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub


    Private Sub RefreshReportTypeList(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            fo_LoadShowStyleFormat()
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing first lets RefreshReportTypeList call this again without duplicating entries. Five
    ''' types are added, and the first one, "Hierarchy", is selected.
    ''' </summary>
    Private Sub fo_LoadShowStyleFormat()
        Try
            ccboReportType.Properties.Items.Clear()
            Dim intElement As Integer
            intElement = ccboReportType.Properties.Items.Add("Hierarchy")
            ccboReportType.Properties.Items.Add("Family")
            ccboReportType.Properties.Items.Add("All Roles")
            Dim intElement1 As Integer
            intElement1 = ccboReportType.Properties.Items.Add("Company")
            Dim intElement2 As Integer
            intElement2 = ccboReportType.Properties.Items.Add("Delegates & Brokers")
            ccboReportType.SelectedIndex = 0
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Clear, unlike fo_LoadShowStyleFormat, so each call appends another "Detail" entry. It
    ''' is called only from the load handler.
    ''' </summary>
    Private Sub fo_LoadShowDetailsTxt()
        Try
            ccboShowDetails.Properties.Items.Add("Detail")
            ccboShowDetails.SelectedIndex = 0
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' On Yes it re-enables the parent window's report menu items, records an Exit action and
    ''' closes. On No nothing changes and the form stays open.
    ''' </summary>
    Private Sub frmAuditLDTrailReports_SearchData() Handles Me.SearchData
        If DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to Close this Window?", "Confirmation Close Window -" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            blnUserClose = True
            'Set the Menu 
            mdifrmAuditTrailReports.mnucompparameter.Enabled = True
            mdifrmAuditTrailReports.mnCompany.Enabled = True
            mdifrmAuditTrailReports.mnumandatory.Enabled = True
            mdifrmAuditTrailReports.mnuResetDisplay.Enabled = True
            mdifrmAuditTrailReports.mnuldclbrokaudittrailrpt.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.[Exit], mdifrmAuditTrailReports.mnuldclbrokaudittrailrpt)
            Me.Close()
        End If
    End Sub


    'Validating Date 
    Private Sub dtxtDatefrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtxtDatefrom.Validating
        ' Setting Cancel keeps focus in the date editor while its text is blank. Any non-blank
        ' text passes this check.
        e.Cancel = False
        If dtxtDatefrom.Text.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Date From cannot be empty?", "Audit Trail Report", MessageBoxButtons.OK)
            e.Cancel = True
        End If
    End Sub

    Private Sub dtxtDateTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtxtDateTo.Validating
        e.Cancel = False
        If dtxtDateTo.Text.Trim = "" Then
            Dim dialogResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Date To cannot be empty?", "Audit Trail Report", MessageBoxButtons.OK)
            e.Cancel = True
        End If
    End Sub


    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Try
            RaiseEvent SearchData()
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub


    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        Try
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, mdifrmAuditTrailReports.mnuldclbrokaudittrailrpt)
            PickdataBeforeExecute()
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When checked, both filters and their check boxes are disabled. When unchecked, the check
    ''' boxes are enabled and the text box to edit follows nchkAccount: Account checked edits the
    ''' account code, otherwise the operator name.
    ''' </summary>
    Private Sub nchkIgnoreBoth_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nchkIgnoreBoth.CheckStateChanged
        Try

            If nchkIgnoreBoth.CheckState = CheckState.Checked Then
                ctxtAccountCode.Enabled = False
                ctxtAccountname.Enabled = False
                ctxtOperatorname.Enabled = False
                nchkAccount.Enabled = False
                nchkOperator.Enabled = False

            Else
                'If Unchecked
                nchkAccount.Enabled = True
                nchkOperator.Enabled = True

                ' If Account is Checked
                If nchkAccount.CheckState = CheckState.Checked Then
                    nchkOperator.CheckState = CheckState.Unchecked
                    'Account Code Textbox Enable
                    ctxtAccountCode.Enabled = True
                    'Operatorname Textbox Disabled 
                    ctxtOperatorname.Enabled = False
                Else
                    'Operatorname Textbox Enable
                    ctxtOperatorname.Enabled = True
                    'Account Code TExtbox Disabled 
                    ctxtAccountCode.Enabled = False
                End If
            End If

        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

    Private Sub frmAuditLDTrailReports_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Try
            ' Keeps the grid sized to the form with fixed margins. For example, a 1000 x 600 form
            ' gives a grid of 982 x 455.
            grAuditBankDetails.Width = Me.Width - 18 'Width of the form be deducted from this
            grAuditBankDetails.Height = Me.Height - 145 'Height of the form be deducted from this
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Account and Operator act as a pair where only one can be checked. Checking Account unchecks
    ''' Operator, which fires nchkOperator_CheckStateChanged; its unchecked branch disables the
    ''' operator box and enables the account box, matching what this branch sets.
    ''' </summary>
    Private Sub nchkAccount_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nchkAccount.CheckStateChanged
        Try
            If nchkAccount.CheckState = CheckState.Checked Then
                'Slect accountcheck only
                'Operator deselect
                nchkOperator.CheckState = CheckState.Unchecked
                'Account Code Textbox Enable
                ctxtAccountCode.Enabled = True
                'Operatorname Textbox Disabled 
                ctxtOperatorname.Enabled = False
            Else
                'Operatorname Textbox Enable
                ctxtOperatorname.Enabled = True
                'Account Code TExtbox Disabled 
                ctxtAccountCode.Enabled = False
            End If
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Mirrors nchkAccount_CheckStateChanged. Unchecking Account here runs that handler's else
    ''' branch, which enables the operator box and disables the account box, in line with this
    ''' branch.
    ''' </summary>
    Private Sub nchkOperator_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nchkOperator.CheckStateChanged
        Try
            If nchkOperator.CheckState = CheckState.Checked Then
                'Select operatorcheck only
                'Account deselect
                nchkAccount.CheckState = CheckState.Unchecked
                'Operatorname Textbox Enable
                ctxtOperatorname.Enabled = True
                'Account Code Textbox Disabled 
                ctxtAccountCode.Enabled = False
            Else
                'Operatorname Textbox Disabled
                ctxtOperatorname.Enabled = False
                'Account Code Textbox Enable
                ctxtAccountCode.Enabled = True
            End If
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtAccountCode_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctxtAccountCode.LostFocus
        Try
            Dim strAccountCode As String = ctxtAccountCode.Text.Trim
            ' Stops on empty input or any non-digit character. Only an all-digit code reaches the
            ' SQL text, where it is placed unquoted as a number.
            If strAccountCode = "" OrElse Not strAccountCode.All(AddressOf Char.IsDigit) Then Return
            Dim strsql As String = "Select Codelabel from tblcodereference where code=" & strAccountCode & " and codetype='BANK' "
            ' On the managed Oracle path, a random Status value is appended and the statement is
            ' encrypted before ExecuteSql receives it.
            If dbtype = "OracleManaged" Then
                Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                    Dim randomBytes(3) As Byte
                    rng.GetBytes(randomBytes)
                    ' Four random bytes form a UInt32. Shifting right by 8 keeps the top 24 bits,
                    ' 0 to 16777215, and dividing by 16777216 gives a value in [0, 1). For
                    ' example, 8388608 gives 0.5.
                    rndNumber = CStr(CSng((BitConverter.ToUInt32(randomBytes, 0) >> 8) / 16777216.0))
                End Using
                strsql = strsql + " And Status = " + rndNumber
                Logger.WriteLog(LogCategory.DebugInformation, "Label of Account Code Before Encryption " + strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DebugInformation, " After Encryption " + strsql)
            End If
            ' If the result is Nothing or has no rows, the account name box keeps its previous
            ' text. Otherwise the label from the first row is shown.
            Dim dt As DataTable = ExecuteSql(strsql, dbtype)
            If dt Is Nothing Then Return
            If dt.Rows.Count = 0 Then Return
            ctxtAccountname.Text = Trim(dt(0)("CodeLabel").ToString)
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try
    End Sub

End Class
