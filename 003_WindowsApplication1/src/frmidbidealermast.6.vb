' Option Compare Text makes every string equality and Select Case test in this file
' case-insensitive, including the mode, tag and button-type checks. The code handles a dealer
' record form's toolbar prompt, search dialog, record navigator and dealer-name Leave event.
' Saving validates the inputs, packs each field as a prefixed string into a list, passes the list
' to DBFunctions.FnInsertOrEdit, then reloads the grid and redisplays the saved record. The mode
' string LnAddEdit goes out with the save, decides whether the dealer code stays editable and
' gates the Leave check. The dtFillDisplay rows supply the keys that navigation and Cancel pass to
' DisplayDealerMastRecords.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports clientlevel.clientlevel
Imports System.Data
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports System.Windows
Imports DevExpress.XtraPrinting
Imports CCMService.Common
Partial Public Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim CoContactToolBar As LDToolBar

    ''' <summary>
    ''' Rows loaded for the navigator; column 0 of each row holds the key that
    ''' DisplayDealerMastRecords takes.
    ''' </summary>
    Dim dtFillDisplay As DataTable

    Dim LdCommonFun As LDcommonFunctions

    ''' <summary>
    ''' Current mode string: sent as the second save field, compared with one decoded value to
    ''' unlock the dealer code and run the Leave check, and reset on Cancel.
    ''' </summary>
    Dim LnAddEdit As String

    ''' <summary>
    ''' While True, the dealer-name Leave validation does nothing.
    ''' </summary>
    Dim LBolBeforeLeave As Boolean


    ''' <summary>
    ''' A three-way prompt decides the action: Yes validates and saves, No returns to editing, and
    ''' Cancel discards the edits and restores the browse state.
    ''' </summary>
    Private Sub frmidbidealermast_ToolBarClickEvent() Handles Me.ToolBarClickEvent

        Dim ans As String

        ans = DevExpress.XtraEditors.XtraMessageBox.Show(EncStrings.Decode(1896365), EncStrings.Decode(1127371) & Me.Text, System.Windows.Forms.MessageBoxButtons.YesNoCancel)
        Select Case ans
            Case MsgBoxResult.Yes
                If IsNullOrBlank(Me.ctxtDealerCode.Text) Then
                    XtraMessageBox.Show(EncStrings.Decode(4994627), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtDealerCode.Focus()
                    Exit Select
                End If
                ' Comparing a String with Nothing treats "" as equal, so only a non-empty trimmed
                ' name reaches Substring(0, 1), which cannot fail here.
                If Me.ctxtDealerName.Text.Trim <> Nothing Then
                    If IsNumeric(Me.ctxtDealerName.Text.Trim.Substring(0, 1)) Then
                        XtraMessageBox.Show(EncStrings.Decode(4890238), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.ctxtDealerName.Focus()
                        Exit Sub
                    End If
                End If
                If IsNullOrBlank(Me.ctxtDealerName.Text) Then
                    Dim m As DialogResult = XtraMessageBox.Show(EncStrings.Decode(4986771), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtDealerName.Focus()
                    Exit Select
                End If
                ' The e-mail and PAN formats are checked only when those boxes hold something, so
                ' blank values are allowed through.
                If Me.ctxtEmailID.Text.Trim <> "" And Not LdCommonFun.LD_EmailCheck(Me.ctxtEmailID.Text, False) Then
                    Dim m As DialogResult = XtraMessageBox.Show(EncStrings.Decode(4986858), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK)
                    Me.ctxtEmailID.Focus()
                    Exit Select
                End If
                If Me.ctxtPanNumber.Text.Trim <> "" And Not LDcommonFunctions.LD_PANCheck(Me.ctxtPanNumber.Text) Then
                    Dim m As DialogResult = XtraMessageBox.Show(EncStrings.Decode(4740479), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK)
                    Me.ctxtPanNumber.Focus()
                    Exit Select
                End If

                WaitForm.Instance(EncStrings.Decode(1256281), Me) = True

                ' Each entry is a decoded field prefix joined to its trimmed control text, so the
                ' order and prefixes must match what FnInsertOrEdit expects.
                Dim ArrFields As New ArrayList

                With ArrFields
                    .Add(EncStrings.Decode(68702))
                    .Add(EncStrings.Decode(752308) & LnAddEdit)
                    .Add(EncStrings.Decode(5003368) & Me.ctxtDealerCode.Text.Trim)
                    .Add(EncStrings.Decode(5003403) & Me.ctxtDealerName.Text.Trim)
                    .Add(EncStrings.Decode(742134) & Me.leBranchCode.Text.Trim)
                    .Add(EncStrings.Decode(4985996) & Me.leRegionCode.Text.Trim)
                    .Add(EncStrings.Decode(3802855) & Me.leTeamLeaderId.Text.Trim)
                    .Add(EncStrings.Decode(5003438) & Me.leFranchiseeID.Text.Trim)
                    .Add(EncStrings.Decode(135939) & Me.ctxtAddress1.Text.Trim)
                    .Add(EncStrings.Decode(135970) & Me.ctxtAddress2.Text.Trim)
                    .Add(EncStrings.Decode(136001) & Me.ctxtAddress3.Text.Trim)
                    .Add(EncStrings.Decode(5003477) & Me.leCityMast.Text.Trim)
                    .Add(EncStrings.Decode(748399) & Me.leStateMast.Text.Trim)
                    .Add(EncStrings.Decode(748424) & Me.ctxtPinCode.Text.Trim)
                    .Add(EncStrings.Decode(748370) & Me.ctxtCountry.Text.Trim)
                    .Add(EncStrings.Decode(4986070) & Me.ctxtPhonenumber.Text.Trim)
                    .Add(EncStrings.Decode(4986107) & Me.ctxtFaxnumber.Text.Trim)
                    .Add(EncStrings.Decode(4986140) & Me.ctxtMobileNumber.Text.Trim)
                    ' Each checkbox is sent as one of two decoded flag values instead of a
                    ' Boolean.
                    .Add(EncStrings.Decode(4986179) & IIf(chkSendSMS.Checked, EncStrings.Decode(2193), EncStrings.Decode(2134)))
                    .Add(EncStrings.Decode(4986208) & Me.ctxtEmailID.Text.Trim)
                    .Add(EncStrings.Decode(4986247) & Me.ctxtContactPerson.Text.Trim)
                    .Add(EncStrings.Decode(4986319) & Me.leAgentCode.Text.Trim)
                    .Add(EncStrings.Decode(4986352) & Me.ctxtPanNumber.Text.Trim)
                    .Add(EncStrings.Decode(1896639) & Me.ctxtBankName.Text.Trim)
                    .Add(EncStrings.Decode(4986373) & Me.ctxtBranchName.Text.Trim)
                    .Add(EncStrings.Decode(4986416) & Me.ctxtAccountNumber.Text.Trim)
                    .Add(EncStrings.Decode(4808692) & Me.ctxtMICRCode.Text.Trim)
                    .Add(EncStrings.Decode(4986457) & IIf(chkEmployee.Checked, EncStrings.Decode(2193), EncStrings.Decode(2134)))

                End With
                WaitForm.Instance(EncStrings.Decode(1213146), Nothing) = False

                ' The returned string starts with a two-character status code, and the message
                ' text follows it.
                Dim lserror As String = DBFunctions.FnInsertOrEdit(EncStrings.Decode(5003502), ArrFields, GSStrComName, GSStrSSPath, GSStrSSIntraServerPath(0), 1L)

                Dim resultMessageSearchVecKey As String() = Split(lserror, EncStrings.Decode(742841))
                ' If the code differs from the decoded value, only the text before the first
                ' decoded separator is shown, with its first two characters dropped. Otherwise the
                ' whole message after the code is shown and the form reloads.
                If lserror.Substring(0, 2) <> EncStrings.Decode(2104) Then
                    Dim m As DialogResult = XtraMessageBox.Show(resultMessageSearchVecKey(0).Substring(2), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK)
                Else
                    Dim m As DialogResult = XtraMessageBox.Show(lserror.Substring(2), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK)
                    ArrFields.Clear()
                    DNFillGrid()
                    DisplayDealerMastRecords(Me.ctxtDealerCode.Text)
                    ' Uses the same decoded tag as the Cancel branch, so the toolbar returns to
                    ' its browse state after a save.
                    CoContactToolBar.LD_EnableDisableToolBar(brMainMenu, EncStrings.Decode(71280))
                    LdCommonFun.LD_EnableChange(Me, False)
                    DNFillDisplay.Enabled = True
                End If

            Case MsgBoxResult.No
                LdCommonFun.LD_EnableChange(Me, True)

                ' The dealer code becomes editable only in the one mode matched here, so an
                ' existing record keeps its key.
                Me.ctxtDealerCode.Enabled = IIf(LnAddEdit = EncStrings.Decode(135876), True, False)

            Case MsgBoxResult.Cancel
                LnAddEdit = EncStrings.Decode(1142767)
                LdCommonFun.LD_ClearControls(Me)
                LdCommonFun.LD_EnableChange(Me, False)
                ' Toolbar items whose tag matches the decoded value are disabled and all other
                ' items are enabled.
                For Each TmpTabBarItemCollection As Object In brMainMenu.Items
                    If TmpTabBarItemCollection.tag = EncStrings.Decode(71280) Then
                        TmpTabBarItemCollection.Enabled = False
                    Else
                        TmpTabBarItemCollection.Enabled = True
                    End If
                Next
                DNFillGrid()
                ' Redisplays the first row only if the refreshed table has rows, so an empty table
                ' leaves the cleared controls as they are.
                If dtFillDisplay.Rows.Count > 0 Then
                    DisplayDealerMastRecords(dtFillDisplay.Rows(0).Item(0).ToString)
                End If

                Me.DNFillDisplay.Enabled = True

        End Select

    End Sub


    ''' <summary>
    ''' Builds the search query, opens the shared search form modally, then shows the chosen record
    ''' and moves the navigator to the position that the form returns.
    ''' </summary>
    Private Sub frmidbidealermast_SearchClickEvent() Handles Me.SearchClickEvent
        Dim frmSearch As New frmCommonSearch
        frmSearch.pcSearchFormCap = EncStrings.Decode(5003634)
        Dim StrSql As String = ""
        StrSql += EncStrings.Decode(5003703)
        StrSql += EncStrings.Decode(5003893)
        ' When the encryption flag matches, the query gets a random suffix behind a decoded
        ' separator and is encrypted, with a log entry before and after. The next block decrypts
        ' it and keeps only the text before that separator.
        If GSStrSqlEncrypt = EncStrings.Decode(38015) Then
            GSStrRandomValue = CStr(Rnd())
            StrSql = StrSql & EncStrings.Decode(38018) & GSStrRandomValue
            Logger.WriteLog(LogCategory.Debug, EncStrings.Decode(38023) & StrSql)
            StrSql = CommonCryptoEngine.EncryptSql(StrSql, EncStrings.Decode(38056))
            Logger.WriteLog(LogCategory.Debug, EncStrings.Decode(38089) & StrSql)
        End If
        Dim StrSqlParts As String()
        If GSStrSqlEncrypt = EncStrings.Decode(38015) Then
            StrSql = CommonCryptoEngine.DecryptSql(StrSql, EncStrings.Decode(69177))
            StrSqlParts = Split(StrSql, EncStrings.Decode(38018))
            StrSql = StrSqlParts(0) & ""
        End If
        GSStrSearchResult = ""
        With frmSearch
            .pcColWidth = EncStrings.Decode(968753)
            .Height = 348
            .SearchSQL = StrSql
            .OrderBy = EncStrings.Decode(5003962)
            .SearchFiledsList = EncStrings.Decode(5004031)
            .ShowDialog(Me)
            ' The first part of the returned string is used as the record key.
            Dim StrRetValues As String() = Split(frmSearch.pcSearchRetString, EncStrings.Decode(5304))
            DisplayDealerMastRecords(StrRetValues(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub


    ''' <summary>
    ''' Works out a target row from the navigator's current Position, then displays that row's key.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(sender As Object, e As NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try

            Dim TmpBufferVar As Integer = DNFillDisplay.Position

            ' Four button types are matched by name. Any other button leaves the target unchanged,
            ' so the current row is shown again.
            Select Case e.Button.ButtonType.ToString
                Case EncStrings.Decode(1791585)
                    TmpBufferVar = 0
                Case EncStrings.Decode(1791634)
                    TmpBufferVar = dtFillDisplay.Rows.Count - 1
                Case EncStrings.Decode(1919984)
                    TmpBufferVar = TmpBufferVar + 1
                Case EncStrings.Decode(1919993)
                    TmpBufferVar = TmpBufferVar - 1
            End Select

            ' A target outside the table is ignored. For example, with 5 rows and Position 4, a
            ' forward press gives 5, which fails 5 <= 4, so nothing changes.
            If TmpBufferVar >= 0 And TmpBufferVar <= dtFillDisplay.Rows.Count - 1 Then
                DisplayDealerMastRecords(dtFillDisplay.Rows(TmpBufferVar).Item(0).ToString)
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the dealer name when focus leaves it, but only when the Leave flag is False and the
    ''' mode equals the one that unlocks the dealer code.
    ''' </summary>
    Private Sub frmidbidealermast_ComponentLeave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ctxtDealerName.Leave
        If LBolBeforeLeave = False Then
            If LnAddEdit = EncStrings.Decode(135876) Then
                ' The first test catches an empty trimmed name, so the later branches only see
                ' non-empty text and Substring(0, 1) is safe.
                If Me.ctxtDealerName.Text.Trim = "" Then
                    Dim m As DialogResult = XtraMessageBox.Show(EncStrings.Decode(4891569), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtDealerName.Focus()
                ElseIf IsNumeric(Me.ctxtDealerName.Text.Trim.Substring(0, 1)) Then
                    Dim m As DialogResult = XtraMessageBox.Show(EncStrings.Decode(4890238), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtDealerName.Focus()
                ElseIf IsNullOrBlank(Me.ctxtDealerName.Text) Then
                    Dim m As DialogResult = XtraMessageBox.Show(EncStrings.Decode(4986771), EncStrings.Decode(1127371) & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtDealerName.Focus()
                End If
            End If
        End If
    End Sub

End Class
