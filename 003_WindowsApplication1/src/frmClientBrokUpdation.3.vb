' Implements the browse, search, modify, refresh and exit actions of the client brokerage update
' form, each run from a private toolbar event. Browse and search both end by setting
' pcCurrKeyValue and calling FillfromDt, which loads the chosen client into the screen. Modify
' checks the client against the database before unlocking the form for editing. Refresh clears the
' form and reloads the record held in pcCurrKeyValue. Exit sets flgFrmClosing before closing,
' because the FormClosing handler cancels any close that happens while that flag is still False.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraSpellChecker.Parser
Imports DevExpress.XtraEditors.Repository
Imports System.Data.OleDb
Imports DevExpress.XtraReports.UI
Imports WindowsApplication1.frmClientMasterUpdation
Imports DevExpress.Tutorials
Imports DevExpress.XtraPrinting
Imports WindowsApplication1.LDGRID
Imports WindowsApplication1.clientlevel
Imports System.Runtime.Remoting.Contexts
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports CCMService.Common

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Event RefreshButtonClicked As RefreshButtonClickedHandler
    Private Event AuthoriseButtonClicked As AuthoriseButtonClickedHandler
    Private Event BrowseButtonClicked As BrowseButtonClickedHandler
    Private Event ExitButtonClicked As ExitButtonClickedHandler
    Private Event SearchButtonClicked As SearchButtonClickedHandler

    ''' <summary>
    ''' The close is cancelled unless btnExit_Click has set flgFrmClosing first. CloseChildform runs
    ''' whether or not the close is cancelled.
    ''' </summary>
    Private Sub frmClientBrokUpdation_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If flgFrmClosing = False Then
                e.Cancel = True
            End If
            CloseChildform()
        Catch ex As Exception
            AppException(ex, Me)
        End Try
    End Sub

    Private Sub btnFirst_Click() Handles Me.BrowseButtonClicked
        Dim oPage As DataTable
        Dim oBrowse As New FrmCommonBrowse
        Dim strQuery As String = ""
        Dim strErrMsg As String = ""
        Try
            ' Mode 1 builds the list query for the browse dialog. Mode 2 below fetches the picked
            ' client's position details.
            strQuery = ClientBrok.getClientBrokUpdation(ldmGenFn, 1, "", "", "", "", 0, "", Nothing)
            If gstrDatabaseName = MainModule.DBName.ldtrial Then
                strQuery &= GetTrialDataFilter("CLIENTCODE", "CLIENTBROKERAGE")
            End If
            ' When encryption is on, a random key is joined to the query after "~" and the whole
            ' string is encrypted. The same flag is later passed to GetDataTable.
            If gstrEncryptFlag = "Y" Then
                Dim rndBytes(3) As Byte
                Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                    rng.GetBytes(rndBytes)
                End Using
                ' The top 24 bits of the random 32-bit value are divided by 2^24, giving a
                ' fraction in [0, 1). For example, a shifted value of 8388608 becomes 0.5, which
                ' is stored as the text "0.5".
                gstrRandomKey = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216.0R))
                strQuery = strQuery & "~" & gstrRandomKey
                Logger.WriteLog(LogCategory.Debug, "Query before encryption: " & strQuery)
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Query after encryption: " & strQuery)
            End If
            With oBrowse
                .pcBrowFormCap = MsgTexts.SearchCaption
                .pcColWidth = "7955, 1234"
                .pcBrowQuery = strQuery
                .pcBrowseInputString = "ClientCode,Client Name"
                .ShowDialog(Me)
            End With

            ' An empty return string means the dialog was closed without a pick, so no record is
            ' loaded.
            If oBrowse.pcBrowRetString <> "" Then
                strQuery = ClientBrok.getClientBrokUpdation(ldmGenFn, 2, oBrowse.pcBrowRetString, "", "", "", 0, "", gstrEncryptFlag)
                oPage = GetDataTable(strQuery, gcConn, gcDbProvider, gstrSchemaName(0), strErrMsg, gstrEncryptFlag)
                If oPage IsNot Nothing Then
                    ' An empty result leaves the sub early, so the transmit button and navigator
                    ' position below stay unchanged.
                    If oPage.Rows.Count = 0 Then Exit Sub
                    Me.Cursor = Cursors.WaitCursor
                    ' recpos, filecnt and recdbpos give the record's position and the total row
                    ' count that the navigation buttons work from.
                    pcRecordsPosition = CStr(oPage.Rows(0).Item("recpos"))
                    pcCurrKeyValue = oBrowse.pcBrowRetString
                    pnTotRowCnt = CDbl(oPage.Rows(0).Item("filecnt"))
                    pnCurrRecPosition = CLng(oPage.Rows(0).Item("recdbpos"))
                    FillfromDt(pcCurrKeyValue)
                    Me.Cursor = Cursors.Arrow
                End If
            End If
            btnTransmitInLD.Enabled = False
            DNFillDisplay.Position = oBrowse.pnNetPosition
        Catch ex As Exception
            AppException(ex, Me)
        End Try
    End Sub

    Private Sub ButSrch_btnClickOkButton() Handles Me.SearchButtonClicked
        Dim oSearchForm As New frmCommonSearch
        Dim dgResult As DialogResult
        Try
            ' "1=1" matches every row, so each search starts without a filter left over from an
            ' earlier one.
            pcSearchwhereClause = "1=1"
            dgResult = oSearchForm.ShowDialog(Me)
            If oSearchForm.pcSearchRetString <> "" Then
                ' The return string is pipe-delimited, with the key in field 0 and the total row
                ' count in field 4. A string with fewer than five fields raises an index error,
                ' which is passed to AppException.
                Dim pcString() As String = Split(oSearchForm.pcSearchRetString, "|")
                pcCurrKeyValue = pcString(0).ToString
                pnTotRowCnt = pcString(4).ToString
                FillfromDt(pcCurrKeyValue)
                DNFillDisplay.Position = oSearchForm.pnNetPosition
            End If
            btnTransmitInLD.Enabled = False
        Catch ex As Exception
            AppException(ex, Nothing)
        End Try
    End Sub


    Private Sub BtnModify_btnClickOkButton() Handles Me.ModifyButtonClicked
        Dim pcQueryString As String = ""
        Dim pcErrMsg As String = ""
        Dim oCashTable As DataTable
        Dim oLdCommon As New LDcommonFunctions
        Dim ldtmode As New LDToolBar
        Try
            Me.Cursor = Cursors.WaitCursor
            pcInputString = ""
            If ctxtclientcode.Text = "" Then
                Dim DRes As DialogResult
                DRes = XtraMessageBox.Show("Please Enter Client Code To Proceed.", "Client Brokeage Updation in " + Me.Text)
                Me.Cursor = Cursors.Arrow
                Exit Sub
            Else
                ' Mode 3 checks the entered client code. If it returns no rows, the form refuses
                ' to enter Modify mode.
                pcQueryString = ClientBrok.getClientBrokUpdation(ldmGenFn, 3, ctxtclientcode.Text.Trim, "", "", "", 0, "", gstrEncryptFlag)
                oCashTable = GetDataTable(pcQueryString, gcConn, gcDbProvider, gstrSchemaName(0), pcErrMsg, gstrEncryptFlag)
                If oCashTable Is Nothing OrElse oCashTable.Rows.Count = 0 Then
                    Dim DRes As DialogResult
                    DRes = XtraMessageBox.Show(MsgTexts.NoUpdationMode, "Client Brokeage Updation in " + Me.Text)
                    Me.Cursor = Cursors.Arrow
                    Return
                End If
                SetEditMode(True)
                pcModeFlag = "Modify"
                ' Modify and Authorise are disabled after the generic toolbar update, so neither
                ' can be triggered again while editing. The name comparison ignores case under
                ' Option Compare Text.
                ldtToolBar.LD_EnableDisableToolBar(brMainMenu, "Modify")
                For Each mnuIterator As Object In brMainMenu.Items
                    If mnuIterator.Name = "barbtnModify" Or mnuIterator.Name = "barBtnAuthorise" Then mnuIterator.Enabled = False
                Next
                DNFillDisplay.Enabled = False
                ' These flags mark which fields are part of the edit. The key fields themselves
                ' are locked below so the client cannot be changed in mid-edit.
                pcClientCode = True
                pcClientName = True
                pcEffectiveFromDate = True
                pcBrokeage = True
                ctxtclientcode.Enabled = False
                ' The account type is captured before its editor is disabled, keeping the value
                ' for later use.
                pcAcType = leAcType.EditValue
                leAcType.Enabled = False
                ctxtClientName.Enabled = False
                BtnRefresh.Enabled = True
                btnTransmitInLD.Enabled = False
                ' leFirm.EditValue must not be Nothing. If it is, ToString throws, and the Catch
                ' resets the cursor and reports the error.
                Call SetRepoGridLookupEdit("TeleLeConFig", leFirm.EditValue.ToString.Trim, "Firmid")
                Me.Cursor = Cursors.Arrow
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            AppException(ex, Nothing)
        End Try
    End Sub


    Private Sub btnExit_Click() Handles Me.ExitButtonClicked
        Try
            ' Nothing is closed unless the user confirms with Yes.
            If MsgBox(MsgTexts.ScrClose, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gMsgTitle) = MsgBoxResult.Yes Then
                ' Setting flgFrmClosing lets the later Me.Close get past the cancel in the
                ' FormClosing handler.
                flgFrmClosing = True
                flgdatasaving = True
                ' Menu entries on the main menu form, this form's own entry included, are
                ' re-enabled so the screen can be opened again.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuClientBrokUpdation.Enabled = True

                End With
                ldCommon = Nothing
                ldtToolBar = Nothing
                cd = Nothing
                System.GC.Collect()
                System.GC.SuppressFinalize(Me)
                Me.Dispose(True)

                ' The shared connection is closed before Me.Close runs, so FormClosing and
                ' CloseChildform run after it is already closed.
                ldmGenFn.gcConn.Close()
                Me.Close()
            End If
        Catch ex As Exception
            AppException(ex, Me)
        End Try
    End Sub

    Private Sub BtnRefresh_btnClickOkButton() Handles Me.RefreshButtonClicked
        Try
            ' The wait form is shown for the whole reset and hidden only when the reload succeeds.
            WaitForm.Instance("Reset", Me) = True
            pcModeFlag = ""
            ldCommon.LD_ClearControls(Me)
            ldCommon.LD_EnableChange(Me, False)
            ' Every toolbar item, Exit included, is re-enabled. Item names are compared
            ' case-insensitively under Option Compare Text.
            For Each mnuIterator As Object In brMainMenu.Items
                If mnuIterator.Name = "barBtnExit" Then
                    mnuIterator.Enabled = True
                Else
                    mnuIterator.Enabled = True
                End If
            Next
            btnFirst.Enabled = True
            btnPrev.Enabled = True
            btnNext.Enabled = True
            btnLast.Enabled = True
            BtnRefresh.Enabled = True
            DNFillDisplay.Enabled = True
            ' The record last chosen by browse or search is reloaded, which throws away any
            ' unsaved edits on screen.
            FillfromDt(pcCurrKeyValue)
            WaitForm.Instance("Reset", Nothing) = False
        Catch ex As Exception
            AppException(ex, Me)
        End Try
    End Sub


End Class
