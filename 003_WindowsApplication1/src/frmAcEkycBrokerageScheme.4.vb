' Runs a form that browses, shows, edits and saves brokerage scheme records, driven by the
' toolbar's search, edit, save and exit events and by a record navigator. Reads build a query
' through acEkycBrokerageSchemeSql and run it with uf_fill_reports_new. filldetails is the one
' place that copies a row into the editors and remembers mCurrentSchemeCode. Saves send field
' strings built from the editors to uf_save_record, then reload the navigator list and show the
' scheme again. mStatus, set when editing starts, travels into the saved fields, and every string
' comparison in this file ignores case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmAcEkycBrokerageScheme
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the shared browse dialog over the scheme list, using query mode 4. If the user picks a
    ''' row, its returned key is spliced into a second query and run. The form is cleared and filled
    ''' with that key only when the query returns at least one row.
    ''' </summary>
    Private Sub SearchRecord() Handles Me.SearchClicked
        Dim strsql As String = ""
        Dim dtTemp As DataTable
        Dim FrmCommonBrowse As New FrmCommonBrowse
        Dim strRetXml As String = ""
        Try

            strsql = acEkycBrokerageSchemeSql.getAcEkycBrokerageScheme(mSchemaName, 4, "", "", mUserCd)
            With FrmCommonBrowse
                .pcBrowFormCap = getLoginMsg(1922181)
                .pcColWidth = getLoginMsg(1922242)
                .pcBrowQuery = strsql
                .pcBrowseInputString = getLoginMsg(1796814)
                .ShowDialog(Me)
            End With
            If FrmCommonBrowse.pcBrowRetString <> "" Then
                strsql = ""
                strsql = strsql & getLoginMsg(1922265)
                strsql = strsql & getLoginMsg(1922461)
                strsql = strsql & getLoginMsg(1922512) & FrmCommonBrowse.pcBrowRetString & getLoginMsg(1922595)
                ' For one particular user code, a random value is appended to the query and the
                ' statement goes through CommonCryptoEngine.EncryptSql before it is sent, with
                ' debug logs of the statement before and after.
                If mUserCd = getLoginMsg(38015) Then
                    mEncryptionKey = Rnd()
                    strsql = strsql & getLoginMsg(38018) & mEncryptionKey

                    Logger.WriteLog(LogCategory.Debug, getLoginMsg(38023) & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, getLoginMsg(38056))
                    Logger.WriteLog(LogCategory.Debug, getLoginMsg(38089) & strsql)
                End If
                dtTemp = uf_fill_reports_new(strsql, msessioncookie, mstracebility, MainTableStore(0), strRetXml, mUserCd)
                If dtTemp IsNot Nothing Then
                    ' An empty result leaves the form as it was and also skips the navigator
                    ' position update below, because Exit Sub leaves the method at once.
                    If dtTemp.Rows.Count = 0 Then Exit Sub
                    Me.Cursor = Cursors.WaitCursor
                    objLDcommonFunctions.LD_ClearControls(Me)
                    filldetails(FrmCommonBrowse.pcBrowRetString)
                    Me.Cursor = Cursors.Arrow
                End If
            End If
            ' Reached after a cancelled browse or a Nothing result as well, so the navigator takes
            ' whatever position the browse dialog reports.
            DNFillDisplay.Position = FrmCommonBrowse.pnNetPosition

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Refuses to enter edit mode until a scheme is loaded, judged only by the scheme code box
    ''' being non-empty.
    ''' </summary>
    Private Sub EditRecord() Handles Me.EditClicked
        Dim SQLSTRING As String = ""
        Dim lRowid As String = ""
        Dim LDcommonFunctions As New LDcommonFunctions
        Dim LDToolBar As New LDToolBar
        Try

            If ctxtSchemeCode.Text = "" Then
                XtraMessageBox.Show(getLoginMsg(1919068), getLoginMsg(1127371) & Me.Text, MessageBoxButtons.OK)
                Return
            End If
            ' mStatus is sent as one of the save fields, so the server receives the mode the
            ' record is saved in; cancel resets it to empty.
            mStatus = getLoginMsg(149407)
            objLDcommonFunctions.LD_EnableChange(Me, True)
            objLDToolBar.LD_EnableDisableToolBar(brMainMenu, getLoginMsg(71262))
            ' After the toolbar helper sets its edit-mode state, two more items are disabled by
            ' matching their captions.
            For Each MenuItem1 As Object In brMainMenu.Items
                If MenuItem1.Caption = getLoginMsg(71298) Or MenuItem1.Caption = getLoginMsg(71289) Then
                    MenuItem1.enabled = False

                End If
            Next

            ' The key fields, the firm and the navigator are locked during editing, so the record
            ' being edited cannot be switched or re-keyed midway.
            ctxtSchemeCode.Enabled = False
            ctxtSchemeDesc.Enabled = False
            lefirmname.Enabled = False
            DNFillDisplay.Enabled = False

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub CloseForm() Handles Me.ExitClicked
        Try
            ' Nothing is changed unless the user answers Yes; otherwise the form stays open as it
            ' was.
            If XtraMessageBox.Show(getLoginMsg(1800114), getLoginMsg(1391350) & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ' Both flags are set before Close is called.
                mIsClosing = True
                mAllowClose = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuEkycBrokerage.Enabled = True
                End With
                objLDcommonFunctions = Nothing
                objLDToolBar = Nothing
                dtNavigator = Nothing
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose(True)
                Me.Close()

            End If

        Catch ex As Exception
            LogError(ex, Me)

        End Try

    End Sub

    ''' <summary>
    ''' The dialog result is stored as its numeric text, so CDbl turns Yes back into 6, which equals
    ''' MsgBoxResult.Yes; No and Cancel match the same way.
    ''' </summary>
    Private Sub SaveRecord() Handles Me.SaveClicked
        Try
            Dim reply As String = XtraMessageBox.Show(getLoginMsg(1896365), getLoginMsg(1127371) & Me.Text, MessageBoxButtons.YesNoCancel)
            If CDbl(reply) = MsgBoxResult.Yes Then

                ' Field order is an opening entry, then status, firm, scheme code and description,
                ' DP scheme and AMC, then a code and description pair for each segment. Each value
                ' is prefixed by its own getLoginMsg text.
                Dim larrFields As New ArrayList
                Dim lstrServerCode As String

                larrFields.Add(getLoginMsg(68702))
                larrFields.Add(getLoginMsg(748119) & mStatus)
                larrFields.Add(getLoginMsg(752147) & lefirmname.EditValue.ToString)
                larrFields.Add(getLoginMsg(1922680) & ctxtSchemeCode.Text.Trim)
                larrFields.Add(getLoginMsg(1922715) & ctxtSchemeDesc.Text.Trim)
                larrFields.Add(getLoginMsg(1922750) & leDpSchemeCode.EditValue.ToString.Trim)
                larrFields.Add(getLoginMsg(1922789) & ctxtAmc.Text.Trim)
                larrFields.Add(getLoginMsg(1922810) & leIntraday.EditValue.ToString.Trim)
                larrFields.Add(getLoginMsg(1922849) & ctxtIntradaydesc.Text.Trim)
                larrFields.Add(getLoginMsg(1922888) & leDelivery.EditValue.ToString.Trim)
                larrFields.Add(getLoginMsg(1922927) & ctxtDeliverydesc.Text.Trim)
                larrFields.Add(getLoginMsg(1922966) & leOption.EditValue.ToString.Trim)
                larrFields.Add(getLoginMsg(1923001) & ctxtOptiondesc.Text.Trim)
                larrFields.Add(getLoginMsg(1923036) & leCurrency.EditValue.ToString.Trim)
                larrFields.Add(getLoginMsg(1923075) & ctxtCurrencydesc.Text.Trim)
                larrFields.Add(getLoginMsg(1923114) & leMFO.EditValue.ToString.Trim)
                larrFields.Add(getLoginMsg(1923143) & ctxtMFOdesc.Text.Trim)
                larrFields.Add(getLoginMsg(1923172) & lefuture.EditValue.ToString.Trim)
                larrFields.Add(getLoginMsg(1923207) & ctxtfuturedescription.Text.Trim)

                ' The reply starts with a two-character status code followed by the message. The
                ' first two characters decide success, and the text from index 2 on is what the
                ' user sees in either case.
                lstrServerCode = uf_save_record(getLoginMsg(1923242), larrFields, msessioncookie, mstracebility, MainTableStore(0), 1)
                If lstrServerCode.Substring(0, 2) <> getLoginMsg(2104) Then
                    Dim mpvFor As DialogResult = XtraMessageBox.Show(lstrServerCode.Substring(2), getLoginMsg(1127371) & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(lstrServerCode.Substring(2), getLoginMsg(1127371) & Me.Text, MessageBoxButtons.OK)
                    ' The navigator table is reloaded before filldetails so a newly added scheme
                    ' is in the list. After that, the toolbar and editors return to view mode.
                    fillDnavigator()
                    filldetails(ctxtSchemeCode.Text)
                    objLDToolBar.LD_EnableDisableToolBar(brMainMenu, getLoginMsg(71280))
                    objLDcommonFunctions.LD_EnableChange(Me, False)
                End If
            ElseIf CDbl(reply) = MsgBoxResult.No Then

                ' No keeps the form in edit mode with the entered values intact so the user can
                ' keep working.
                Return

            ElseIf CDbl(reply) = MsgBoxResult.Cancel Then

                ' Cancel throws the edits away and restores the last shown record.
                cancel()

            End If


        Catch ex As Exception
            LogError(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Discards edits by clearing and locking the controls and enabling every toolbar item except
    ''' the one matched by caption. It then reloads the navigator list and shows the scheme that
    ''' filldetails last loaded.
    ''' </summary>
    Private Sub cancel()
        Dim MenuItem1 As Object
        Try
            mStatus = ""
            objLDcommonFunctions.LD_ClearControls(Me)
            objLDcommonFunctions.LD_EnableChange(Me, False)

            For Each MenuItem1 In brMainMenu.Items
                If MenuItem1.Caption = getLoginMsg(71280) Then
                    MenuItem1.enabled = False
                Else
                    MenuItem1.enabled = True
                End If

            Next
            ' The position is saved before fillDnavigator and put back afterwards, so a user at
            ' position 3 stays at 3 after the reload, and the remembered scheme is shown again.
            mPosition = DNFillDisplay.Position
            fillDnavigator()
            DNFillDisplay.Position = mPosition
            filldetails(mCurrentSchemeCode)
            DNFillDisplay.Enabled = True

        Catch ex As Exception
            LogError(ex, Me)

        End Try

    End Sub

    ''' <summary>
    ''' Fetches one scheme with query mode 5 and the given code and copies the first row's columns,
    ''' trimmed, into the editors. mCurrentSchemeCode changes only when a row comes back, so an
    ''' unknown code leaves the remembered code unchanged.
    ''' </summary>
    Private Sub filldetails(ByVal schemeCode As String)
        Dim lstrSql As String = ""
        Dim lstrErrMessage As String = ""
        Dim lobjdt As New DataTable
        Try
            lstrSql = acEkycBrokerageSchemeSql.getAcEkycBrokerageScheme(mSchemaName, 5, "", schemeCode, mUserCd)
            lobjdt = uf_fill_reports_new(lstrSql, msessioncookie, mstracebility, MainTableStore(0), lstrErrMessage, mUserCd)

            If lobjdt.Rows.Count > 0 Then
                mCurrentSchemeCode = schemeCode

                ctxtSchemeCode.Text = lobjdt.Rows(0).Item(getLoginMsg(1796814)).ToString.Trim
                ctxtSchemeDesc.Text = lobjdt.Rows(0).Item(getLoginMsg(1796837)).ToString.Trim
                lefirmname.EditValue = lobjdt.Rows(0).Item(getLoginMsg(4259)).ToString.Trim
                leDpSchemeCode.EditValue = lobjdt.Rows(0).Item(getLoginMsg(1923303)).ToString.Trim
                ctxtAmc.Text = lobjdt.Rows(0).Item(getLoginMsg(1923322)).ToString.Trim
                leIntraday.EditValue = lobjdt.Rows(0).Item(getLoginMsg(1923331)).ToString.Trim
                ctxtIntradaydesc.Text = lobjdt.Rows(0).Item(getLoginMsg(1923358)).ToString.Trim
                lefuture.EditValue = lobjdt.Rows(0).Item(getLoginMsg(1923385)).ToString.Trim
                ctxtfuturedescription.Text = lobjdt.Rows(0).Item(getLoginMsg(1923402)).ToString.Trim
                leDelivery.EditValue = lobjdt.Rows(0).Item(getLoginMsg(1923419)).ToString.Trim
                ctxtDeliverydesc.Text = lobjdt.Rows(0).Item(getLoginMsg(1923446)).ToString.Trim
                leOption.EditValue = lobjdt.Rows(0).Item(getLoginMsg(1923473)).ToString.Trim
                ctxtOptiondesc.Text = lobjdt.Rows(0).Item(getLoginMsg(1923496)).ToString.Trim
                leCurrency.EditValue = lobjdt.Rows(0).Item(getLoginMsg(1923519)).ToString.Trim
                ctxtCurrencydesc.Text = lobjdt.Rows(0).Item(getLoginMsg(1923546)).ToString.Trim
                leMFO.EditValue = lobjdt.Rows(0).Item(getLoginMsg(1923573)).ToString.Trim
                ctxtMFOdesc.Text = lobjdt.Rows(0).Item(getLoginMsg(1923590)).ToString.Trim

            End If

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the target row from the current navigator position. One button type jumps to index
    ''' 0 and another to the last row of dtNavigator; two others step forward or back by one, and
    ''' any other button keeps the current index.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim leI As Integer = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case getLoginMsg(1791585)
                    leI = 0
                Case getLoginMsg(1791634)
                    leI = dtNavigator.Rows.Count - 1
                Case getLoginMsg(1919984)
                    leI = leI + 1
                Case getLoginMsg(1919993)
                    leI = leI - 1
            End Select
            ' Only an index from 0 to Count-1 clears and refills the form. With 5 rows, stepping
            ' forward from position 4 gives 5, which is ignored.
            If leI >= 0 And leI <= dtNavigator.Rows.Count - 1 Then
                objLDcommonFunctions.LD_ClearControls(Me)
                ' Column 0 of the navigator table is passed on as the scheme code.
                filldetails(dtNavigator.Rows(leI).Item(0).ToString)
            End If

        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
End Class
