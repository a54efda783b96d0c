' Maintains company master records. ValidateFormStandard and ValidateFirmNo check input before a
' save, CreateSegmentDetail packs the segment grid into one delimited string, and SaveFirmNumber
' reads the result string that comes back from a save. Toolbar actions reach the form through the
' IZensatroOperation handlers: browse and find open shared dialogs with queries built by
' dbCompany.getCompanyMaster, then position the record grid through FindIndex. Save and delete
' both run ddtsave, which fills lcmsgID by reference, and save runs only after a Yes in
' mnuBarAutomate.msgBoxResult and a passing ValidateFormStandard. Option Compare Text makes the =
' string comparisons below, such as the two-character prefix test, case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class FrmLDCompanyMaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole
    ''' <summary>
    ''' Query builder shared by the display, fill and lookup code; each use calls getCompanyMaster
    ''' with a numeric selector and gServer.
    ''' </summary>
    Dim dbCompany As TORVEDOR.clsLdmasterdetails

#Region "Form Standard Code"

    ''' <summary>
    ''' The checks run in a fixed order (firm numbers, company name, search code, CheckCodeExist,
    ''' then at least one segment row) and return False at the first one that fails, so later checks
    ''' never run.
    ''' </summary>
    Private Function ValidateFormStandard() As Boolean
        If CheckEmptyValueNoFocus(chkCboEditFirmNo, _LDMasterMsg.GetMessage(4920942)) = False Then Return False
        If CheckEmptyValueNoFocus(ctxtCompanyName, _LDMasterMsg.GetMessage(5224931)) = False Then Return False
        If CheckEmptyValueNoFocus(ctxtSearchCode, _LDMasterMsg.GetMessage(5224986)) = False Then Return False
        If CheckCodeExist(Nothing) = False Then Return False
        If grVwSegmentDetail.RowCount = 0 Then
            XtraApplicationMessageShow(_LDMasterMsg.GetMessage(5225061), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Unlike ValidateFormStandard, this reports an empty firm combo with a tooltip on the control
    ''' rather than a message box, and text made only of spaces counts as empty.
    ''' </summary>
    Private Function ValidateFirmNo() As Boolean
        If chkCboEditFirmNo.Text.Trim().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, _LDMasterMsg.GetMessage(5225150), Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The firm list from GetFirmNumber is cut at its last comma, so "1,2," becomes "1,2"; an empty
    ''' list is returned unchanged as String.Empty.
    ''' </summary>
    Private Function GetSelectedFirmNos() As String
        Dim sFirmNos As String = GetFirmNumber(CHK_OPR_SAVE, mCucat)
        If sFirmNos.Equals(String.Empty) Then
            Return String.Empty
        Else
            sFirmNos = sFirmNos.Substring(0, sFirmNos.LastIndexOf(","))
            Return sFirmNos
        End If
    End Function

    ''' <summary>
    ''' The known message texts are tested with Contains in this order and the first match wins, so
    ''' a string holding two of them takes the earlier branch. Each known text shows a message or
    ''' tooltip and returns False. A prefix match copies the rest into shQueries and returns True,
    ''' and any other text is shown as it stands and returns False.
    ''' </summary>
    Private Function SaveFirmNumber(ByVal lcmsgID As String, ByRef shQueries As String) As Boolean

        If lcmsgID.Contains(_LDMasterMsg.GetMessage(5225239)) Then
            XtraApplicationMessageShow(_LDMasterMsg.GetMessage(5225330), _LDMasterMsg.GetMessage(1127371) + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            ForeColorChangeFirmDetails()
            Return False

        ElseIf lcmsgID.Contains(_LDMasterMsg.GetMessage(5225455)) Then
            XtraApplicationMessageShow(_LDMasterMsg.GetMessage(5225540), _LDMasterMsg.GetMessage(1127371) + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            ' Selecting the search code text lets the user retype the rejected code at once.
            ctxtSearchCode.Focus()
            ctxtSearchCode.SelectAll()
            Return False

        ElseIf lcmsgID.Contains(_LDMasterMsg.GetMessage(5225631)) Then
            XtraApplicationMessageShow(_LDMasterMsg.GetMessage(5225758), _LDMasterMsg.GetMessage(1127371) + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            ForeColorChangeFirmDetails()
            Return False

        ElseIf lcmsgID.Contains(_LDMasterMsg.GetMessage(5225863)) Then
            ' This branch uses a tooltip on the company name with a warning icon instead of a
            ' message box.
            moCcmTooltip.ShowToolTip(ctxtCompanyName, _LDMasterMsg.GetMessage(5225948), SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False

        ElseIf lcmsgID.Substring(0, 2) = _LDMasterMsg.GetMessage(2104) Then
            ' The first two characters are dropped, so "XYabc" with a matching "XY" prefix leaves
            ' "abc" in shQueries for the caller.
            shQueries = lcmsgID.Substring(2, lcmsgID.Length - 2)

        Else
            XtraApplicationMessageShow(lcmsgID, _LDMasterMsg.GetMessage(1127371) + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Each row becomes seven fields joined by FIELD_SEPERATER and ended by ROW_SEPERATOR. The loop
    ''' stops at the first row whose _SMT value is blank, so any rows after it are not sent.
    ''' </summary>
    Private Function CreateSegmentDetail() As String
        Dim lcstrvalue = ""
        For VPV = 0 To grVwSegmentDetail.RowCount - 1
            If grVwSegmentDetail.GetRowCellValue(VPV, _SMT).ToString.Trim = "" Then Exit For
            lcstrvalue &= grVwSegmentDetail.GetRowCellValue(VPV, _SMT).ToString.Trim & FIELD_SEPERATER
            ' Blank values in these three columns become NO_SPACE_STRING so the field is never
            ' empty. The last three columns are neither trimmed nor replaced, so a row A, "", B,
            ' C, 1, 2, 3 gives A, NO_SPACE_STRING, B, C, 1, 2, 3.
            lcstrvalue &= IIf(grVwSegmentDetail.GetRowCellValue(VPV, _MNPTSM).ToString.Trim = "", NO_SPACE_STRING, grVwSegmentDetail.GetRowCellValue(VPV, _MNPTSM).ToString.Trim) + FIELD_SEPERATER
            lcstrvalue &= IIf(grVwSegmentDetail.GetRowCellValue(VPV, _SLSTPS).ToString.Trim = "", NO_SPACE_STRING, grVwSegmentDetail.GetRowCellValue(VPV, _SLSTPS).ToString.Trim) + FIELD_SEPERATER
            lcstrvalue &= IIf(grVwSegmentDetail.GetRowCellValue(VPV, _SLSTPS1).ToString.Trim = "", NO_SPACE_STRING, grVwSegmentDetail.GetRowCellValue(VPV, _SLSTPS1).ToString.Trim) + FIELD_SEPERATER
            lcstrvalue &= grVwSegmentDetail.GetRowCellValue(VPV, _RTTNRT).ToString & FIELD_SEPERATER
            lcstrvalue &= grVwSegmentDetail.GetRowCellValue(VPV, _BNSRTT).ToString & FIELD_SEPERATER
            lcstrvalue &= grVwSegmentDetail.GetRowCellValue(VPV, _TGTMRGN).ToString & ROW_SEPERATOR
        Next
        Return lcstrvalue

    End Function
#End Region

#Region "Form Standard Functions"
    ''' <summary>
    ''' Only sequence 3, which OnFind passes, uses selector 1; the default 2 and any other value use
    ''' selector 2.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq.Equals(3) Then
            Return dbCompany.getCompanyMaster(LdSession, 1, "", "", gServer)
        Else
            Return dbCompany.getCompanyMaster(LdSession, 2, "", "", gServer)
        End If
    End Function

    ''' <summary>
    ''' The body is empty, so this returns Nothing, and OnFind passes that on as its OrderBy.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String

    End Function

    Public Overrides Sub FocusRowChanged(ByVal e As FocusedRowChangedEventArgs)
        Dim dr = grVWAllData.GetFocusedDataRow()
        Dim lcFocList = dr.Item(_NM).ToString
        Dim lcFocScr = dr.Item(_CL).ToString
        ' Single quotes in the name are doubled so the filter stays one quoted literal, for
        ' example A'B becomes 'A''B'.
        FindIndex(String.Format(_NM + " = '{0}'", lcFocList.Replace("'", "''")), lcFocScr, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        Dim lcstr = ""
        ' The selector 8 query fills the firm number checked combo, keyed on the _NM column.
        lcstr = dbCompany.getCompanyMaster(LdSession, 8, "", "", gServer)
        FillDNFillDisplay(lcstr, {_NM}, chkCboEditFirmNo, gServer)
    End Sub
    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        ' The user flag is reset before the base class does its post-operation handling.
        txtLDuserFlag()
        MyBase.CommonAfterOperation(grVwFirmDetails)
    End Sub


    Sub OnAdd() Implements IZensatroOperation.frmAdd
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        txtLDuserFlag()
        ' Clearing the firm grid's data source and then the firm combo starts a new record with no
        ' firms selected.
        grconFirmDetails.DataSource = Nothing
        grVwSegmentDetail.OptionsBehavior.Editable = True
        addRows(ntxtRightRatio1)
        addRows(ntxtBonusRatio1)
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Sub OnBrowse() Implements IZensatroOperation.frmBrowse
        Dim lcSql As String = GetDisplayQuery()
        Dim strcolwidth = _CL & STR_COMMA & _NM & STR_COMMA & _DSGN
        Dim strseparator = _BROWSETITLE & STR_COMMA & _BROWSECODE
        Dim lfrmBrowse As FrmCommonBrowse = New FrmCommonBrowse()
        With lfrmBrowse
            .pcBrowFormCap = _CMPMSTBROWSECAP_ & Me.Text
            .pcBrowQuery = lcSql
            .pcColWidth = strcolwidth
            .pcBrowseInputString = strseparator
            .mbmultivalue = True
            Dim lcvalue As DialogResult = .ShowDialog(Me)
            ' When the dialog leaves pcBrowRetString as Nothing, the form is not repositioned.
            If .pcBrowRetString Is Nothing Then
            Else
                Dim PVstArrData() As String = Split(lfrmBrowse.pcBrowRetString, ",", -1, CompareMethod.Text)
                If PVstArrData.Count > 0 Then
                    ' The position comes from the browse grid's focused row, not from the returned
                    ' string, which is split only to count its entries.
                    Dim lcfocusList = lfrmBrowse.grvwBrowse.GetRowCellValue(lfrmBrowse.grvwBrowse.FocusedRowHandle, _CL)
                    Dim lcfocusScrip = lfrmBrowse.grvwBrowse.GetRowCellValue(lfrmBrowse.grvwBrowse.FocusedRowHandle, _NM)
                    Dim Lcfilt = _NM + " = " & lcfocusScrip & STR_RTSQUAREBR
                    FindIndex(Lcfilt, lcfocusList, True, False)
                End If
            End If
        End With

    End Sub
    Sub OnFind() Implements IZensatroOperation.frmFind
        Dim lcSql As String = GetDisplayQuery(3)
        ' When gServer equals SECURITY_NO, the query is decrypted with _FNDQRY and only the text
        ' before the first STR_AND is kept, so later conditions are dropped.
        If gServer = SECURITY_NO Then
            lcSql = CommonCryptoEngine.DecryptSql(lcSql, _FNDQRY)
            Dim lcnDUsingStr() As String = Split(lcSql, STR_AND, True, vbTextCompare)
            lcSql = lcnDUsingStr(0)
        End If
        Dim strSearchFields As String = _NM + STR_COMMA + _CL
        Dim lcpcColWidth = _NM & STR_COMMA & _CL
        Dim lcOrderBy As String = GetOrderBy()

        Dim lfrmSearch As frmCommonSearch = New frmCommonSearch()
        lfrmSearch.pcSearchFormCap = _CMPMSTFINDCAP & Me.Text
        With lfrmSearch
            .Height = 348
            .SearchSQL = lcSql
            .pcColWidth = lcpcColWidth
            .OrderBy = lcOrderBy
            .SearchFiledsList = strSearchFields
            Dim lcvalue As DialogResult = .ShowDialog(Me)
        End With
        ' The result needs at least two parts: part 1 is matched against _NM in the filter, and
        ' part 0 is passed to FindIndex as the second argument.
        Dim SplitResult() As String = Split(lfrmSearch.pcSearchRetString, STR_ROWSEPERATOR, -1, CompareMethod.Text)
        If SplitResult.Count > 1 Then
            FindIndex(String.Format(_NM + STR_LTSQUAREBR + " = '{0}'", SplitResult(1)), SplitResult(0), True, False)
        End If

    End Sub
    Sub OnDelete() Implements IZensatroOperation.frmDelete
        Dim lcmsgID As String = String.Empty
        ' lcmsgID is shown whenever it is non-empty, whether or not ddtsave succeeded.
        If ddtsave(lcmsgID) Then
            CommonAfterOperation(grVwFirmDetails)
        End If

        If Not lcmsgID.Equals(String.Empty) Then
            XtraApplicationMessageShow(lcmsgID, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
        End If
    End Sub

    Sub OnSave() Implements IZensatroOperation.frmSave
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If ValidateFormStandard() = False Then Exit Sub
            Dim lcmsgID As String = String.Empty
            If Not ddtsave(lcmsgID) Then Exit Sub
            ' An empty lcmsgID after a successful save shows the default message instead.
            XtraApplicationMessageShow(IIf(lcmsgID.Equals(String.Empty), _LDMasterMsg.GetMessage(4613692), lcmsgID), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)

            ' The toolbar switches to its saved state and editing is turned off, but only when
            ' validation and ddtsave both passed.
            mnuBarAutomate.moLDToolBar.LD_EnableDisableToolBar(mnuBarAutomate.brMainMenu, _SVDATA)
            mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, False)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        End If
    End Sub

    Sub OnEdit() Implements IZensatroOperation.frmEdit
        ' The search code and firm combo are locked during an edit, so the key fields cannot
        ' change, while the name and both grids stay editable.
        ctxtSearchCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwSegmentDetail.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtCompanyName.Focus()
    End Sub

    Sub OnExcel() Implements IZensatroOperation.frmExcel

        Dim LcstrFileName = _ExcelCompany & Now.ToString(_ExcelFormat) & ".xlsx"
        ' Only the segment grid is exported, and any exception is shown through ShowErrorMessage
        ' instead of reaching the caller.
        Try
            grVwSegmentDetail.ExportToXlsx(Me, True, Nothing, Me.Text, False, False, False)
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try


    End Sub
    Sub OnRefresh()
    End Sub

    Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub


#End Region

#Region "Form Events"

    Private Sub leSecurityType_HandleCreated(sender As Object, e As EventArgs) Handles leSecurityType.HandleCreated
        Try
            With leSecurityType
                ' The lookup is filled only once, so a recreated handle skips the query and does
                ' not add a duplicate column.
                If .Properties.DataSource Is Nothing Then
                    Dim lcsqlCode = dbCompany.getCompanyMaster(LdSession, 7, "", "", gServer)
                    Dim lcOutErrormsg As String = ""
                    .Properties.DataSource = GetDataTable(lcsqlCode, gInstance1, gSchema, gvarptcnstr(0), lcOutErrormsg, gServer).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(_TYP, 10, _OPANJNG))
                    .Properties.DisplayMember = _TYP
                    ' Display and value member are both _TYP, so the stored value is the visible
                    ' type text.
                    .Properties.ValueMember = _TYP
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            Call ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub grVWAllData_Click(sender As Object, e As EventArgs) Handles grConAllData.Click
    End Sub
    Private Sub ChkETFScript_CheckedChanged(sender As Object, e As EventArgs) Handles ChkETFScript.CheckedChanged
    End Sub
#End Region

#Region "Form Role"

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' The role is built from the form id, the company master name string, the caption and this
        ' form instance.
        Return New CCMRole(_LDFormID, _CompanyMasterStr, _CompanyMasterFormCaption, Me)
    End Function

#End Region
End Class
