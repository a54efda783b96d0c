' Toolbar and document-viewing handlers for a PCR scan form. They turn toolbar actions into edit,
' cancel, search, advanced search, customer-info and close flows, and open dialogs for scanned
' signatures and document images. Most search paths split a dialog's return string on
' SearchFileFieldSepChar and pass fields by position to SearchClientCode, so the indexes must
' match the columns the dialog returns. cMasVal carries the record picked in advanced or
' customer-info search into the accept/reject confirmation, pcDataTable feeds image paths to the
' viewer, and pcHierarchy selects the signature scan type. Option Compare Text makes the plain
' string comparisons here, such as the status checks, case-insensitive.
Option Compare Text

Imports System.Data.OracleClient
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Common.WebUtils
Imports System.IO

Imports System.Data
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports CCMService.Common.CommonCryptoEngine
Imports DevExpress.XtraTab
Imports TORVEDOR

Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm
    Dim lDocTool As LDToolBar
    ''' <summary>
    ''' Holds the text of a Boolean via CStr; cancel sets it to False before prompting and sets it
    ''' back to True only after a successful cancel and reload.
    ''' </summary>
    Dim pcSaveFlag As String
    ''' <summary>
    ''' Read by ViewBOSign_Click: 2, 3, 6 and 7 map to scan type 1, 4 and 5 to type 2, and 1 to type
    ''' 3; any other value opens the viewer without loading a scan.
    ''' </summary>
    Dim pcHierarchy As Integer
    ''' <summary>
    ''' Rows whose DOCLIPTYPEConst and DOCRIPTYPEConst columns hold image paths read by
    ''' ShowImage_Click.
    ''' </summary>
    Dim pcDataTable As DataTable
    Dim pcCurrentTabName As String
    ''' <summary>
    ''' Used in the not-scanned message; ToolBarCancelMode declares a local of the same name, so
    ''' that method never updates this field.
    ''' </summary>
    Dim pcClientCode As String
    Friend cMasVal As clsMasterValue

#Region "Tool Bar Functions -----------------------------------------------------"
    ''' <summary>
    ''' Enters edit mode only after ToolBarAccess passes and a client status row is found. Archived,
    ''' deleted or awaiting-BO-sign-regeneration statuses each show a message and leave the toolbar
    ''' unchanged; when no row is found nothing happens.
    ''' </summary>
    Private Sub ToolBarAccessMode()
        Try
            If Not ToolBarAccess(True) Then Exit Sub

            Dim Query As String = ""
            ' Filters by current transaction, common client and firm number; single quotes in the
            ' firm number are doubled so they stay inside the SQL literal.
            Query = "Select Tr.T421_CLIENT_CODE from t421_transsms Tr Where Tr.T421_TRANS_CODE = " & CurrentTransNumber &
                        " and Tr.Commclientno = " & CurrentCommonClientNumber & " and Tr.T421_FIRM_NO = '" & Replace(CurrentFirmNumber, "'", "''") & "'"

            ' For Oracle only, a key from Rnd is appended after the separator and the whole text
            ' is encrypted with mode "D" before fillDatatable runs; other databases receive the
            ' plain query.
            If gcurrentDB = GCServerOracle Then
                gRandomKey = CStr(Rnd())
                Query = Query & SearchFileFieldSepChar & gRandomKey
                Logger.WriteLog(LogCategory.Debug, "Query:" & Query)
                Query = EncryptSql(Query, "D")
                Logger.WriteLog(LogCategory.Debug, "EncryptedQuery:" & Query)
            End If
            Dim client = fillDatatable(Query, gcurrentDB)
            Dim Status = ""
            If client.Rows.Count > 0 Then
                ' Only the first column of the first row is read, trimmed so padding does not
                ' defeat the status comparison.
                Status = client.Rows(0)(0).ToString.Trim
                If Status = ClientArchiveStatus Then
                    Dim result = ShowMessage(ClientArchiveMsg, Nothing, MessageBoxButtons.OK,
                                     MessageBoxIcon.Information, Me)
                ElseIf Status = ClientDeleteStatus Then
                    Dim result = ShowMessage(ClientDeleteMsg, Nothing, MessageBoxButtons.OK,
                                     MessageBoxIcon.Information, Me)
                ElseIf Status = BOSignScanReGenStatus Then
                    Dim result = ShowMessage(BOSignScanReGenTheTranscationMsg, Nothing, MessageBoxButtons.OK,
                                     MessageBoxIcon.Information, Me)


                Else
                    ' Edit mode enables the client, request number, profile request, flip layout
                    ' and client search items, while the accept/reject group stays disabled.
                    ToolBarEditMode(OperationMode.Edit)
                    lDocTool.LD_EnableDisableToolBar(brMainMenu, "EDITMODE")

                    stitemClient.Enabled = True
                    stitemPcrRequestNo.Enabled = True

                    barbutProfReq.Enabled = True
                    barbutFlipLayout.Enabled = True
                    brEditClSearch.Enabled = True
                    rdoGrpAcceptReject.Enabled = False

                End If
            End If
        Catch ex As Exception

            LogError(ex, Me)
            Exit Sub

        End Try

    End Sub

    ''' <summary>
    ''' Yes saves first and then continues into the cancel transaction; No reloads the form through
    ''' OnLoad and stops; Cancel stops with nothing changed.
    ''' </summary>
    Private Sub ToolBarCancelMode()

        pcSaveFlag = CStr(False)
        Dim fMessageWindow As DialogResult = ShowMessage(CancelMessage, Me.ParentForm.Text, MessageBoxButtons.YesNoCancel,
                            MessageBoxIcon.Question, Me)

        If fMessageWindow = DialogResult.Yes Then
            ToolBarSaveMode()

        ElseIf fMessageWindow = DialogResult.No Then
            Call OnLoad()
            Exit Sub
        ElseIf fMessageWindow = DialogResult.Cancel Then
            Exit Sub
        End If
        txtFocus.Focus()

        Try
            ' Each gate that fails clears the wait form's waiting flag before returning, so the
            ' busy indicator is never left on.
            If Not ValidateSave() Then
                waitForm.Instance.IsWaiting = False
                Exit Sub
            End If
            If Not ToolBarCancelConfirmation() Then
                waitForm.Instance.IsWaiting = False
                Exit Sub
            End If

            ToolBarEditMode(OperationMode.Save)
            waitForm.Instance.SetLoadingMsg = TransactionMsg

            Dim pcOutputMsg As String = String.Empty
            ' Whatever ends up in pcOutputMsg is shown to the user once the cancel transaction
            ' succeeds.
            If Not ToolBarCancelTransaction(pcOutputMsg, fPCR.pcTransSMSFirmNo, Nothing, Nothing, Nothing) Then
                waitForm.Instance.IsWaiting = False
                Exit Sub
            End If
            waitForm.Instance.IsWaiting = False
            Dim msg1 = ShowMessage(pcOutputMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            ' Client code and transaction number are captured before OnLoad and then used to
            ' search the same client and transaction again after the reload.
            Dim pcClientCode As String = CurrentClientCode
            Dim pcTransCode As String = CStr(CurrentTransNumber)

            OnLoad()


            Dim result = SearchClientCode(pcClientCode, False, Nothing, False, pcTransCode, Nothing, Nothing, False)
            pcSaveFlag = CStr(True)

        Catch ex As Exception

            ' The waiting flag is also cleared on an exception before logging.
            waitForm.Instance.IsWaiting = False
            LogError(ex, Me)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' The delete action performs no work.
    ''' </summary>
    Private Sub ToolBarDeleteMode()


    End Sub

    ''' <summary>
    ''' Builds the mode 1 client query and shows it in a multi-value browse dialog; the returned
    ''' string is split and handed to SearchClientCode.
    ''' </summary>
    Private Sub ToolBarSearchMode()
        Try
            'This is used to search the client code from the SMS table
            'and select the particular client code and bind the result 
            'to the particular table.
            Dim Query As String = ""
            Query = QueryFillClientSearch(Nothing, Nothing, 1, Nothing, Nothing)
            Dim fm As FrmCommonBrowse = New FrmCommonBrowse
            With fm
                .pcBrowFormCap = SearchFormCaption & Me.Text
                .pcColWidth = SearchClientBrowColWidth
                .pcBrowQuery = Query
                .pcBrowseInputString = SearchClientBrowseInputString
                .mbmultivalue = True

                Dim fMessageWindow As DialogResult = .ShowDialog(Me)
                ' Exit Try leaves the block without searching when the dialog returns no
                ' selection.
                If .pcBrowRetString Is Nothing Then Exit Try

            End With

            ' For a return of two fields joined by the separator, pcFilter(0) is the first field,
            ' passed as the third argument, and pcFilter(1) is the second, passed as the client
            ' code.
            Dim pcFilter() As String = Split(fm.pcBrowRetString, SearchFileFieldSepChar, -1, CompareMethod.Text)

            If (pcFilter.Count > 0) Then
                SearchClientCode(pcFilter(1), False, pcFilter(0), False, Nothing, Nothing, Nothing, False)
            End If
            fm = Nothing

        Catch ex As Exception

            LogError(ex, Me)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Uses the mode 5 query in frmCommonSearch and then reads fields 1, 2, 4, 8 and 11 of the
    ''' result, so the return string must carry at least twelve fields.
    ''' </summary>
    Private Sub ToolBarAdvancedSearchMode()
        Dim fm As FrmAdvanceBrowse
        Dim fmSearch As frmCommonSearch
        Try
            'This is used to search the client code from the SMS table
            'and select the particular client code and bind the result 
            'to the particular table.
            Dim Query As String = ""
            Query = QueryFillClientSearch(Nothing, Nothing, 5, Nothing, Nothing)

            If gcurrentDB = GCServerOracle Then
                ' On Oracle the query is decrypted with "CSP" and only the text before the first
                ' separator is kept, so frmCommonSearch receives SQL without the appended part.
                Query = DecryptSql(Query, "CSP")
                Dim pcFilter1() As String = Split(Query, SearchFileFieldSepChar, -1, CompareMethod.Text)
                Query = pcFilter1(0)
            End If
            fm = New FrmAdvanceBrowse()
            fmSearch = New frmCommonSearch()
            fmSearch.pcSearchFormCap = SearchFormCaption & Me.Text
            With fmSearch
                .pcColWidth = SearchDocScanAckBrowColWidth
                .Height = 348
                .Width = 850
                .SearchSQL = Query
                .OrderBy = SearchClientOrderBy
                .SearchFiledsList = SearchDocScanAckSearchFiledsList

                Dim fMessageWindow As DialogResult = .ShowDialog(Me)

            End With


            Dim pcFilter() As String = Split(fmSearch.pcSearchRetString, SearchFileFieldSepChar, -1, CompareMethod.Text)
            ' The search form is disposed only after its return string has been split.
            fmSearch.Dispose()

            If (pcFilter.Count > 1) Then
                ' This FrmAdvanceBrowse is never shown; it is only used to turn field 8, with the
                ' backslash constant replaced, into the record stored in cMasVal.
                cMasVal = fm.RequestTable(pcFilter(8).ToString.Replace(CreateSceanSearchBackSplash, CreateSceanSearchNoBackSplash))

                cMasVal.PcSrn = pcFilter(11)

                ' Field 4 is the client code, field 2 the third argument, field 1 the fifth and
                ' the record's PcSrn the sixth.
                Dim result = SearchClientCode(pcFilter(4), False, pcFilter(2), False, pcFilter(1), cMasVal.PcSrn, Nothing, False)

            End If
            fmSearch = Nothing
            fm = Nothing
        Catch ex As Exception

            LogError(ex, Me)
            Exit Sub
        End Try

    End Sub

    Private Sub ToolBarCloseMode()
        Try

            Dim pcResponse As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CloseConfirmationMsg, ApplicationMsg & Me.Text, MessageBoxButtons.YesNo)
            If pcResponse = DialogResult.Yes Then
                ' The menu item is re-enabled before the form closes; No leaves both untouched.
                frmMenu.mnuPcrScanUpdate.Enabled = True
                Me.Close()
            End If

        Catch ex As Exception
            LogError(ex, Me)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Two confirmations in sequence: a Yes/No message, then frmCallConfirmation, built with
    ''' cMasVal.PcCallNo when an earlier search stored a record and without arguments otherwise.
    ''' </summary>
    Private Sub AcceptRejectFunc(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            Dim result = ShowMessage(AcceptConfirmationMsg, Me.ParentForm.Text,
                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me)
            If result = DialogResult.Yes Then
                Dim fm As frmCallConfirmation
                If cMasVal Is Nothing Then
                    fm = New frmCallConfirmation()
                Else
                    fm = New frmCallConfirmation(CStr(cMasVal.PcCallNo))
                End If
                If fm.ShowDialog(Me) = DialogResult.No Then Exit Sub
            Else
                Exit Sub
            End If

        Catch ex As Exception
            LogError(ex, Me)
            Exit Sub
        End Try

    End Sub

    Private Sub ToolBarCustInfo()
        Try
            'This is used to search the client code from the SMS table
            'and select the particular client code and bind the result 
            'to the particular table.
            Dim Query As String = ""
            ' Unlike the advanced search, the mode 5 query goes straight to fillDatatable without
            ' decryption here.
            Query = QueryFillClientSearch(Nothing, Nothing, 5, Nothing, Nothing)
            Dim dtSearch As DataTable = fillDatatable(Query, gcurrentDB)
            ' Both nominee flags are reset to "N" before a client is chosen.
            CNOMINEEFLAG = "N"c
            CDPNOMINEEFLAG = "N"c
            Dim scanDir As DirectoryInfo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory & ScanImageFolder)

            Dim fm As FrmAdvanceBrowse = New FrmAdvanceBrowse(dtSearch, SearchPcrScanCaption)
            ' The tuple carries the dialog result, a Hashtable of the selected values and a key
            ' string; Item3 is the key under which the selected record sits in Item2.
            Dim pcNewVal As Tuple(Of DialogResult, Hashtable, String) = fm.ShowDialog(Me, 0)

            ' A Nothing table means no selection, so the form and cMasVal stay unchanged.
            If Not pcNewVal.Item2 Is Nothing Then
                Dim pcClientCodeVal = pcNewVal.Item2(ClientCodeGet)
                Dim pcFirmNumVal = pcNewVal.Item2(FirmNumberGet)
                Dim pcClientcommuaddNoVal = pcNewVal.Item2(CommonClientAddrssNumberGet)
                cMasVal = pcNewVal.Item2(pcNewVal.Item3)
                ' OnLoad resets the form before SearchClientCode fills it with the chosen client,
                ' firm, address number and the record's PcSrn.
                OnLoad()
                Dim result = SearchClientCode(pcClientCodeVal, False, pcFirmNumVal, False, pcClientcommuaddNoVal, cMasVal.PcSrn, Nothing, False)

            End If

        Catch ex As Exception

            LogError(ex, Me)
            Exit Sub
        End Try
    End Sub

    Private Sub ViewBOSign_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The viewer is shown non-modally before the scan is loaded into it. For example,
            ' pcHierarchy 5 loads BOSignScanType2 for the current common client.
            Dim fm As frmVSign = New frmVSign
            fm.Show()
            If pcHierarchy = 2 Or pcHierarchy = 3 Or pcHierarchy = 6 Or pcHierarchy = 7 Then
                Dim result = fm.ShowscannedBosign(CurrentCommonClientNumber, BOSignScanType1, True)
            ElseIf pcHierarchy = 4 Or pcHierarchy = 5 Then
                Dim result = fm.ShowscannedBosign(CurrentCommonClientNumber, BOSignScanType2, True)
            ElseIf pcHierarchy = 1 Then
                fm.ShowscannedBosign(CurrentCommonClientNumber, BOSignScanType3, True)
            End If
        Catch ex As Exception
            LogError(ex, Me)
            Exit Sub
        End Try
    End Sub

#End Region

#Region "Load Documents"

    ''' <summary>
    ''' Collects the non-blank left-type then right-type image values of each row in row order, then
    ''' opens only the first. For example, rows ("", "r1") and ("l2", "") give the list r1, l2, so
    ''' r1 is passed to loadimage with the whole table and the selected tab text.
    ''' </summary>
    Private Sub ShowImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tabCtrlUploadDoc.DoubleClick
        Try
            Dim pcDocImagesList As String = ""
            Dim pcDOCImageName As String = ""


            pcDOCImageName = tabCtrl_DOCForm.SelectedTabPage.Text.ToString

            Dim pcDOCListIndex As Integer = 0

            pcDOCListIndex = tabCtrlUploadDoc.SelectedTabPageIndex
            Dim pcDOCIndexEndVal As Integer = 0
            Dim numl As Integer
            Dim arrlimages As New ArrayList()
            For j As Integer = 0 To pcDataTable.Rows.Count - 1
                If pcDataTable.Rows(j)(DOCLIPTYPEConst).ToString.Trim <> "" Then
                    pcDocImagesList = pcDataTable.Rows(j)(DOCLIPTYPEConst).ToString.Trim
                    If pcDocImagesList <> "" Then
                        numl = arrlimages.Add(pcDocImagesList)
                        pcDOCIndexEndVal += 1
                    End If
                End If
                If pcDataTable.Rows(j)(DOCRIPTYPEConst).ToString.Trim <> "" Then
                    pcDocImagesList = pcDataTable.Rows(j)(DOCRIPTYPEConst).ToString.Trim
                    If pcDocImagesList <> "" Then
                        numl = arrlimages.Add(pcDocImagesList)
                        pcDOCIndexEndVal += 1
                    End If
                End If
            Next

            If pcDOCIndexEndVal <> 0 Then
                pcDocImagesList = arrlimages.Item(0).ToString()
                ' Uses the default frmVSign instance and shows it modally, unlike
                ' ViewBOSign_Click, which creates a new instance.
                With frmVSign
                    Dim fm = .loadimage(pcDocImagesList, pcDataTable, pcDOCImageName)
                    .Text = ImageViewerCaption
                    Dim fMessageWindow As DialogResult = .ShowDialog(Me)
                End With
            Else
                ' When no row has an image, the message combines the selected tab name,
                ' DocNotAvailable, pcClientCode and NotScannedMsg.
                Dim ClientMsg As String = pcDOCImageName & DocNotAvailable & pcClientCode & NotScannedMsg
                ShowMessage(ClientMsg, pcClientCode, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            End If
        Catch ex As Exception
            LogError(ex, Me)
            Exit Sub
        End Try
    End Sub

    Private Sub tabCtrl_DOCForm_SelectedPageChanged(ByVal sender As Object, ByVal e As TabPageChangedEventArgs)
        Dim pcTabIndex As Integer = 0
        pcTabIndex = tabCtrl_DOCForm.SelectedTabPageIndex
        ' The selected index is -1 when no page is selected, and in that case the cached tab name
        ' keeps its previous value.
        If Not (pcTabIndex < 0) Then pcCurrentTabName = tabCtrl_DOCForm.TabPages(pcTabIndex).Text.ToString
    End Sub

    Private Sub PreviousImage_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim fm As frmPriviousImage = New frmPriviousImage
        Dim fMessageWindow As DialogResult = fm.ShowDialog(Me)
    End Sub

    Private Sub PcrChangesDetails_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim fm As frmPcrChangesDetailsNew = New frmPcrChangesDetailsNew
        fm.ShowDialog(Me)
    End Sub

    Private Sub navCtrl_ReqStages_Click(ByVal sender As Object, ByVal e As EventArgs) Handles navCtrl_ReqStages.Click

    End Sub

#End Region
End Class
