' Holds the edit, data-fetch, close and reset logic of the client master modification form, with
' string comparisons made case-insensitive by Option Compare Text. EditClmastModification has two
' paths. One path only runs a lookup on the current firm, client and transaction numbers and stops
' with a message if that lookup returns rows. The other enables the detail sections whose check
' boxes are ticked, validates, then reads a status and unlocks the editor panel only when that
' status matches neither of the two tested values. ClearScreen resets the shared Current* keys,
' the per-section tables and every section control, and btncloseClmast_Click re-enables main menu
' items before closing.
Option Compare Text

Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to Nothing when the user confirms closing the form.
    ''' </summary>
    Private moDataTable As DataTable
    ''' <summary>
    ''' Supplies LD_EnableChange for entering edit mode. It is set to Nothing on close, so nothing
    ''' may call through it afterwards.
    ''' </summary>
    Private moFunctions As LDcommonFunctions
    ''' <summary>
    ''' Raised together with mcloseinitiate once the user confirms closing, just before Me.Close.
    ''' </summary>
    Private mbDataModified As Boolean
    Private mcloseinitiate As Boolean
    ''' <summary>
    ''' Reset to False by ClearScreen with each new record.
    ''' </summary>
    Private mbdetailstabchange As Boolean
    ''' <summary>
    ''' Reset to "0" by ClearScreen.
    ''' </summary>
    Private mstEnquiryString As String
    ''' <summary>
    ''' This and the following per-section tables are all released to Nothing by ClearScreen.
    ''' </summary>
    Private mAddressdatatable As DataTable
    Private moContactDatatable As DataTable
    Private moSegOpenDatatable As DataTable
    Private moSegMarginDatatable As DataTable
    Private moDPDataTable As DataTable
    Private moConnDataTable As DataTable
    Private moNomineeDatatable As DataTable
    Private moProxyDatatable As DataTable

#Region "Edit Clicked screen fro Clmast_Modification"

    ''' <summary>
    ''' Decides whether the loaded record may enter edit mode, choosing its path by the user group
    ''' name.
    ''' </summary>
    Private Sub EditClmastModification()
        Dim lstrQuery As String
        Dim ldtResult As DataTable
        Dim lstrCheckQuery As String
        Dim ldtCheck As DataTable
        Dim lstrStatus As String
        Try
            If UserGroupName.ToString().Trim() = "" Then
                mCucat = ""
                ' Uses late binding on each bar item. Items whose Name matches the tested literal
                ' are unchecked and all others are checked.
                For Each lobjBarItem As Object In brMainMenu.Items
                    If lobjBarItem.Name = "" Then
                        lobjBarItem.Checked = False
                    Else
                        lobjBarItem.Checked = True
                    End If
                Next
                lstrQuery = ""
                ' The key is built in the order firm number, common client number, transaction
                ' number.
                lstrQuery = "" & CurrentFirmNumber & "" & CStr(CurrentCommonClientNumber) & "" & CStr(CurrentTransNumber) & ""
                If DatabaseType = "" Then
                    ' QueryToken is shared and overwritten on every call. Rnd gives a Single from
                    ' 0 up to but not including 1, and that value is appended before encryption.
                    QueryToken = CStr(Rnd())
                    lstrQuery = lstrQuery & "" & QueryToken
                    Logger.WriteLog(LogCategory.Debug, "" & lstrQuery)
                    lstrQuery = CommonCryptoEngine.EncryptSql(lstrQuery, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & lstrQuery)
                End If
                ldtResult = GetDataTable(lstrQuery, DatabaseType)
                ' Any returned row blocks editing: the message is shown and the method returns
                ' without enabling anything.
                If ldtResult.Rows.Count > 0 Then
                    Dim R As DialogResult = XtraMessageBox.Show("", "")
                    Exit Sub
                End If
            Else
                mCucat = ""
                ' oneditclick is True from here on, so each condition below depends only on its
                ' check box.
                oneditclick = True
                If chkContactDetails.Checked And oneditclick Then loUsrcontactDetails.LayoutControlGroup2.Enabled = True
                If chkAddressDetails.Checked And oneditclick Then lousraddressDetails.LayoutControlGroup1.Enabled = True
                If chkClientDetails.Checked And oneditclick Then lousrClientDetails.LayoutControlGroup1.Enabled = True
                If chkSegmentdetails.Checked And oneditclick Then lousrsegmentdetails.LayoutControlGroup1.Enabled = True
                If chkbankdetails.Checked And oneditclick Then lousrBankDetails.LayoutControlGroup1.Enabled = True
                If chkDpDetails.Checked And oneditclick Then lousrDpDetails.LayoutControlGroup1.Enabled = True
                If chkProxyDetails.Checked And oneditclick Then lousrproxyDetails.LayoutControlGroup1.Enabled = True
                If chkNomineeDetails.Checked And oneditclick Then lousrNomineeDetails.LayoutControlGroup1.Enabled = True
                ' The other-details section opens if any one of these nine options is ticked.
                If oneditclick And (chkAnnualIncome.Checked Or chkauthorequest.Checked Or chkclstatus.Checked Or chkMarginTrading.Checked Or chkMobileTrading.Checked Or chkpromotional.Checked Or chkOnlineDiet.Checked Or chkSchemecode.Checked Or chkSebiretain.Checked) Then lousrOtherDetails.LayoutControlGroup1.Enabled = True
                If chkCheckEntry.Checked And oneditclick Then lousrcheckentry.LayoutControlGroup1.Enabled = True
                ' A failed validation exits here, but the section groups enabled above stay
                ' enabled.
                If Not ValidateModification(True) Then Exit Sub
                lstrCheckQuery = ""
                ' This key uses the reverse order of the first query: transaction, client, then
                ' firm.
                lstrCheckQuery = "" & CStr(CurrentTransNumber) & "" & CStr(CurrentCommonClientNumber) & "" & CurrentFirmNumber & ""
                If DatabaseType = "" Then
                    QueryToken = CStr(Rnd())
                    lstrCheckQuery = lstrCheckQuery & "" & QueryToken
                    Logger.WriteLog(LogCategory.Debug, "" & lstrCheckQuery)
                    lstrCheckQuery = CommonCryptoEngine.EncryptSql(lstrCheckQuery, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "" & lstrCheckQuery)
                End If
                ldtCheck = GetDataTable(lstrCheckQuery, DatabaseType)
                lstrStatus = ""
                If ldtCheck.Rows.Count > 0 Then
                    ' Only the first column of the first row is read, trimmed. With no rows the
                    ' status stays at its initial value and the unlock branch is skipped.
                    lstrStatus = ldtCheck.Rows(0)(0).ToString().Trim()
                    ' The two tested status values each show an informational message and leave
                    ' the panel locked.
                    If lstrStatus = "" Then
                        Dim R1 As DialogResult = ShowMessage("", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                    ElseIf lstrStatus = "" Then
                        Dim R2 As DialogResult = ShowMessage("", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                    Else
                        mCucat = ""
                        moFunctions.LD_EnableChange(PanelControl2, True)
                        moToolBar.LD_EnableDisableToolBar(brMainMenu, "")
                        ' The identifying fields stay read-only after LD_EnableChange, so the
                        ' record being modified cannot be switched.
                        ctxtFormNumber.ReadOnly = True
                        ctxtClientName.ReadOnly = True
                        ctxtLdBackoffCode.ReadOnly = True
                        ctxtPcrNumber.ReadOnly = True
                        leactype.ReadOnly = True
                        ' Check edits whose full type name matches are re-synchronised so that
                        ' Checked mirrors their bound EditValue after enabling.
                        For Each lobjControl As Object In PanelControl2.Controls
                            If lobjControl.GetType().FullName = "" Then
                                If lobjControl.EditValue = True Then
                                    lobjControl.Checked = True
                                Else
                                    lobjControl.Checked = False
                                End If
                            End If
                        Next
                    End If
                End If
                ' The status remark is enabled whatever the status check found, including when no
                ' row came back.
                lousrOtherDetails.ctxtclientstatusremark.Enabled = True
            End If
        Catch ex As Exception
            ZENSATROAppExceptionHandler(ex, Me)
        End Try
    End Sub

#End Region

#Region "Get Data method"
    ''' <summary>
    ''' Fetches the record through m_clsClmastModification and converts its ArrayList reply into the
    ''' shared dst DataSet. If an exception occurs the function returns Nothing.
    ''' </summary>
    Public Function getdata() As DataSet
        Try
            Dim arrMessage As ArrayList = New ArrayList
            Dim strMessage As String = String.Empty
            arrMessage = m_clsClmastModification.getdata(Nothing)
            dst = ZENSATROAppXMLFunctions.CreateDataSet(arrMessage, strMessage)
            Return dst

        Catch ex As Exception

            ZENSATROAppExceptionHandler(ex, Me)

        End Try
    End Function

#End Region

#Region "Clearing screen"

    ''' <summary>
    ''' Asks for confirmation, then restores the main menu, releases the helpers and closes.
    ''' Choosing No leaves everything unchanged.
    ''' </summary>
    Private Sub btncloseClmast_Click()
        Try
            Dim R As DialogResult
            R = DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to close Client Master Modification screen.Sure ", "Client Master Modification" & Text, MessageBoxButtons.YesNo)

            If R = Windows.Forms.DialogResult.Yes Then
                mbDataModified = True
                mcloseinitiate = True

                ' The frmMenu default instance has these menu entries re-enabled so the module can
                ' be opened again.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuclmastmodification.Enabled = True
                End With

                ' The helpers are released before Close, so any handler that runs during closing
                ' must not depend on moFunctions or moToolBar.
                moFunctions = Nothing
                moToolBar = Nothing
                moDataTable = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            ZENSATROAppExceptionHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its no-record state so another client can be loaded.
    ''' </summary>
    Private Sub ClearScreen()

        Try
            moaddressconDataTable = Nothing
            moContactDatatable = Nothing
            mAddressdatatable = Nothing
            moSegOpenDatatable = Nothing
            moSegMarginDatatable = Nothing
            moOtherdetailsdatatable = Nothing
            moDPDataTable = Nothing
            moBankDetailsdatatable = Nothing
            moConnDataTable = Nothing
            moNomineeDatatable = Nothing
            moProxyDatatable = Nothing
            CurrentFirmNumber = ""
            ' The numeric keys reset to -1 and the text keys to empty, which both queries in
            ' EditClmastModification read.
            CurrentCommonClientNumber = -1
            CurrentTransNumber = -1
            CurrentClientCode = ""
            CurrentLdCodeNo = ""
            CurrentLdbackofficeNo = ""
            CurrentPCRRequestNo = ""
            CurrentStatus = ""
            CurrentBranchCode = ""
            CurrentAccountType = 0
            Currentusername = ""
            ctxtFormNumber.Text = ""
            ctxtClientName.Text = ""
            ctxtLdBackoffCode.Text = ""

            leactype.Text = ""
            leactype.EditValue = 0

            leoption.Text = ""
            leoption.EditValue = ""

            ctxtPcrNumber.Text = ""
            ' Removes every uploaded-document tab rather than just hiding them.
            tabCtrlUploadDoc.TabPages.Clear()

            btnLoadDoc.Text = ""
            pcDocument.Text = ""
            grConClientList.DataSource = Nothing
            lblrejectremark.Visible = False
            ctxtRejectionRemark.Visible = False

            '**************************Tabpage Change**********************
            mbdetailstabchange = False

            ' A fresh usrDpDetails with an empty grid source replaces the current instance before
            ' the section controls are cleared.
            lousrDpDetails = New usrDpDetails()
            lousrDpDetails.grConDpDetails.DataSource = New DataTable

            Dim li_intIterator As Integer

            ' All main tabs are hidden. Only the sections chosen for the next record become
            ' visible again.
            For li_intIterator = 0 To tabpageMain.TabPages.Count - 1
                tabpageMain.TabPages(li_intIterator).PageVisible = False
            Next

            For Each lobjItem As Object In PanelControl2.Controls
                If TypeOf lobjItem Is DevExpress.XtraEditors.CheckEdit Then
                    ' Both CheckState and Checked are reset, so every CheckEdit in the panel ends
                    ' unchecked.
                    lobjItem.checkstate = System.Windows.Forms.CheckState.Unchecked
                    lobjItem.Checked = False
                End If
            Next

            leoption.Enabled = True
            LD_ClearScreen(lousrDpDetails, True)
            LD_ClearScreen(lousrClientDetails, True)
            LD_ClearScreen(lousraddressDetails, True)
            LD_ClearScreen(loUsrcontactDetails, True)
            LD_ClearScreen(lousrBankDetails, True)
            LD_ClearScreen(lousrproxyDetails, True)
            LD_ClearScreen(lousrsegmentdetails, True)
            LD_ClearScreen(lousrNomineeDetails, True)
            LD_ClearScreen(lousrOtherDetails, True)
            LD_ClearScreen(lousrcheckentry, True)
            LD_ClearScreen(lousruserdefined, True)
            LD_ClearScreen(lousrOtherDetails2, True)
            ' These grids are made editable again in case an earlier record left them read-only.
            lousrOtherDetails2.grvwkradirector.OptionsBehavior.ReadOnly = False
            lousrBankDetails.grvwldbankdetails.OptionsBehavior.ReadOnly = False
            lousrDpDetails.grVwdpdetails.OptionsBehavior.ReadOnly = False
            lousrcheckentry.grvwsslcheckentry.OptionsBehavior.ReadOnly = False
            ' For dealers, Panel2's contents are replaced by the branch upload panel docked to
            ' fill it, and the document tabs are hidden.
            If UserGroupName = UserGroup.dealer Then
                panelBranchUpload.Visible = True
                If SplitContainerControl1.Panel2.Controls.Count > 0 Then
                    SplitContainerControl1.Panel2.Controls.Clear()
                End If
                panelBranchUpload.Dock = DockStyle.Fill
                SplitContainerControl1.Panel2.Controls.Add(panelBranchUpload)
                tabCtrlUploadDoc.Visible = False
            End If

            ' The enquiry and check-entry flags return to "0" for the next record.
            mstEnquiryString = "0"
            poachkentry = "0"
            proxychkentry = "0"
            Marginchkentry = "0"
            MarginMoneychkentry = "0"
            ' The option selector is unlocked and emptied again at the end, after the section
            ' controls have been cleared above.
            leoption.ReadOnly = False
            leoption.Enabled = True
            leoption.EditValue = ""
            leoption.Text = ""

        Catch ex As Exception
            ZENSATROAppExceptionHandler(ex, Me)
        End Try

    End Sub

#End Region

End Class
