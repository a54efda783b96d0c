' Loads, checks and browses NACH registration entries for a UCC (client user code) through the
' form's search, browse and display events. Search and browse use shared dialog forms and the
' middleware list call in Browsing. Display first checks the UCC against the database, then calls
' Browsing. A successful Browsing runs mnuUnAuthorize_Click, which resets the form and reloads the
' record through GetData_HOLDNACHCODE. Option Compare Text makes every string comparison here
' case-insensitive, so a pcAddMode of "y" matches "Y" and a caption of "ADD" matches "Add".
Option Compare Text
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.Text
Imports System.IO
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports CCMService.Common
Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Customer key handed to GetData_HOLDNACHCODE by the display and reload paths.
    ''' </summary>
    Dim pnCustUserID As Integer
    Private clsCommFun As LDcommonFunctions
    ''' <summary>
    ''' Mode text: eBrowse sets it to "UCC Name", eDisplay treats "Y" as add mode, and Browsing
    ''' sends it as the pcUtilityCode entry.
    ''' </summary>
    Dim pcAddMode As String

    ''' <summary>
    ''' Opens the common search dialog over four fields and loads the record whose code is the first
    ''' pipe-separated field of the chosen row.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_eSearch() Handles Me.eSearch
        Dim searchBrowse As New frmCommonSearch
        Dim searchQuery As String = ""
        Dim ResStr As String()
        Dim condition As String = ""
        Try
            searchQuery = ""
            searchQuery = searchQuery & ""
            searchQuery = searchQuery & ""
            searchQuery = searchQuery & ""
            searchQuery = searchQuery & ""

            With searchBrowse
                pcBrowRetString = ""
                .Text = "Utility Code / Sponser Bank Code (ON-ID Wise)"
                .StartPosition = FormStartPosition.CenterParent
                .SearchFiledsList = "UtilityCode|ClientCode|ApplicantCode|ProductCode"
                .SearchSQL = searchQuery
                Dim txtStr As String = .ctxtSreachText.Text.ToUpper
                Dim DilogSearchResult As System.Windows.Forms.DialogResult = .ShowDialog
                ' A blank result list means nothing was picked, so the form is left unchanged.
                If .ResultList.Trim = "" Then
                    Return
                End If
            End With
            ' The return string holds the selected row's columns joined by pipes, and index 0 is
            ' passed on as the code.
            ResStr = Split(searchBrowse.pcSearchRetString, "|")

            Call GetData_HOLDNACHCODE(ResStr(0).ToString)

        Catch ex As Exception
            Call DisplayErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the list browse and, if a browse row comes back, clears the form for a fresh entry with
    ''' both dates set to today.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_eBrowse() Handles Me.eBrowse
        Dim searchBrowse As FrmCommonBrowse
        Dim browSQL As String
        Try
            searchBrowse = New FrmCommonBrowse
            pcAddMode = "UCC Name"
            browSQL = String.Empty
            ' Browsing fills browSQL with its returned message text; a False result (No, Cancel or
            ' a nonzero status) ends the event here.
            If Browsing(browSQL) = False Then Exit Sub

            Dim ResultList As DialogResult = ShowMessageBox(browSQL, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            If searchBrowse.pcBrowRetString = "" Then
                Return
            End If

            clsCommFun.LD_ClearControls(Me)
            ddpstartdate.DateTime = Now.Date
            ddpenddate.DateTime = Now.Date
            ' Turning Add off after the clear keeps a new record from being added from this state.
            For Each menuitems In brMainMenu.Items
                If menuitems.caption = "Add" Then
                    menuitems.enabled = False
                End If
            Next

        Catch ex As Exception
            Call DisplayErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the typed UCC against the database, then runs the list browse and reloads the form.
    ''' </summary>
    Private Sub frmNachRegistrationEntry_eDisplay() Handles Me.eDisplay
        Dim searchBrowse As New FrmCommonBrowse
        Dim browSQL As String = ""
        Dim commaSeperatedcolumns As String = ""
        Dim dt As New DataTable
        Try
            If (Not Validate_Module()) Then Exit Sub
            Dim browMsg As String = String.Empty
            ' In add mode the UCC must not already exist in CLIENTCODEDETAILS; doubling quotes
            ' turns O'Neil into O''Neil so the value stays inside the SQL literal.
            If pcAddMode = "Y" Then
                browSQL = ""
                browSQL = "SELECT CCD.CSD_USERCODE  FROM CLIENTCODEDETAILS CCD"
                browSQL = browSQL & " WHERE CCD.CSD_USERCODE = '" & ctxtUCC.Text.Replace("'", "''") & "'"
                If gDbType = gOracle Then
                    Dim saltBytes(2) As Byte
                    Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                        rng.GetBytes(saltBytes)
                    End Using
                    ' Three random bytes form a 24-bit number that is scaled into the range 0 to
                    ' just under 1; bytes 128, 0, 0 give 8388608 / 16777216 = 0.5. The salt is
                    ' appended to the query before it is encrypted.
                    gSqlSalt = CStr(CSng(saltBytes(0) * 65536 + saltBytes(1) * 256 + saltBytes(2)) / 16777216.0F)
                    browSQL = browSQL & "" & gSqlSalt
                    Logger.WriteLog(LogCategory.Debug, "" & browSQL)
                    browSQL = CommonCryptoEngine.EncryptSql(browSQL, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & browSQL)
                End If
                ' Any row returned means the UCC is a duplicate, so the warning is shown and
                ' nothing else runs.
                dt = ExecuteSqlDataTable(browSQL, gDbType)
                If dt.Rows.Count > 0 Then
                    Dim ResultList As DialogResult = XtraMessageBox.Show("UCC Exist already... Pls Check the same in Addition Mode...")
                    Exit Sub

                End If
            End If
            browSQL = ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & ""
            browSQL = browSQL & "" & ctxtUCC.Text.Trim.Replace("'", "''") & ""
            browSQL = browSQL & ""
            ' Only middleware connections get the extra condition from GetSqlCondition.
            If gConnectionMode = ConnectionMode.Middleware Then browSQL = browSQL & GetSqlCondition("", "")
            If gDbType = gOracle Then
                Dim saltBytes(2) As Byte
                Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                    rng.GetBytes(saltBytes)
                End Using
                ' Here a new salt is drawn and gSqlSalt is overwritten for this second query.
                gSqlSalt = CStr(CSng(saltBytes(0) * 65536 + saltBytes(1) * 256 + saltBytes(2)) / 16777216.0F)
                browSQL = browSQL & "" & gSqlSalt
                Logger.WriteLog(LogCategory.Debug, "" & browSQL)
                browSQL = CommonCryptoEngine.EncryptSql(browSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "" & browSQL)
            End If
            ' No rows means the UCC has no data, so focus returns to the UCC box for correction.
            dt = CCMMiddlewareService.FetchDataTable(browSQL, gSkey, gcompny, gbtype(0), commaSeperatedcolumns, gDbType)
            If dt.Rows.Count = 0 Then
                XtraMessageBox.Show("Invalid UCC Code, No DATA is avilable for this AMC...", "Alert")
                ctxtUCC.Focus()
                Exit Sub
            End If

            ' Browsing returns its middleware message through browMsg, which is then shown to the
            ' user.
            If (Not Browsing(browMsg)) Then Exit Sub
            ShowMessageBox(browMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            If searchBrowse.pcBrowRetString = "" Then
                Return
            End If

            clsCommFun.LD_ClearControls(Me)
            GetData_HOLDNACHCODE(pnCustUserID)
        Catch ex As Exception
            Call DisplayErrorMsg(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Resets the form to read-only with every menu item except Add enabled, then reloads the
    ''' record by pnCustUserID; Browsing calls it after a successful fetch.
    ''' </summary>
    Private Sub mnuUnAuthorize_Click()
        Try
            clsCommFun.LD_ClearControls(Me)
            Call LD_ReadOnly_new(Me, True)
            For Each menuitems In brMainMenu.Items
                If menuitems.caption = "Add" Then
                    menuitems.enabled = False
                Else
                    menuitems.enabled = True
                End If
            Next
            ctxtUCC.Focus()
            Call GetData_HOLDNACHCODE(pnCustUserID)
        Catch ex As Exception
            Call DisplayErrorMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether to browse; on Yes, sends every form field as a "name|value" pair to the
    ''' middleware browse call. It returns True only when the status is "0". No ends the function
    ''' without assigning a result, so it returns False.
    ''' </summary>
    Private Function Browsing(ByRef errorMsg As String) As Boolean
        Dim dresult As DialogResult
        Dim message As String = "Browse data based on " & Me.Text
        dresult = XtraMessageBox.Show("Do you want to browse UCC List Wise", message, MessageBoxButtons.YesNoCancel)
        If dresult = System.Windows.Forms.DialogResult.Yes Then
            ' The wait form is shown here and not hidden anywhere in this method.
            WaitForm.Instance.Visible = True
            Dim strValue As ArrayList = New ArrayList
            With strValue
                strValue.Add("pcModule" & strPipe & "NACH")
                ' This entry carries pcAddMode, while the similarly named pcUtilitycode entry
                ' below carries the utility code textbox.
                strValue.Add("pcUtilityCode" & strPipe & pcAddMode)
                strValue.Add("pcNACHCode" & strPipe & ctxtUCC.Text.Trim)
                strValue.Add("pcApplicantname" & strPipe & ctxtApplicantName.Text.Trim)
                strValue.Add("pcClientname" & strPipe & ctxtClientName.Text.Trim)
                strValue.Add("pcEmailid" & strPipe & ctxtemailid.Text.Trim)
                strValue.Add("pcPhoneNo" & strPipe & ctxtphoneno.Text.Trim)
                strValue.Add("pcbankacountholdername" & strPipe & ctxtbankacholdername.Text.Trim)
                strValue.Add("pcbankname" & strPipe & ctxtbankname.Text.Trim)
                strValue.Add("pcbankacountno" & strPipe & ctxtbankacno.Text.Trim)
                strValue.Add("pcbankbranchname" & strPipe & ctxtbranchname.Text.Trim)
                strValue.Add("pcbankaccounttype" & strPipe & leBankActype.EditValue)
                strValue.Add("pcMicrcode" & strPipe & ctxtMicrcode.Text.Trim)
                strValue.Add("pcRTGSCode" & strPipe & ctxtRTGSName.Text.Trim)
                strValue.Add("pcUMRN" & strPipe & ctxtUMRN.Text.Trim)
                strValue.Add("pcUtilitycode" & strPipe & ctxtUtilityCode.Text.Trim)
                strValue.Add("pcSpornserbankcode" & strPipe & ctxtSponserBankCode.Text.Trim)
                strValue.Add("pcAmount" & strPipe & ctxtAmount.Text.Trim)
                ' At most the first ten characters of the date text are sent; shorter or blank
                ' date text is sent as it is.
                strValue.Add("pcStartDate" & strPipe & Microsoft.VisualBasic.Left(ddpstartdate.Text.ToString, 10))
                strValue.Add("pcEndDate" & strPipe & Microsoft.VisualBasic.Left(ddpenddate.Text.ToString, 10))
                strValue.Add("pcFrequency" & strPipe & leFrequency.EditValue)
                strValue.Add("pcDebitType" & strPipe & leDebitType.EditValue)
                strValue.Add("pcReferanceno1" & strPipe & ctxtrefno1.Text)
                strValue.Add("pcReferanceno2" & strPipe & ctxtrefno2.Text)
                ' The until-cancel checkbox goes out as 1 when checked and 0 otherwise.
                strValue.Add("pcUntilcancel" & strPipe & IIf(chkUntilcancel.Checked = True, 1, 0))
                strValue.Add("pcNoofinstallments" & strPipe & ctxtNoOfinstallments.Text.Trim)
                strValue.Add("pcIFSCcode" & strPipe & ctxtIFSCcode.Text.Trim)
                ' An empty status box is sent as 0 rather than as blank text.
                strValue.Add("pcStatus" & strPipe & IIf(CboStatus.Text.Trim = "", 0, CboStatus.Text.Trim))
                strValue.Add("pcRemark" & strPipe & ctxtRemark.Text.Trim)

            End With
            Dim getList = CCMMiddlewareService.Fetch(pcMIDDLEWARE_NACHCODEBrowse, strValue, gSkey, gcompny, gbtype(0), 1)

            ' Output splits the reply on pipes; on success its second field becomes the caller's
            ' message.
            Dim Output() As String = Split(getList, strPipe)
            ' Any status other than "0" is treated as a failure: the reply is shown and False is
            ' returned.
            If getList(0, 2).ToString() <> "0" Then
                Dim dresult1 As DialogResult = ShowMessageBox(getList, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Browsing = False
            Else
                ctxtUCC.Focus()
                ' On success the form is reset and reloaded before the message is handed back.
                Call mnuUnAuthorize_Click()
                errorMsg = Output(1).Trim
                Browsing = True
            End If
        ElseIf dresult = System.Windows.Forms.DialogResult.Cancel Then
            Return False
        End If
    End Function

End Class
