' Option Compare Text makes every string comparison below case-insensitive, including the "ORA",
' "V", "True" and toolbar caption checks. The browse and search handlers build the same filter
' query from a chain of clause helpers, encrypt it for the "ORA" database type, and load the rows
' into gcDdtClientDetails. They then show a picker dialog and fill the screen from the chosen
' record. The modify handler checks the record's status and mandatory fields before it enables
' editing and locks the identity fields. Closing is refused while gcBlnDisplayMode is False, so
' CloseScreen sets it to True before it calls Me.Close.
Option Compare Text
Imports CCMService.FileIO
Imports CCMService
Imports CCMService.Authentication
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports DevExpress.XtraEditors
Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Toolbar helper that the modify handler uses to reset the bar; CloseScreen sets it to
    ''' Nothing.
    ''' </summary>
    Dim gcmnsfdlFunction As LDToolBar
    Dim gcdtProcDataSet As DataTable
    Dim gcLDcommonFunctions As LDcommonFunctions

    Dim cModifyFlag As String
    Dim gcBlnFromOpenDetails As Boolean
    Dim gcBlnDisplayMode As Boolean

    ''' <summary>
    ''' When this is "V", the modify handler skips the suspension check on cstat.
    ''' </summary>
    Private gcRecordStatus As String
    Private gcCurrRow As Integer
    ''' <summary>
    ''' Only values 2 and 4 allow modification of a record whose status is not "V".
    ''' </summary>
    Dim cstat As Integer
    ''' <summary>
    ''' Set to True in CloseScreen and passed to Dispose just before the form closes.
    ''' </summary>
    Dim SaveClick As Boolean

    ''' <summary>
    ''' Holds the rows returned by the latest browse or search query.
    ''' </summary>
    Dim gcDdtClientDetails As DataTable

    ''' <summary>
    ''' These private events are wired to the handlers below through Handles clauses.
    ''' </summary>
    Private Event BrowseClick As BrowseClickEventHandler
    Private Event CloseClick As CloseClickEventHandler
    Private Event SearchClick As SearchClickEventHandler

    Private Sub frmDpClientMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' While display mode is False, every close attempt is cancelled, such as the window's
            ' close button. CommonSaveHelpFile still runs in either case.
            If gcBlnDisplayMode = False Then

                e.Cancel = True
            Else

            End If
            CommonSaveHelpFile()
        Catch ex As Exception
            LDEvents(ex, Me)
        End Try
    End Sub

    Private Sub btnBrowsebtn_Click() Handles Me.BrowseClick
        Dim frmBrowse As New FrmCommonBrowse
        Dim pcBrowseQuery As String = ""
        Dim pcBrowseInputString As String = ""
        Try
            pcBrowseQuery = ""
            ' The fragments are appended in a fixed order: LDWhere first, then the filter clauses,
            ' an optional branch user clause, and LDOrder last.
            pcBrowseQuery = pcBrowseQuery & LDWhere()
            pcBrowseQuery = pcBrowseQuery & LDAndPartyCd(CCMService.Common.PartyCode, CDSL)
            pcBrowseQuery = pcBrowseQuery & LDAndType()
            pcBrowseQuery = pcBrowseQuery & LDandgener()
            pcBrowseQuery = pcBrowseQuery & LDandFrDate()
            pcBrowseQuery = pcBrowseQuery & LDandToDate()
            pcBrowseQuery = pcBrowseQuery & LDAndStatus()
            pcBrowseQuery = pcBrowseQuery & LdAndFilter()
            pcBrowseQuery = pcBrowseQuery & LdAndIncludeFlag()
            pcBrowseQuery = pcBrowseQuery & LDAndStat(CDSL)
            pcBrowseQuery = pcBrowseQuery & LDAndMklivdismk()
            pcBrowseQuery = pcBrowseQuery & LDAndExcludeFlag()
            ' Branch-level users get an extra clause from LDAndUserId.
            If gcUserLevel = UserLevel.Branch Then
                pcBrowseQuery = pcBrowseQuery & LDAndUserId("", "")
            End If
            pcBrowseQuery = pcBrowseQuery & LDOrder()

            ' For "ORA", a random nonce is appended after the gTokens(1) separator. The text is
            ' logged before and after encryption, and the encrypted form is what LD_DataSet and
            ' the browse dialog receive.
            If sqlType = "ORA" Then
                gcSqlNonce = CStr(Rnd())
                pcBrowseQuery = pcBrowseQuery & ApplicationConstants.gTokens(1) & gcSqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & pcBrowseQuery)
                pcBrowseQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(pcBrowseQuery, "<SQL_ENCRYPT_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & pcBrowseQuery)
            End If

            gcDdtClientDetails = LD_DataSet(pcBrowseQuery, sqlType)
            With frmBrowse
                .pcBrowFormCap = "cDsl Bo Id N Client Name"
                ' Semicolon-separated pairs of column name and width, joined by a hyphen.
                .pcColWidth = "Namecol-17000;ldcodecol-7000;nsdlboidcol-7000;cdslboidcol-7000"
                .pcBrowQuery = pcBrowseQuery
                .pcBrowseInputString = ""
                Dim frmBrowseResult4 As System.Windows.Forms.DialogResult = .ShowDialog(Me)
            End With

            ' An empty return string means the user picked nothing, so the screen is left as it
            ' was.
            If frmBrowse.pcBrowRetString = "" Then
                Exit Sub
            End If
            fillLdscr(frmBrowse.pcBrowRetString)
            ' Moves the navigator to the row reported by the dialog so that later navigation
            ' continues from the chosen record.
            DNFillDisplay.Position = CInt(frmBrowse.pnNetPosition)
        Catch ex As Exception
            LDEvents(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the same filter as the browse handler but appends no LDOrder clause. For "ORA", it
    ''' also decrypts the query and strips the nonce before handing it to the search dialog.
    ''' </summary>
    Private Sub Browse() Handles Me.SearchClick
        Dim frmSearch As New frmCommonSearch

        Dim pcSearchQuery = ""
        Try

            pcSearchQuery = ""
            pcSearchQuery = pcSearchQuery & LDWhere()
            pcSearchQuery = pcSearchQuery & LDAndPartyCd(CCMService.Common.PartyCode, CDSL)
            pcSearchQuery = pcSearchQuery & LDAndType()
            pcSearchQuery = pcSearchQuery & LDandgener()
            pcSearchQuery = pcSearchQuery & LDandFrDate()
            pcSearchQuery = pcSearchQuery & LDandToDate()
            pcSearchQuery = pcSearchQuery & LDAndStatus()
            pcSearchQuery = pcSearchQuery & LdAndFilter()
            pcSearchQuery = pcSearchQuery & LdAndIncludeFlag()
            pcSearchQuery = pcSearchQuery & LDAndStat(CDSL)
            pcSearchQuery = pcSearchQuery & LDAndMklivdismk()
            pcSearchQuery = pcSearchQuery & LDAndExcludeFlag()
            If gcUserLevel = UserLevel.Branch Then
                pcSearchQuery = pcSearchQuery & LDAndUserId("", "")
            End If
            If sqlType = "ORA" Then
                gcSqlNonce = CStr(Rnd())
                pcSearchQuery = pcSearchQuery & ApplicationConstants.gTokens(1) & gcSqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & pcSearchQuery)
                pcSearchQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(pcSearchQuery, "<SQL_ENCRYPT_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & pcSearchQuery)
            End If
            gcDdtClientDetails = LD_DataSet(pcSearchQuery, sqlType)

            If sqlType = "ORA" Then
                pcSearchQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(pcSearchQuery, "<SQL_DECRYPT_KEY>")
                ' Splitting on the separator and keeping element 0 removes the nonce. For example,
                ' "query" & gTokens(1) & "0.705" yields "query".
                Dim pcctmpstr As String() = Split(pcSearchQuery, ApplicationConstants.gTokens(1), -1, CompareMethod.Text)
                pcSearchQuery = pcctmpstr(0)

            End If
            ' This shared return variable is cleared before the dialog opens, so a value from an
            ' earlier search cannot carry over.
            pcSearchRetString = ""
            With frmSearch
                .pcSearchFormCap = "Browse for Master " & Me.Text

                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = pcSearchQuery
                .SearchFiledsList = "cDsl Bo Id;cDsl Bo Id;Client Name;Client Name"
                .ShowDialog(Me)
            End With

            If Not frmSearch.pcSearchRetString = "" Then
                ' The first gTokens(19)-separated field of the result is the key used to refill
                ' the screen. The controls are cleared first so no values from the previous record
                ' remain.
                Dim result() As String = Split(frmSearch.pcSearchRetString, gTokens(19), -1, CompareMethod.Text)
                gcMklivvalue = CType(result(0).ToString, String)

                gcLDcommonFunctions.LD_ClearControls(Me)
                fillLdscr(gcMklivvalue.ToString)
                DNFillDisplay.Position = frmSearch.pnNetPosition
            End If
        Catch ex As Exception
            ' Errors here are reported with Nothing rather than with this form.
            LDEvents(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Handles ModifyClick and exits silently when fExistGen returns False for the stored date-time
    ''' and key.
    ''' </summary>
    Private Sub Savehelpfile() Handles Me.ModifyClick
        Dim querykey = ""
        Dim fnamager = ""
        Dim dntfname = CCMDPMDateTime
        Dim dntpath = cKeyId

        If fExistGen(dntfname, dntpath) = False Then
            Exit Sub
        Else

            Try
                ' Modification needs a loaded record, which is detected by a non-empty client
                ' code.
                If ctxtclientcode.Text = "" Then
                    Dim fs_result_prodesc As System.Windows.Forms.DialogResult
                    fs_result_prodesc = XtraMessageBox.Show("Please select the record for modification ", "Modification " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If gcRecordStatus <> "V" Then
                    ' For example, a record with cstat = 3 and status "A" is refused with the
                    ' suspension message.
                    If Not cstat = 2 And Not cstat = 4 Then
                        XtraMessageBox.Show("Client is not suspended. Please suspend the client for modification", "Modification " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                End If
                ' The mandatory-field check runs only when control 16 is the text "True", compared
                ' without regard to case.
                If CDSLControls(16) = "True" Then
                    If Not ValCompParametersmandatory((gcCurrRow)) = True Then
                        Dim fs_result_prodesc As System.Windows.Forms.DialogResult
                        fs_result_prodesc = XtraMessageBox.Show("Mandatory field is empty", "Modification " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Else
                End If
                ' Marks the form as modifying, then enables editing, resets the toolbar, and turns
                ' off New and Delete.
                cModifyFlag = "M"
                gcLDcommonFunctions.LD_EnableChange(Me, True)
                gcmnsfdlFunction.LD_EnableDisableToolBar(brMainMenu, "")
                For Each BarItem In brMainMenu.Items
                    If BarItem.Caption = "New" Or BarItem.Caption = "Delete" Then
                        BarItem.Enabled = False
                    End If
                Next
                ' Navigation, refresh, transmit and the code and ID fields are locked so the
                ' record being edited cannot be switched or re-keyed.
                DNFillDisplay.Enabled = False
                leAcType.Enabled = False
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                BtnRefresh.Enabled = False
                btnTransmitInLD.Enabled = False
                ctxtLdCode.Enabled = False
                ctxtCdslBoId.Enabled = False
                ctxtNsdlBoId.Enabled = False

            Catch ex As Exception
                LDEvents(ex, Me)
            End Try
        End If
    End Sub
    Private Sub CloseScreen() Handles Me.CloseClick
        Try
            ' Choosing No leaves the form and all its state untouched.
            If XtraMessageBox.Show("Close Screen ?", "CCM - " & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Display mode must be True before Me.Close, otherwise the FormClosing handler
                ' would cancel the close.
                gcBlnFromOpenDetails = True
                gcBlnDisplayMode = True
                SaveClick = True
                ' Re-enables menu entries on the main menu form.
                With CType(frmMenu, frmMenu)
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnudpmodification.Enabled = True
                End With

                gcLDcommonFunctions.LD_ClearControls(Me)
                gcmnsfdlFunction = Nothing
                gcdtProcDataSet = Nothing
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(SaveClick)
                Me.Close()
                ' The shared connection is closed after the form, so any later database call must
                ' reopen it first.
                gcDbConnection.gcConn.Close()


            End If
        Catch ex As Exception
            LDEvents(ex, Me)
        End Try
    End Sub

End Class
