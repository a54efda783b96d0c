' Handles clicks on the correction-stage nav bar of the client form. A click checks the shared
' client number, works out a pending or transfer state from the client's CCM code and the
' confirmation tables, and asks _checkerHelper whether the correction may go ahead. It then
' confirms with the user and reloads the client through OnLoad and SearchClientCode.
' GenContentRequest separately copies change flags from several request objects into mySent. The
' shared Current* fields carry the selected client across all instances, and string "=" tests here
' ignore case because of Option Compare Text.
Option Compare Text

Imports WindowsApplication1.GlobalApplicationInfo
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports Chilkat
Imports WindowsApplication1.CommonClass
Imports DevExpress.CodeParser
Imports CCMService.Common

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    Private mySent As FieldsSent
    Private _toolTipCtrl As CCMToolTipCtrl
    Private _checkerHelper As Common
    ''' <summary>
    ''' Compared against a resource value in OnLnkLinkClicked; a match skips both pending-trade
    ''' queries and uses a fixed transfer value.
    ''' </summary>
    Private _clientCode As String
    ''' <summary>
    ''' Assigned only from the fieldname column of the first non-pending row in OnLnkLinkClicked,
    ''' then passed to HasValidCorrectionToCheck; a click that finds no such row keeps the previous
    ''' value.
    ''' </summary>
    Private _templateName As String
    Friend _clientInfo As ClientInfo
    Public Shared CurrentClientCode As String
    ''' <summary>
    ''' A value of -1 makes HasValidCCMCodeToProcess refuse to process; the value is also
    ''' concatenated into the confirmation and ALTER_TRXN_TEMP queries.
    ''' </summary>
    Public Shared CurrentCommonClientNumber As Integer
    Public Shared CurrentFirmNumber As String
    Public Shared CurrentTransNumber As Integer

    ''' <summary>
    ''' Copies each section's change flags across, then counts rows whose IsDeleted is True in the
    ''' DP, segment, POA and commodity detail lists. Any such row sets the matching flag to the
    ''' ISTransfer/Yes resource value; otherwise the flag keeps what it held. Example: a DPDetail
    ''' list of three rows with one deleted gives a count of 1 and sets DpAccountsChanged.
    ''' Exceptions go to OnException with this form.
    ''' </summary>
    Private Sub GenContentRequest(addressSent As AddressContRequest,
                                         thirdPartySent As ThirdPartyRequest,
                                         bankDpSent As BankDPExposureRequest,
                                         clientSent As EContDietRequest,
                                         nomineeSent As NomineeRequest,
                                         nameSignSent As NameSignRequest)
        Try
            With mySent

                .AddressChanged = addressSent.AddressChanged
                .ContactChanged = addressSent.ContactChanged
                .ProofIDChanged = addressSent.ProofIDChanged

                .ThirdPartyAuth = thirdPartySent.ThirdPartyAuth
                .AuthorisationDetails = thirdPartySent.AuthorisationDetails
                .TradingACClosureDTChanged = thirdPartySent.TradingACClosureDTChanged
                .DPACClosureDTChanged = thirdPartySent.DPACClosureDTChanged
                .DormACActivateChanged = thirdPartySent.DormACActivateChanged
                .NewPanNoChanged = thirdPartySent.NewPanNoChanged

                .ExposureChanged = bankDpSent.ExposureChanged

                .ContractChanged = clientSent.ContractChanged
                .OnlineDietChanged = clientSent.OnlineDietChanged
                .SmsActiveFlag = clientSent.SmsActiveFlag
                .AnnualIncomeChanged = clientSent.AnnualIncomeChanged

                ' The nominee flags come from CNOMINEEFLAG and CDPNOMINEEFLAG, not from any
                ' request parameter.
                .NomineeFlag = CNOMINEEFLAG
                .DP_NOMINEEFLAG = CDPNOMINEEFLAG

                .NameChanged = nameSignSent.NameChanged
                .SignChanged = nameSignSent.SignChanged

                .BankChanged = bankDpSent.BankChanged
                ' This is only the default, because a deleted commodity row overwrites
                ' CommodityChanged further down.
                .CommodityChanged = clientSent.CommodityChanged

                ' Declared as Object, so the "> 0" tests below are late-bound comparisons on the
                ' Integer returned by Count.
                Dim deletedCount As Object
                If Not bankDpSent.DPDetail Is Nothing Then
                    If bankDpSent.DPDetail.Count > 0 Then
                        deletedCount = bankDpSent.DPDetail.Where(Function(x) x.IsDeleted <> False).Select(Function(y) y).Count
                        If (deletedCount > 0) Then
                            .DpAccountsChanged = GetValueInGlobalResources(GlobalResource.ISTransfer, GlobalCorrectResources.Yes)
                        End If
                    End If
                End If
                If Not clientSent.SegmentDetail Is Nothing Then
                    If clientSent.SegmentDetail.Count > 0 Then
                        deletedCount = clientSent.SegmentDetail.Where(Function(x) x.IsDeleted <> False).Select(Function(y) y).Count
                        If (deletedCount > 0) Then
                            .DematSegmentsChanged = GetValueInGlobalResources(GlobalResource.ISTransfer, GlobalCorrectResources.Yes)
                        End If
                    End If
                End If
                ' A deleted POA row raises BranchChanged rather than a flag named after POA.
                If Not thirdPartySent.PoaDetails Is Nothing Then
                    If thirdPartySent.PoaDetails.Count > 0 Then
                        deletedCount = thirdPartySent.PoaDetails.Where(Function(x) x.IsDeleted <> False).Select(Function(y) y).Count
                        If (deletedCount > 0) Then
                            .BranchChanged = GetValueInGlobalResources(GlobalResource.ISTransfer, GlobalCorrectResources.Yes)
                        End If
                    End If

                End If

                If Not clientSent.CommodityDetail Is Nothing Then
                    If clientSent.CommodityDetail.Count > 0 Then
                        deletedCount = clientSent.CommodityDetail.Where(Function(x) x.IsDeleted <> False).Select(Function(y) y).Count
                        If (deletedCount > 0) Then
                            .CommodityChanged = GetValueInGlobalResources(GlobalResource.ISTransfer, GlobalCorrectResources.Yes)
                        End If
                    End If
                End If

            End With
        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Collapses every group in navCtrl_ReqStages and then expands groupSelect, so only that stage
    ''' stays open. With scrollToView True, the shared client number is checked first, and a failed
    ''' check shows a message and changes nothing; passing False skips the check.
    ''' </summary>
    Friend Overloads Sub SelectGroupAndHideOthers(ByRef groupSelect As NavBarGroup, Optional scrollToView As Boolean = True)
        If scrollToView Then
            Dim validationResult = HasValidCCMCodeToProcess(True)
            If Not validationResult Then
                Exit Sub
            End If
        End If

        For Each group As NavBarGroup In navCtrl_ReqStages.Groups
            group.Expanded = False
        Next group
        groupSelect.Expanded = True
    End Sub

    ''' <summary>
    ''' Clicks outside a link are ignored and the client must be valid. The code then decides the
    ''' state to pass to the checker, which can veto with a tooltip. Two special tags get a
    ''' confirm-and-reason dialog, other tags get a progress message, and the client is then
    ''' reloaded.
    ''' </summary>
    Private Sub OnLnkLinkClicked(sender As Object, e As MouseEventArgs)
        Try
            Dim currentControl = DirectCast(sender, NavBarControl)

            Dim navHitInfo As NavBarHitInfo
            navHitInfo = navCtrl_ReqStages.CalcHitInfo(New Point(e.X, e.Y))

            'Make sure that you are working with a link.
            If Not navHitInfo.InLink Then
                Exit Sub
            End If
            ' Tooltip positions are converted to screen coordinates through navBarSelection, using
            ' the same mouse point.
            Dim pointToScreen As Point = navBarSelection.PointToScreen(New Point(e.X, e.Y))
            Dim isValidCCM = HasValidCCMCodeToProcess(False)
            If Not isValidCCM Then
                _toolTipCtrl.ShowToolTip(GetValueInGlobalResources(6174546), pointToScreen, SystemIcons.Information.ToBitmap())
                Exit Sub
            End If
            ' The confirm button is enabled once the client passes validation, before the checker
            ' decides, and the later early exits leave it enabled.
            butconfirm.Enabled = True
            'Get the NavBarLink using NavBarHitInfo.Link.
            Dim link As NavBarItem
            ' The item is found by the hit link's ItemName, and its Tag holds the correction code
            ' that the checker and the tag tests below use.
            link = navCtrl_ReqStages.Items(navHitInfo.Link.ItemName)

            Dim approveCorrectFlag As String = String.Empty
            Dim forIsTransferValue As String = String.Empty

            'Check for pending trades on the ccm code.
            If _clientInfo.CcmCode.Length > 1 Then
                ' Codes longer than one character are mapped through the form's default member;
                ' shorter codes are used as they are.
                approveCorrectFlag = Me(_clientInfo.CcmCode)
            Else
                approveCorrectFlag = _clientInfo.CcmCode
            End If
            ' The database is consulted only when the flag equals this resource value; any other
            ' flag goes to the checker unchanged.
            If approveCorrectFlag = GetValueInGlobalResources(1142779) Then
                If _clientCode = GetValueInGlobalResources(6175691) Then
                    forIsTransferValue = GetValueInGlobalResources(149407)
                Else
                    Dim pendingTradeQry = CCMChecker.getConfirmationDetailQyery(True)
                    Dim pendingTradeDT = GetDatatable(pendingTradeQry, RecFromDB)
                    Dim sqlProforma As String = ""
                    ' Only the row count of this query is used: if no open LRT confirmation rows
                    ' exist for this client and transaction, the state is forced to ISPending at
                    ' the end.
                    sqlProforma = "select Confirmation_data, confirm_status,out_status from ccmtempdata.ccmconfirmationtemp WHERE  " _
                        & "COMMON_client_id2=" & CurrentCommonClientNumber _
                        & " and confirm_status is null and lrt_flag= 'LRT' AND TRANS_NUMBER=" & CurrentTransNumber _
                        & " and out_status is NULL"
                    ' When RecFromDB is 1, a random number is appended as an SQL comment and the
                    ' plain text is logged. The query is then encrypted with CommonCryptoEngine
                    ' before GetDatatable runs it in that mode.
                    If RecFromDB = 1 Then
                        RecRandomValue = Rnd()
                        sqlProforma &= ";-- " & RecRandomValue
                        Logger.WriteLog(LogCategory.DebugMode, "Get Confirmation Detail Query -- PCR" & sqlProforma)
                        sqlProforma = CommonCryptoEngine.EncryptSql(sqlProforma, "<sql-encryption-key>")
                    End If
                    Dim pendingTradeDT2 = GetDatatable(sqlProforma, RecFromDB)
                    If pendingTradeDT.Rows.Count > 0 Then
                        ' A row whose pending_status matches the resource value sets the state to
                        ' ISPending, and the scan continues. The first row that doesn't match
                        ' keeps its own status as the state, records its fieldname as the template
                        ' and stops the loop. Example: rows [matching, X] end with state X and X's
                        ' fieldname.
                        For i As Integer = 0 To pendingTradeDT.Rows.Count - 1
                            forIsTransferValue = pendingTradeDT.Rows(i)("pending_status").ToString
                            If forIsTransferValue = GetValueInGlobalResources(1256300) Then
                                forIsTransferValue = GetValueInGlobalResources(GlobalResource.ISPending)
                            Else
                                _templateName = pendingTradeDT.Rows(i)("fieldname").ToString
                                Exit For
                            End If
                        Next i
                    Else
                        forIsTransferValue = approveCorrectFlag
                    End If
                    ' This runs after the loop, so an empty result from the second query overrides
                    ' whatever the first table produced.
                    If pendingTradeDT2.Rows.Count = 0 Then
                        forIsTransferValue = GetValueInGlobalResources(GlobalResource.ISPending)
                    End If
                End If

            Else
                forIsTransferValue = approveCorrectFlag
            End If

            Dim checkerMsg = _checkerHelper.HasValidCorrectionToCheck(CStr(link.Tag), forIsTransferValue, _templateName)

            If Not checkerMsg.Item1 Then
                _toolTipCtrl.ShowToolTip(checkerMsg.Item2, pointToScreen, SystemIcons.Information.ToBitmap())
                WaitForm.Instance.visible = False
                Exit Sub

            Else
                ' These two tags need an explicit Yes and then the reject-reason dialog. Answering
                ' No to either one leaves the method without reloading the client.
                If link.Tag = GetValueInGlobalResources(GlobalResource.DIETFlg, GlobalResource.DIETFlg) Or link.Tag = GetValueInGlobalResources(1142953) Then
                    Dim msgResult As DialogResult = ShowMessageBox(GetValueInGlobalResources(6176314), Me.ParentForm.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me)
                    If msgResult = DialogResult.Yes Then
                        Using reasonForm = If(_clientInfo Is Nothing, New FrmDalvezoRejectReason(), New FrmDalvezoRejectReason(CStr(_clientInfo.ClientCode), link.Tag.ToString()))
                            Dim result As DialogResult = reasonForm.ShowDialog(Me)
                            If result = DialogResult.No Then
                                Exit Sub
                            End If
                        End Using
                    Else
                        Exit Sub
                    End If
                Else

                    Dim progressMessage As String = String.Empty
                    ' GetToolTipMessageFeild fills progressMessage by reference; a False result
                    ' ends the click without showing a message box.
                    If (Not GetToolTipMessageFeild(progressMessage, FormOperationType.MakerChecker, CStr(link.Tag), Nothing, Nothing)) Then
                        WaitForm.Instance.visible = False
                        Exit Sub
                    End If

                    WaitForm.Instance.visible = False
                    ShowMessageBox(progressMessage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                End If

            End If
            ' The shared values are read into locals before OnLoad runs, so SearchClientCode gets
            ' the values held at click time even if OnLoad changes the shared fields.
            Dim ccm = CurrentClientCode
            Dim trans = CurrentTransNumber
            Dim firm = CurrentFirmNumber
            ' CCMCode is called for its side effect of writing the looked-up approver into
            ' _clientInfo.CcmCode, which SearchClientCode receives below.
            Dim clientNumber As String = CCMCode(CStr(_clientInfo.ClientCode))

            OnLoad()
            Me.SearchClientCode(ccm, False, firm, False, trans,
                             _clientInfo.CcmCode, Nothing, False)

        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the distinct APPROVED_BY values from ALTER_TRXN_TEMP for the current transaction,
    ''' firm, common client and the given code, with single quotes doubled. It stores the first
    ''' row's value in _clientInfo.CcmCode and returns it. A null table, no rows or an exception
    ''' (reported with no owner form) return Nothing and leave CcmCode unchanged.
    ''' </summary>
    Private Function CCMCode(ByVal Cmd1 As String) As String
        Try


            Dim chk As String = "SELECT DISTINCT APPROVED_BY FROM  ALTER_TRXN_TEMP WHERE TRANS_NO=" & CurrentTransNumber & " AND FIRM_NO=" & CurrentFirmNumber & " AND CM_CD=" & CurrentCommonClientNumber & " AND CCMCODE='" & Replace(Cmd1, "'", "''") & "'"
            If RecFromDB = 1 Then
                RecRandomValue = Rnd()
                chk &= ";-- " & RecRandomValue
                Logger.WriteLog(LogCategory.DebugMode, "Get Confirmation Detail Query -- PCR" & chk)
                chk = CommonCryptoEngine.EncryptSql(chk, "<sql-encryption-key>")
            End If
            Dim dt_chk As DataTable = GetDatatable(chk, RecFromDB)
            If Not dt_chk Is Nothing Then
                If dt_chk.Rows.Count > 0 Then
                    _clientInfo.CcmCode = dt_chk.Rows(0)(0).ToString
                    Return dt_chk.Rows(0)(0).ToString
                End If
            End If
        Catch ex As Exception
            OnException(ex, Nothing)
        End Try
        Return Nothing

    End Function

    ''' <summary>
    ''' The only check is on the shared common client number: -1 returns False, with an information
    ''' message when showUserMessage is True. An exception goes to OnException, and the function
    ''' then ends with the default value False.
    ''' </summary>
    Private Function HasValidCCMCodeToProcess(Optional showUserMessage As Boolean = True) As Boolean
        Try

            If (CurrentCommonClientNumber = -1) Then
                If showUserMessage Then ShowMessageBox(GetValueInGlobalResources(3327942), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If

            Return True
        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Function

End Class
