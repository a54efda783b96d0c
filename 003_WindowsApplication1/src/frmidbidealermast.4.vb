' Loads one dealer's master record into the form's editors, turns toolbar clicks into form events,
' and resets the form for a new entry. SelectData builds a filter from column constants and the
' quoted dealer code, optionally tags and encrypts it, fetches rows through
' MainModule.GetDealerDetails, and copies the first row into the controls. brMainMenu_ItemClick
' only raises one of nine public events, so the actual New, Save, Find and other work happens in
' whichever handlers subscribe. Clear runs on evtClearControls and puts the form into add mode.
' Option Compare Text makes the string comparisons below, such as against cYes and the toolbar
' item names, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpellChecker.Parser
Imports CCMService.Common
Imports DevExpress.XtraLayout.Filtering.Templates
Imports System.Net.Mail
Imports itextsharp.text.pdf
Imports iTextSharp.text

Partial Public Class frmidbidealermast
    Inherits XtraForm

    Public Event evtNew As evtNewEventHandler
    Public Event evtSave As evtSaveEventHandler
    Public Event evtFind As evtFindEventHandler
    Public Event evtDelete As evtDeleteEventHandler
    Public Event evtPrint As evtPrintEventHandler
    Public Event evtCancel As evtCancelEventHandler
    Public Event evtRefresh As evtRefreshEventHandler
    Public Event evtEdit As evtEditEventHandler
    Public Event evtClose As evtCloseEventHandler

    Private Sub SelectData(ByVal strDealercode As String)
        Try
            Dim dtDealerDetail As DataTable
            Dim strWhere As String = ""
            ' In VB, comparing a String to Nothing with = is also true for an empty string, so
            ' both a missing code and "" leave the form untouched.
            If strDealercode = Nothing Then Exit Sub
            Dim strErr As String = ""
            strWhere = ""

            strWhere &= strcrt
            strWhere &= cMSTDEALERDETAIL
            strWhere &= cDealerCode
            strWhere &= cEqual
            ' Single quotes are doubled so the code stays inside the quoted literal, e.g. O'Neil
            ' becomes O''Neil.
            strWhere = strWhere & gs_Quote & strDealercode.Trim().Replace("'", "''") & gs_Quote

            ' Only when gs_CRTVersion is "1" is a random value from Rnd appended after "~" and the
            ' whole filter encrypted; the filter is logged both before and after encryption.
            If gs_CRTVersion = "1" Then
                gs_RandomNo = CStr(Rnd())
                strWhere = strWhere & "~" & gs_RandomNo
                Logger.WriteLog(LogCategory.Info, "SelectData : strWhere Query : " & strWhere)
                strWhere = CommonCryptoEngine.EncryptSql(strWhere, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.Info, "SelectData : Final strWhere Query : " & strWhere)
            End If

            dtDealerDetail = MainModule.GetDealerDetails(strWhere, gs_ServerCode, gs_AccessCode, gs_ApplicationSid(0), strErr, gs_CRTVersion)
            ' A status that does not start with OraProperSid is shown to the user without its
            ' first two characters, but execution still continues to the row check.
            If strErr.Trim().Substring(0, 2) <> OraProperSid Then XtraMessageBox.Show(strErr.Substring(2).Trim(), cErr & Me.Text, MessageBoxButtons.OK)
            ' With no rows, the controls keep whatever they held before.
            If dtDealerDetail.Rows.Count = 0 Then Exit Sub

            '--------------------------------------Dealer Master---------------------------
            ctxtDealerCode.Text = Trim(dtDealerDetail(0)(cDealerCode).ToString())
            ctxtDealerName.Text = Trim(dtDealerDetail(0)(cDealerName).ToString())
            leRegionCode.Text = Trim(dtDealerDetail(0)(cRegionCode).ToString())
            ctxtNORBENORegionName.Text = Trim(dtDealerDetail(0)(cNORBENORegionName).ToString())
            leBranchCode.Text = Trim(dtDealerDetail(0)(cBranchCode).ToString())
            ctxtNORBENOBranchName.Text = Trim(dtDealerDetail(0)(cNORBENOBranchName).ToString())
            leTeamLeaderId.Text = Trim(dtDealerDetail(0)(cTeamLeaderId).ToString())
            ctxtNORBENOTeamLeaderName.Text = Trim(dtDealerDetail(0)(cNORBENOTeamLeaderName).ToString())
            leFranchiseeID.Text = Trim(dtDealerDetail(0)(cFranchiseeId).ToString())
            ctxtFranchiseeName.Text = Trim(dtDealerDetail(0)(cFranchiseeName).ToString())
            leAgentCode.Text = Trim(dtDealerDetail(0)(cAgentCode).ToString())
            ctxtNORBENOAgentname.Text = Trim(dtDealerDetail(0)(cNORBENOAgentName).ToString())
            ctxtPanNumber.Text = Trim(dtDealerDetail(0)(cPanNo).ToString())
            ctxtAddress1.Text = Trim(dtDealerDetail(0)(cAddress1).ToString())
            ctxtAddress2.Text = Trim(dtDealerDetail(0)(cAddress2).ToString())
            ctxtAddress3.Text = Trim(dtDealerDetail(0)(cAddress3).ToString())
            leCityMast.Text = Trim(dtDealerDetail(0)(cCityCode).ToString())
            ctxtPinCode.Text = Trim(dtDealerDetail(0)(cPinCode).ToString())
            leStateMast.Text = Trim(dtDealerDetail(0)(cStateCode).ToString())
            ctxtCountry.Text = Trim(dtDealerDetail(0)(cCountry).ToString())
            ctxtPhonenumber.Text = Trim(dtDealerDetail(0)(cPhoneNumber).ToString())
            ctxtFaxnumber.Text = Trim(dtDealerDetail(0)(cFaxNumber).ToString())
            ctxtMobileNumber.Text = Trim(dtDealerDetail(0)(cMobileNumber).ToString())
            ' IIf yields 1 or 0, which is converted to Boolean for Checked, so any value other
            ' than cYes leaves the box unticked.
            chkSendSMS.Checked = IIf(Trim(dtDealerDetail(0)(cSendSMS).ToString()) = cYes, 1, 0)
            ctxtEmailID.Text = Trim(dtDealerDetail(0)(cEmailID).ToString())
            ctxtContactPerson.Text = Trim(dtDealerDetail(0)(cContactPerson).ToString())
            ctxtBankName.Text = Trim(dtDealerDetail(0)(cBankName).ToString())
            ctxtBranchName.Text = Trim(dtDealerDetail(0)(cBranchName).ToString())
            ctxtAccountNumber.Text = Trim(dtDealerDetail(0)(cAccountNumber).ToString())
            ctxtMICRCode.Text = Trim(dtDealerDetail(0)(cMICRCode).ToString())
            chkEmployee.Checked = IIf(Trim(dtDealerDetail(0)(cEmployee).ToString()) = cYes, 1, 0)


        Catch ex As Exception
            ' The exception is logged and not rethrown, so the controls may be left partly filled.
            WriteExceptionLog(ex, Me)
        End Try
    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' The clicked item's name picks the event, and names matching no constant do nothing.
            Select Case e.Item.Name
                Case cNew
                    RaiseEvent evtNew()
                Case cSave
                    RaiseEvent evtSave()
                Case cFind
                    RaiseEvent evtFind()
                Case cDelete
                    RaiseEvent evtDelete()
                Case cPrint
                    RaiseEvent evtPrint()
                Case cCancel
                    RaiseEvent evtCancel()
                Case cRefresh
                    RaiseEvent evtRefresh()
                Case cEdit
                    RaiseEvent evtEdit()
                Case cClose
                    RaiseEvent evtClose()
            End Select

        Catch ex As Exception
            WriteExceptionLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Steps run in order: clear the controls, set add mode, enable editing, and apply the "Add"
    ''' toolbar state.
    ''' </summary>
    Private Sub Clear() Handles Me.evtClearControls
        objLDControls.LD_ClearControls(Me)
        strFormMode = cAddMode
        objLDControls.LD_EnableChange(Me, True)
        objLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Add")
        ' This loop runs after the toolbar setup, so Delete and Edit end up disabled whatever that
        ' setup set them to.
        For Each item As Object In brMainMenu.Items
            If item.Name = cDelete Or item.Name = cEdit Then
                item.Enabled = False
            End If
        Next

        ' DNFillDisplay is turned off while the name fields next to the lookups are made editable.
        DNFillDisplay.Enabled = False
        ctxtNORBENORegionName.Enabled = True
        ctxtNORBENOBranchName.Enabled = True
        ctxtNORBENOTeamLeaderName.Enabled = True
        ctxtFranchiseeName.Enabled = True
        ctxtNORBENOAgentname.Enabled = True

        ' The dealer name is blanked again here and focus moves to the dealer code, where entry
        ' starts.
        ctxtDealerName.Text = ""
        ctxtDealerCode.Focus()

    End Sub


End Class
