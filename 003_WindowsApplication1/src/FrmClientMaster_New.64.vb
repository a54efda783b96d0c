' Clears the entry controls that belong to the logged-in branch type, switches the CDSL dividend
' bank fields between auto and manual NRI modes, releases the form's tables on close, and checks a
' client code before a fetch. FetchClientDetails runs a chain of checks, and each one exits early
' when it fails. Only when all of them pass does it set msCode to "LD" and call
' chkInternetTrading. SetNRISetup does nothing while msCode is empty, so it acts only after such a
' fetch, or after other code sets msCode. Option Compare Text makes the string comparisons here
' ignore case, including the branch-name, NRI-mode and CS_INUSE checks.
Option Compare Text

Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim loToolBar As LDToolBar
    ''' <summary>
    ''' Empty until FetchClientDetails passes all of its checks and sets it to "LD". SetNRISetup
    ''' returns at once while it is empty.
    ''' </summary>
    Friend msCode As String
    ''' <summary>
    ''' moDtMain, moDtPrev, moDtCurr, moDtSav, moDtMainEntry, moDsClient and moDtClient are all set
    ''' to Nothing in oFormClosing, before Frm_Unload runs.
    ''' </summary>
    Dim moDtMain As DataTable
    Friend moDtMainEntry As DataTable
    Private moDsClient As DataSet
    Private moDtClient As DataTable
    ''' <summary>
    ''' While False, oFormClosing cancels the close request, so the form stays open.
    ''' </summary>
    Friend mbFormActive As Boolean
    Private moDtPrev As DataTable
    Private moDtCurr As DataTable
    Dim moDtSav As DataTable

    ''' <summary>
    ''' Picks what to blank from the branch type in LoginInfo(16): the loUsrNORBENODetails controls,
    ''' the loUsrSpecDetails controls, or the module-level reversal flags. A branch matching none of
    ''' the three names leaves everything untouched.
    ''' </summary>
    Friend Sub cffillblankifnorelatedsel()
        If LoginInfo(16) = loggedBranch.IO_FO_Name Then
            loUsrNORBENODetails.geSourceBranch.Text = ""
            loUsrNORBENODetails.geProfileCode.Text = ""
            loUsrNORBENODetails.geDSACode.Text = ""
            loUsrNORBENODetails.geBankDSTCode.Text = ""
            loUsrNORBENODetails.geAccessBranch.Text = ""
            loUsrNORBENODetails.geDealerCode.Text = ""
            loUsrNORBENODetails.geAgentCode.Text = ""
            loUsrNORBENODetails.geICMSDSTCode.Text = ""
            loUsrNORBENODetails.geSourceBankBranch.Text = ""
            loUsrNORBENODetails.geFranchiseeCode.Text = ""
            loUsrNORBENODetails.geTeamLeaderAgentCode.Text = ""
            loUsrNORBENODetails.geTeamLeaderDSTCode.Text = ""

            loUsrNORBENODetails.ctxtidbiaccountno.Text = ""
            loUsrNORBENODetails.ctxtDrawnonBank.Text = ""
            loUsrNORBENODetails.ddpidbichequedate.Text = ""
            loUsrNORBENODetails.ntxtidbichqamount.Text = ""
            loUsrNORBENODetails.ccboPayMentMode.Text = ""
            loUsrNORBENODetails.ctxtidbichqno.Text = ""
            ' Grids are cleared by dropping their DataSource rather than their text, so rows bound
            ' earlier disappear from view.
            loUsrNORBENODetails.grConDocumentProof.DataSource = Nothing
            loUsrNORBENODetails.ctxtCorporateName.Text = ""
            loUsrNORBENODetails.ctxtCorporateAddress.Text = ""

        ElseIf LoginInfo(16) = loggedBranch.Exemption_Branch_Name Then

            loUsrSpecDetails.ctxtAgentcode.Text = ""
            loUsrSpecDetails.ctxtAgentName.Text = ""
            loUsrSpecDetails.ctxtEmployeeName.Text = ""

            loUsrSpecDetails.ctxtProductname.Text = ""

            loUsrSpecDetails.ctxtSubProductName.Text = ""

            loUsrSpecDetails.ctxtEmployeeCode.Text = ""

            loUsrSpecDetails.ctxtProductcode.Text = ""
            loUsrSpecDetails.ctxtSubProductCode.Text = ""

            loUsrSpecDetails.ctxtPromoCode.Text = ""
            loUsrSpecDetails.ctxtRMCode.Text = ""

            loUsrSpecDetails.ctxtchannelcode.Text = ""

            loUsrSpecDetails.ctxtSCBCode.Text = ""
            loUsrSpecDetails.ctxtBankCity.Text = ""

            loUsrSpecDetails.ctxtLeadCode.Text = ""

            loUsrSpecDetails.ctxtSOCode.Text = ""
            loUsrSpecDetails.ctxtChannelPartner.Text = ""
            loUsrSpecDetails.ctxtEmployerName.Text = ""
            loUsrSpecDetails.ctxtAddress1.Text = ""
            loUsrSpecDetails.ctxtAddress2.Text = ""
            loUsrSpecDetails.ctxtAddress3.Text = ""
            loUsrSpecDetails.ctxtCity.Text = ""
            loUsrSpecDetails.ctxtPinCode.Text = ""
            loUsrSpecDetails.lestatelookup.Text = ""
            loUsrSpecDetails.ccboProfile.Text = ""
            loUsrSpecDetails.ccboSchemeType.Text = ""
            loUsrSpecDetails.ccboCDSILBilling.Text = ""
            loUsrSpecDetails.ccboBillCategory.Text = ""
            ' The occupation lookup loses its list first, then both its EditValue and its display
            ' text are blanked, so no earlier selection stays visible.
            loUsrSpecDetails.leOccupation.Properties.DataSource = Nothing
            loUsrSpecDetails.leOccupation.EditValue = ""
            loUsrSpecDetails.leOccupation.Text = ""
            loUsrSpecDetails.ddputistatusdate.Text = ""
            loUsrSpecDetails.ccboStatus.Text = ""
            loUsrSpecDetails.ccboAccountCategory.Text = ""
            loUsrSpecDetails.ctxtBankCityName.Text = ""

            loUsrSpecDetails.ccBoScheme.Text = ""
            loUsrSpecDetails.ccboLineofBusiness.Text = ""
            loUsrSpecDetails.ccboutiactype.Text = ""
            loUsrSpecDetails.ccbouticlienttype.Text = ""
            loUsrSpecDetails.grConUTIProof.DataSource = Nothing
            loUsrSpecDetails.grConUtiBankDetails.DataSource = Nothing
            loUsrSpecDetails.grConRejectionDetails.DataSource = Nothing
            loUsrSpecDetails.grConRejectionReason.DataSource = Nothing
            loUsrSpecDetails.grConcdd.DataSource = Nothing
            loUsrSpecDetails.grConcddother.DataSource = Nothing

        ElseIf LoginInfo(16) = loggedBranch.Exemption_Reversal_Branch_Name Then
            boolchkbounce = False
            boolchkunclear = False
            boolchkrefundable = False
            boolupdatebrokonscheme = False
            lcreversalbrokflag = ""
        End If
    End Sub

    ''' <summary>
    ''' lcNRISet must equal NRIAutoGlobal or NRIManualGlobal, ignoring case. Any other value changes
    ''' nothing.
    ''' </summary>
    Public Sub SetNRISetup(ByVal lcNRISet As String)
        Try
            If msCode = "" Then Exit Sub
            ' Auto mode disables the dividend bank fields, opens the NRI status,
            ' multiple-reference and dividend-bank grids for editing, ticks the NRI account flag
            ' and enables the currency lookup.
            If lcNRISet = NRIAutoGlobal Then
                loUsrLDDetails.ctxtldinternettradingclient.Text = NRIAutoGlobal
                Enablecdslbankdetails(False)
                loUsrLDDetails.grVwldnristatus.OptionsBehavior.Editable = True
                loUsrCDSLDetails.grvwcdslmultiplereffornri.OptionsBehavior.Editable = True
                loUsrCDSLDetails.grvwcdsldividendbankdetails.OptionsBehavior.Editable = True
                loUsrLDDetails.chkldnriacflag.CheckState = CheckState.Checked
                loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = False
                loUsrCDSLDetails.lecdslcurrency.Enabled = True
            ElseIf lcNRISet = NRIManualGlobal Then
                Enablecdslbankdetails(True)
                loUsrLDDetails.grVwldnristatus.OptionsBehavior.Editable = False
                loUsrCDSLDetails.grvwcdslmultiplereffornri.OptionsBehavior.Editable = False
                loUsrCDSLDetails.grvwcdsldividendbankdetails.OptionsBehavior.Editable = False
                loUsrLDDetails.chkldnriacflag.CheckState = CheckState.Unchecked
            End If
        Catch ex As Exception
            AddAppException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sets one Enabled state on all seven dividend bank controls at once. SetNRISetup passes False
    ''' for auto NRI and True for manual.
    ''' </summary>
    Public Sub Enablecdslbankdetails(ByVal lbenable As Boolean)
        loUsrCDSLDetails.ctxtcdsldivibankmicr.Enabled = lbenable
        loUsrCDSLDetails.ctxtcdsldivibankacnumber.Enabled = lbenable
        loUsrCDSLDetails.ctxtcdsldivibankecsflag.Enabled = lbenable
        loUsrCDSLDetails.ctxtcdsldivibankid.Enabled = lbenable
        loUsrCDSLDetails.ctxtcdsldividendflag.Enabled = lbenable
        loUsrCDSLDetails.lecdsldivibankactype.Enabled = lbenable
        loUsrCDSLDetails.lblcdsldivibankname.Enabled = lbenable
    End Sub

    ''' <summary>
    ''' When mbFormActive is True, validation is switched off, gbFormClosed is set, the MDI menu is
    ''' restored and the table fields are released. Frm_Unload runs last.
    ''' </summary>
    Private Sub oFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim lcBrokScheme As String = ""
        Try
            If mbFormActive = False Then
                e.Cancel = True
            Else
                DxValidationProvider1.DisableValidation()
                gbFormClosed = True
                Dim loform As New Form
                ' ActiveMdiChild may be Nothing, and in that case the logo panels are left where
                ' they are.
                loform = frmMenu.ActiveMdiChild
                With frmMenu
                    If loform Is Nothing Then
                    Else
                        ' The two logo panels are sent to the back only when a different child
                        ' form is active. When this form is the active child, they stay put.
                        If loform.Name <> Me.Name Then
                            .PnlCntrApexlogo.SendToBack()
                            .PnlApexMoto.SendToBack()
                        Else
                        End If
                    End If

                    ' These four menu items are enabled on each close that gets past the
                    ' mbFormActive check, whichever child is active.
                    .mnucompparameter.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                End With
                ' ActForm is cleared and the tables released before Frm_Unload is called, so the
                ' fields already hold Nothing when it runs.
                ActForm = False
                moDtMain = Nothing
                moDtPrev = Nothing
                moDtCurr = Nothing
                moDtSav = Nothing
                moDtMainEntry = Nothing
                moDsClient = Nothing
                loToolBar = Nothing
                moDtClient = Nothing
                Frm_Unload()
            End If
        Catch ex As Exception
            AddAppException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the FetchClient event is raised. In order, it needs CheckScheme to succeed, a
    ''' non-empty lcBranchCode, a non-empty client code, a CLICODES row under depository, and a
    ''' CSCDDTL brokerage receipt transfer row. Each failed check exits early.
    ''' </summary>
    Private Sub FetchClientDetails() Handles Me.FetchClient
        Dim datClicode As DataTable
        Dim sqlstr As String = ""
        Dim errStr As String = ""

        Try
            Dim lcCSCode As String
            Dim lcSchemeFlag As String = "N"
            Dim strerror As String = ""
            ' lcSchemeFlag starts as "N" and strerror as empty. A False result ends the fetch
            ' without any message here.
            If CheckScheme(lcSchemeFlag, strerror) = False Then
                Exit Sub
            End If

            ' An empty branch code also ends the fetch without a message.
            If lcBranchCode = "" Then Exit Sub

            If ctxtClientCode.Text = "" Then
                Dim sMessageBoxValue As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Client Code to Fetch" & vbCrLf & "Please Try Again...", NRIAuto & Text)
                Exit Sub
            Else
                sqlstr = ""
                ' Single quotes in the code are doubled for the SQL literal, so O'K becomes O''K.
                ' This query trims the code but keeps its case; the CSCDDTL query below also
                ' uppercases it.
                sqlstr = sqlstr & "SELECT CS_PAYTYPE,CS_INUSE,CS_RELEVAL,CS_CSCODE,cs_clicode,CS_STATUS2,CS_STATUS3,CS_ORIGCODE " & _
                            " FROM CLICODES WHERE cs_REMARK1='UNDER DEPOSITORY' AND CS_CSCODE ='" & Replace(ctxtClientCode.Text.Trim(), "'", "''") & "'"

                ' When DevelopmentServer is 1, the statement is logged and passed through
                ' CommonCryptoEngine.EncryptSql before FetchData. The same block appears before
                ' each query.
                If DevelopmentServer = 1 Then
                    sqlstrGlobal = CStr(Rnd())
                    sqlstr = sqlstr & "" & sqlstrGlobal
                    Logger.WriteLog(LogCategory.Information, "Global SQL : " & sqlstr)
                    sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, SQLENCRYPTED)
                End If

                datClicode = ClsDBDaL.FetchData(sqlstr, OraConstring, OraProvider, DbOperationModes(0), errStr, DevelopmentServer)

                ' Nothing and an empty table are handled alike: the client is reported as not
                ' under depository, the cursor is reset and the fetch stops.
                If datClicode Is Nothing OrElse datClicode.Rows.Count = 0 Then               'Add in Cd information
                    Dim sMessageBoxValue As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Selected client is not under depository" & vbCrLf & "Please check clicodes table with Cs_remark1 as 'Under Depository'!", NRIAuto & Text)
                    Me.Cursor = Cursors.Arrow
                    If datClicode IsNot Nothing Then datClicode.Dispose()
                    Exit Sub
                End If
                datClicode = Nothing


                ' CSCDDTL rows with status 'D' are skipped, and a null status counts as 'A'. A
                ' null CS_INUSE comes back as 'N'.
                sqlstr = "SELECT CS_CSCODE,NVL(CS_INUSE,'N') CS_INUSE, CSCDDTL.CSCDDTL_CSCODE FROM CLICODES,CSCDDTL WHERE" & _
                        " CSCDDTL.CSCDDTL_REMARK1='BROKERAGE RECIPT TRANSFER' AND CLICODES.CS_CSCODE = CSCDDTL.CSCDDTL_CSCODE" & _
                        " AND NVL(CSCDDTL.CSCDDTL_STATUS,'A')<>'D' AND CLICODES.CS_CSCODE='" & Replace(UCase(ctxtClientCode.Text.Trim()), "'", "''") & "'"

                If DevelopmentServer = 1 Then
                    sqlstrGlobal = CStr(Rnd())
                    sqlstr = sqlstr & "" & sqlstrGlobal
                    Logger.WriteLog(LogCategory.Information, "Global SQL : " & sqlstr)
                    sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, SQLENCRYPTED)
                End If

                datClicode = ClsDBDaL.FetchData(sqlstr, OraConstring, OraProvider, DbOperationModes(0), errStr, DevelopmentServer)
                lcCSCode = ""
                If Not datClicode Is Nothing Then
                    If datClicode.Rows.Count > 0 Then
                        ' Each row overwrites lcCSCode, so the last row decides: rows "Y" then "N"
                        ' give "N". A row with any other value leaves the earlier result. Since
                        ' comparison ignores case, a lower-case "y" also matches.
                        For intIndex As Integer = 0 To datClicode.Rows.Count - 1
                            If datClicode.Rows(intIndex).Item("CS_INUSE") = "Y" Then
                                lcCSCode = "Y"
                            ElseIf datClicode.Rows(intIndex).Item("CS_INUSE") = "N" Then
                                lcCSCode = "N"
                            End If
                        Next
                    End If
                    datClicode.Dispose()
                End If

                datClicode = Nothing

                ' Only an empty result stops the fetch here. "N" passes just as "Y" does, so the
                ' in-use flag itself never blocks it.
                If lcCSCode = "" Then
                    Dim sMessageBoxValue As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Brokerage Recipt Transfer C/S Code is not fetched, Please enter in C/S Codes table", NRIAuto & Text)
                    Exit Sub
                End If

                sqlstr = ""
                sqlstr = sqlstr & "" & Replace(ctxtClientCode.Text, "'", "''") & "'"

                If DevelopmentServer = 1 Then
                    sqlstrGlobal = CStr(Rnd())
                    sqlstr = sqlstr & "" & sqlstrGlobal
                    Logger.WriteLog(LogCategory.Information, "Global SQL : " & sqlstr)
                    sqlstr = CommonCryptoEngine.EncryptSql(sqlstr, SQLENCRYPTED)
                End If

                datClicode = ClsDBDaL.FetchData(sqlstr, OraConstring, OraProvider, DbOperationModes(0), errStr, DevelopmentServer)
                If Not datClicode Is Nothing Then
                    If datClicode.Rows.Count > 0 Then
                        If datClicode.Rows(0).Item("").ToString() = "" Then
                            Dim sMessageBoxValue As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", NRIAuto & Text)
                            Exit Sub
                        End If
                        If datClicode.Rows(0).Item("").ToString() = "" Then
                            If LoginInfo(16) <> "" Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("", NRIAuto & Text)
                                Exit Sub
                            End If
                        ElseIf datClicode.Rows(0).Item("").ToString() = "" Then
                            Dim sMessageBoxValue As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", NRIAuto & Text)
                            Exit Sub
                        End If
                    End If
                End If

                If datClicode IsNot Nothing AndAlso datClicode.Rows.Count > 0 AndAlso datClicode.Rows(0).Item("").ToString() = "LD" Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show("", "", MessageBoxButtons.YesNo) = DialogResult.No Then
                        datClicode.Dispose()
                        Exit Sub
                    End If
                End If
                If datClicode IsNot Nothing Then datClicode.Dispose()

                ' Reaching this line means every earlier check passed, and from here on
                ' SetNRISetup takes effect.
                msCode = "LD"

                ' The condition is always true, so chkInternetTrading runs on each successful
                ' fetch under a wait cursor. If it throws, the Catch block restores the arrow
                ' cursor.
                If 1 = 1 Then    'Cds Internet Check
                    Me.Cursor = Cursors.WaitCursor
                    Call chkInternetTrading()
                    Me.Cursor = Cursors.Arrow
                End If

            End If


        Catch ex As Exception
            ' Any exception restores the arrow cursor and is logged through AddAppException.
            ' msCode keeps whatever value it held when the exception was raised.
            Me.Cursor = Cursors.Arrow
            AddAppException(ex, Nothing)
        End Try
    End Sub


End Class
