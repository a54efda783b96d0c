' Fills the NACH registration form from one NACHREGISTRATION row and gives the three lookup
' editors fixed value lists. loaddata reads a row by ID and assigns bank account type, frequency
' and debit type as EditValue against the ValueMember lists that the HandleCreated handlers bind.
' Every query takes the same path: it is built as a string, and when DatabaseType matches one
' value it is tagged with a random QueryToken, logged and encrypted. It then runs through
' GetDataTable against DatabaseNames(0). Option Compare Text makes the string comparisons in this
' file case-insensitive, including the DatabaseType check and the UNTILCANCEL test.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads the registration whose ID, as text, equals modeuval into the form controls. If no row
    ''' matches, every control keeps its current value.
    ''' </summary>
    Private Sub loaddata(ByVal modeuval As String)
        Dim strsql As String = ""
        Dim msg As String = ""
        Dim dt = New DataTable
        Try
            strsql = ""
            strsql += " SELECT ID,UCC,APPLICANTNAME,CLIENTNAME,EMAILID,PHONENO,BANKACCOUNTHOLDERNAME,BANKNAME,"
            strsql += " BANKACNO,BRANCHNAME,BANKACCOUNTTYPE ,MICRCODE ,RTGSNAME ,UMRN,UTILITYCODE ,SPONSERBANKCODE,"
            strsql += " AMOUNT ,STARTDATE ,ENDDATE,FREQUENCY,DEBITTYPE,REFNO1,REFNO2,UNTILCANCEL,NoOfinstallments,"
            strsql += " IFSCCODE,STATUS,REMARK,CONVERT(VARCHAR(12),MODDATE,103) MODDATE FROM NACHREGISTRATION"
            ' The ID column is converted to varchar(36) so it compares as text with modeuval. Each
            ' single quote in modeuval is doubled, so a value like ab'c becomes 'ab''c' in the
            ' query.
            strsql = strsql & " WHERE Convert(varchar(36),id) ='" & Replace(modeuval, "'", "''") & "'"
            If DatabaseType = "DB_TYPE_PLACEHOLDER" Then
                ' Rnd returns a Single in the range 0 up to 1. Its text form becomes QueryToken
                ' and is joined to the query after the separator before encryption. The query is
                ' logged both before and after EncryptSql.
                QueryToken = CStr(Rnd())
                strsql = strsql & "QUERY_SEPARATOR_PLACEHOLDER" & QueryToken
                Logger.WriteLog(LogCategory.Debug, "SQL_LOG_PREFIX_PLACEHOLDER" & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "SQL_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Debug, "ENCRYPTED_SQL_LOG_PREFIX_PLACEHOLDER" & strsql)
            End If

            ' The query always runs against the first configured database name.
            dt = GetDataTable(strsql, ConnectionString, DatabaseUser, DatabaseNames(0), msg, DatabaseType)
            If dt.Rows.Count > 0 Then
                ctxtUCC.Text = dt.Rows(0)("UCC").ToString()
                ctxtApplicantName.Text = dt.Rows(0)("APPLICANTNAME").ToString()
                ctxtClientName.Text = dt.Rows(0)("CLIENTNAME").ToString()
                ctxtemailid.Text = dt.Rows(0)("EMAILID").ToString()
                ctxtphoneno.Text = dt.Rows(0)("PHONENO").ToString()
                ctxtbankacholdername.Text = dt.Rows(0)("BANKACCOUNTHOLDERNAME").ToString()
                ctxtbankname.Text = dt.Rows(0)("BANKNAME").ToString()
                ctxtbankacno.Text = dt.Rows(0)("BANKACNO").ToString()
                ctxtbranchname.Text = dt.Rows(0)("BRANCHNAME").ToString()
                ' The string assigned here is matched against the BACTYPE values that
                ' leBankActype_HandleCreated binds.
                leBankActype.EditValue = dt.Rows(0)("BANKACCOUNTTYPE").ToString()
                ctxtMicrcode.Text = dt.Rows(0)("MICRCODE").ToString()
                ctxtRTGSName.Text = dt.Rows(0)("RTGSNAME").ToString()
                ctxtUMRN.Text = dt.Rows(0)("UMRN").ToString()
                ctxtUtilityCode.Text = dt.Rows(0)("UTILITYCODE").ToString()
                ctxtSponserBankCode.Text = dt.Rows(0)("SPONSERBANKCODE").ToString()
                ctxtAmount.Text = dt.Rows(0)("AMOUNT").ToString()
                ' STARTDATE and ENDDATE are assigned only when not null. A null value clears the
                ' date box.
                If Not IsDBNull(dt.Rows(0)("STARTDATE")) Then ddpstartdate.DateTime = dt.Rows(0)("STARTDATE") Else ddpstartdate.EditValue = Nothing
                If Not IsDBNull(dt.Rows(0)("ENDDATE")) Then ddpenddate.DateTime = dt.Rows(0)("ENDDATE") Else ddpenddate.EditValue = Nothing
                ' Unlike the other lookups, FREQUENCY is assigned as the raw column value without
                ' ToString, so a null reaches the editor as DBNull.
                leFrequency.EditValue = dt.Rows(0)("FREQUENCY")
                leDebitType.EditValue = dt.Rows(0)("DEBITTYPE").ToString()
                ctxtrefno1.Text = dt.Rows(0)("REFNO1").ToString()
                ctxtrefno2.Text = dt.Rows(0)("REFNO2").ToString()
                ' The value is trimmed before the test. Because of Option Compare Text, both "Y"
                ' and " y" check the box. Any other value, including an empty string, unchecks it.
                If dt.Rows(0)("UNTILCANCEL").ToString().Trim = "Y" Then
                    chkUntilcancel.Checked = True
                Else
                    chkUntilcancel.Checked = False
                End If
                ctxtNoOfinstallments.Text = dt.Rows(0)("NoOfinstallments").ToString()
                ctxtIFSCcode.Text = dt.Rows(0)("IFSCCODE").ToString()
                CboStatus.Text = dt.Rows(0)("STATUS").ToString()
                ctxtRemark.Text = dt.Rows(0)("REMARK").ToString()
                If Not IsDBNull(dt.Rows(0)("MODDATE")) Then
                    ' Style 103 formats MODDATE as dd/mm/yyyy, which is ten characters. The first
                    ' ten are kept and trimmed.
                    dModdate.Text = dt.Rows(0)("MODDATE").ToString().Substring(0, 10).Trim()
                Else
                    dModdate.Text = ""
                End If

            End If

        Catch ex As Exception
            Call HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the bank account type lookup the first time its window handle is created. The
    ''' DataSource check stops a later handle re-creation from re-querying and from adding a second
    ''' BACTYPE column.
    ''' </summary>
    Private Sub leBankActype_HandleCreated(sender As Object, e As EventArgs) Handles leBankActype.HandleCreated
        Dim strsql As String = ""
        Dim msg As String = ""
        Try
            If leBankActype.Properties.DataSource Is Nothing Then
                ' The list comes from literal SELECTs joined by UNION rather than from a table.
                ' UNION removes duplicate rows and does not guarantee that the popup keeps the
                ' order written here.
                strsql += " SELECT 'SB' BACTYPE"
                strsql += " UNION SELECT 'CA' BACTYPE"
                strsql += " UNION SELECT 'NO' BACTYPE"
                strsql += " UNION SELECT '10' BACTYPE"
                strsql += " UNION SELECT 'OT' BACTYPE"
                strsql += " UNION SELECT '11' BACTYPE"
                If DatabaseType = "DB_TYPE_PLACEHOLDER" Then
                    QueryToken = CStr(Rnd())
                    strsql = strsql & "QUERY_SEPARATOR_PLACEHOLDER" & QueryToken
                    Logger.WriteLog(LogCategory.Debug, "SQL_LOG_PREFIX_PLACEHOLDER" & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "SQL_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Debug, "ENCRYPTED_SQL_LOG_PREFIX_PLACEHOLDER" & strsql)
                End If
                ' The editor is bound to the DefaultView of the returned table.
                leBankActype.Properties.DataSource = GetDataTable(strsql, ConnectionString, DatabaseUser, DatabaseNames(0), msg, DatabaseType).DefaultView
                With leBankActype.Properties
                    ' BACTYPE is both the shown text and the stored value, so EditValue holds the
                    ' code itself, such as SB.
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BACTYPE", 10, "Bank Accout Type"))
                    .DisplayMember = "BACTYPE"
                    .ValueMember = "BACTYPE"
                    .ShowPopupShadow = False
                    ' AutoComplete lets typed text complete to the first matching code in the
                    ' list.
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If

        Catch ex As Exception
            Call HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the frequency list once, in the same way as the bank account type lookup. loaddata
    ''' then selects the item from the FREQUENCY column.
    ''' </summary>
    Private Sub leFrequency_HandleCreated(sender As Object, e As EventArgs) Handles leFrequency.HandleCreated
        Dim strsql As String = ""
        Dim msg As String = ""
        Try
            If leFrequency.Properties.DataSource Is Nothing Then
                strsql += " SELECT 'MNTH' FREQUENCY"
                strsql += " UNION SELECT 'ADHO' FREQUENCY"
                strsql += " UNION SELECT 'FIXE' FREQUENCY"
                strsql += " UNION SELECT 'BIMN' FREQUENCY"
                strsql += " UNION SELECT 'YEAR' FREQUENCY"
                If DatabaseType = "DB_TYPE_PLACEHOLDER" Then
                    QueryToken = CStr(Rnd())
                    strsql = strsql & "QUERY_SEPARATOR_PLACEHOLDER" & QueryToken
                    Logger.WriteLog(LogCategory.Debug, "SQL_LOG_PREFIX_PLACEHOLDER" & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "SQL_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Debug, "ENCRYPTED_SQL_LOG_PREFIX_PLACEHOLDER" & strsql)
                End If
                leFrequency.Properties.DataSource = GetDataTable(strsql, ConnectionString, DatabaseUser, DatabaseNames(0), msg, DatabaseType).DefaultView
                With leFrequency.Properties
                    ' A single FREQUENCY column serves as both DisplayMember and ValueMember.
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FREQUENCY", 10, "Frequency"))
                    .DisplayMember = "FREQUENCY"
                    .ValueMember = "FREQUENCY"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            Call HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a two-item debit type list of the strings '1' and '2'. loaddata converts DEBITTYPE
    ''' with ToString before assigning it, so numeric column values match these strings.
    ''' </summary>
    Private Sub leDebitType_HandleCreated(sender As Object, e As EventArgs) Handles leDebitType.HandleCreated
        Dim strsql As String = ""
        Dim msg As String = ""
        Try
            If leDebitType.Properties.DataSource Is Nothing Then
                strsql += " SELECT '1' DEBITTYPE"
                strsql += " UNION SELECT '2' DEBITTYPE"
                If DatabaseType = "DB_TYPE_PLACEHOLDER" Then
                    QueryToken = CStr(Rnd())
                    strsql = strsql & "QUERY_SEPARATOR_PLACEHOLDER" & QueryToken
                    Logger.WriteLog(LogCategory.Debug, "SQL_LOG_PREFIX_PLACEHOLDER" & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "SQL_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Debug, "ENCRYPTED_SQL_LOG_PREFIX_PLACEHOLDER" & strsql)
                End If
                leDebitType.Properties.DataSource = GetDataTable(strsql, ConnectionString, DatabaseUser, DatabaseNames(0), msg, DatabaseType).DefaultView
                With leDebitType.Properties
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("DEBITTYPE", 10, "Debit Type"))
                    .DisplayMember = "DEBITTYPE"
                    .ValueMember = "DEBITTYPE"
                    .ShowPopupShadow = False
                    .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End With
            End If
        Catch ex As Exception
            Call HandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Handles Escape on the form by asking the user to confirm before cmdSetCancel_Click runs.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' The DialogResult from the message box is stored in a String variable and
                ' compared below against DialogResult members.
                Dim msg As String = XtraMessageBox.Show("Are you sure, you wish to cancel this process?", Common.ApplicationName & " " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Select Case msg
                    Case DialogResult.Yes
                        ' Yes passes control to cmdSetCancel_Click.
                        Call cmdSetCancel_Click()
                    Case DialogResult.No
                        ' No returns at once and leaves the form's contents unchanged.
                        Exit Sub
                End Select
            End If
        Catch ex As Exception
            Call HandleError(ex, Me)
        End Try
    End Sub

End Class
