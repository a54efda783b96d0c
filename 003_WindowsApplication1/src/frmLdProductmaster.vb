' Lets the user view, find, browse, add, edit and delete product master records, where one product
' code can be stored for several firms. The constructor maps the base form's shared controls,
' configures the code-exists check and fills the record list from SQL built by moLdMasterDetails.
' Grid focus changes, firm-row clicks and both search dialogs all end in FindIndex with a cCodeNo
' filter and a firm number, and DisplayRecord loads a record's rows into the controls by navigator
' index and optional firm. The menu bar's operation buttons route to the private record methods,
' and saving and deleting share one stored procedure call in SaveProductDetails. Option Compare
' Text makes the = string comparisons here case-insensitive, such as the mode checks, control
' names and the soft-key flag.
Option Compare Text
Partial Public Class frmLdProductmaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole
    ''' <summary>
    ''' Builds the product master SQL. Sequence 1 feeds the navigator list, sequence 2 feeds
    ''' browsing and single-record display, and sequence 3 feeds Find.
    ''' </summary>
    Private moLdMasterDetails As New TORVEDOR.clsLdmasterdetails

    Public Sub New()
        InitializeComponent()
        ' The setup runs directly from the constructor rather than from the Load event, so the
        ' controls and record list are ready before the form is shown.
        frmLdProductmaster_Load()
    End Sub

    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' Reads the code and firm from the newly focused row of the all-data grid and asks
        ' FindIndex to locate that exact code and firm pair.
        Dim loDr As DataRow
        Dim lsLinkCode As String
        Dim lsFirmNo As String
        loDr = grVWAllData.GetFocusedDataRow
        lsLinkCode = loDr.Item("cCodeNo").ToString
        lsFirmNo = loDr.Item("cFirmNo").ToString
        FindIndex(String.Format("cCodeNo = '{0}'", lsLinkCode), lsFirmNo, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        Dim lsSQL As String
        ' Sequence 1 with empty code and firm arguments, passed with the soft-key flag, gives the
        ' full list that is bound with cCodeNo as its key column.
        lsSQL = moLdMasterDetails.getLdProductmaster(gsLdSchema, 1, "", "", gsThroughSoftKey)
        FillDNFillDisplay(lsSQL, {"cCodeNo"}, chkCboEditFirmNo, gsThroughSoftKey)
    End Sub
    Public Overrides Function GetOrderBy() As String
        Return " ORDER BY cCodeNo"
    End Function
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        ' Only 3 selects the Find query; every other value, including the default 2, gives the
        ' browse/display query.
        If lnQuerySeq = 3 Then
            GetDisplayQuery = moLdMasterDetails.getLdProductmaster(gsLdSchema, 3, "", "", gsThroughSoftKey)
        Else
            GetDisplayQuery = moLdMasterDetails.getLdProductmaster(gsLdSchema, 2, "", "", gsThroughSoftKey)
        End If
    End Function
    Private Sub frmLdProductmaster_Load()
        Try
            ' The mapping and validator are set before Load_W_F_Objects and the list fill, because
            ' those later steps use them.
            Me.mnuBarAutomate.mnuParentFrm = mnuMain.mnuldproduct
            moCcmValidation = New clsValidate
            Load_W_F_Objects()
            FillDNFillDisplay()
        Catch ex As Exception
            ShowMsgAndErrLog(ex, Me)
        End Try
    End Sub
    Private Sub Load_W_F_Objects()
        ' The base-class fields are pointed at this form's controls first so that shared base
        ' logic works on the right text boxes.
        SetControls()
        SetCodeExistInterface()
        LayCtrlProduct.StyleController = StyleController
        SetFirmsForChkCbo(grVwFirmDetails)
        FillFirmDetails(Nothing, Nothing)
        ' Registers this form as the operator for the LDProductMaster type with the shared CCM
        ' service.
        CCMService.ccmOperator.SetOperator(Of LDProductMaster)(Me)
    End Sub
    Private Sub SetControls()
        TxtCode = ntxtProductCode
        TxtName = ctxtProductName
        RepChkEdit = RepChkSelect
    End Sub
    Private Sub SetCodeExistInterface()
        ' Tells the shared duplicate-code check which table, key column and display column to use
        ' for products.
        moCodeExistStruct.CodeColumnName = "cCodeNo"
        moCodeExistStruct.TableName = "LDPRODMAST"
        moCodeExistStruct.NameShown = "cProdDesc"
    End Sub
    Private Sub frmLdProductmaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grConAllData.Click

    End Sub

    Private Sub grVwFirmDetails_SetEditableProp()
        ' The firm grid starts read-only and becomes editable only in EditRecord.
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        Dim lsFirmNo As Object
        Dim lsCodeNo As String
        ' Negative row handles are not data rows, so clicks on them are ignored.
        If e.RowHandle >= 0 Then
            ' Firms marked "✘" in bselect are not selected for this product, so there is nothing
            ' to load for them.
            If Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "bselect").Equals("✘") Then
                Exit Sub
            End If
            ' While adding or browsing, a firm click must not reload the record and overwrite what
            ' is on screen.
            If mCucat = "ADD" Or mCucat = "BRW" Then
                Exit Sub
            End If
            lsFirmNo = grVwFirmDetails.GetRowCellValue(e.RowHandle, "cFirmNo")
            lsCodeNo = ntxtProductCode.Text
            ' Loads the product code currently in the code box for the clicked firm, so switching
            ' firms keeps the same product.
            FindIndex(String.Format("cCodeNo = '{0}'", lsCodeNo), lsFirmNo, False, True)
        End If
    End Sub
    Private Sub frmLdProductmaster_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub
    Private Sub frmLdProductmaster_Load_ShowForm(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        grVwFirmDetails_SetEditableProp()
    End Sub
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtTradeSuffix.KeyPress, ctxtFrontEndProdCode.KeyPress
        ' A key is let through when either the character check or the number check accepts it;
        ' otherwise the tooltip shows and e.Handled drops the keystroke.
        If moCcmValidation.ValidateCharacter(e, False, True) = False Then
            If moCcmValidation.ValidateNumber(e, False, True) = False Then
                moCcmTooltip.ShowToolTip(sender, "Alphabets Only Allowed", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub frmLdProductmaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            ' Form-level F1 opens the general product master help topic.
            Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, "LDProductMaster")
        End If
    End Sub

    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkCboEditFirmNo.KeyDown, ntxtProductCode.KeyDown, ctxtProductName.KeyDown, cboSegment.KeyDown, ctxtTradeSuffix.KeyDown, cboProdType.KeyDown, ntxtAsianSuffix.KeyDown, ntxtAsianPickDr.KeyDown, ctxtAsianProfile.KeyDown, ctxtFrontEndProdCode.KeyDown
        Dim lsHitTestFrontEnd As Object
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            ' The sender's control name selects the help topic, and Option Compare Text makes this
            ' match case-insensitive. The firm combo uses the separate firm help file.
            lsHitTestFrontEnd = sender.Name
            If lsHitTestFrontEnd = "chkCboEditFirmNo" Then
                Help.ShowHelp(Me, Application.StartupPath & gscFirmHelpFile, HelpNavigator.TopicId, ProductFirmNo)
            ElseIf lsHitTestFrontEnd = "ntxtProductCode" Then
                Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, ProductCodeNo)
            ElseIf lsHitTestFrontEnd = "ctxtProductName" Then
                Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, ProductDesc)
            ElseIf lsHitTestFrontEnd = "cboProdType" Then
                Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, ProductType)
            ElseIf lsHitTestFrontEnd = "ctxtTradeSuffix" Then
                Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, ProductSuffix)
            ElseIf lsHitTestFrontEnd = "cboSegment" Then
                Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, ProductSegment)
            ElseIf lsHitTestFrontEnd = "ctxtAsianProfile" Then
                Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, ProductProfiling)
            ElseIf lsHitTestFrontEnd = "ntxtAsianSuffix" Then
                Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, ProductAsianSuffix)
            ElseIf lsHitTestFrontEnd = "ntxtAsianPickDr" Then
                Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, ProductPickPad)
            ElseIf lsHitTestFrontEnd = "ctxtFrontEndProdCode" Then
                Help.ShowHelp(Me, Application.StartupPath & gscHelpFile, HelpNavigator.TopicId, ProductFrontEndProdCode)
            End If

        End If
    End Sub

#Region "Operation Buttons"
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        AddRecord()
    End Sub
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseRecords()
    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteRecord()
    End Sub
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        EditRecord()
    End Sub
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub
    Public Sub frmFind() Implements IZensatroOperation.frmFind
        FindRecord()
    End Sub
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Public Sub frmSave() Implements IZensatroOperation.frmSave
        SaveRecord()
    End Sub

    Private Sub AddRecord()
        ' Unlocks the input controls, then clears the firm grid and the checked firm list so the
        ' new record starts with no firms.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ntxtProductCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub
    Private Sub EditRecord()
        ' In edit mode the code and firm list are locked because they identify the existing rows,
        ' and only the firm grid and other fields can change.
        ntxtProductCode.Enabled = False
        Me.grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtProductName.Focus()
    End Sub
    Private Sub DeleteRecord()
        Dim lsMsg As String

        lsMsg = String.Empty
        ' Deleting reuses SaveProductDetails, so the stored procedure gets the same parameter
        ' list, including the current mCucat value. The form resets only when the call succeeds.
        If SaveProductDetails(lsMsg) Then
            CommonAfterOperation(Me.grVwFirmDetails)
        End If

        ' Any message from the procedure is shown, whether or not the call succeeded.
        If lsMsg.Equals(String.Empty) = False Then
            ShowMsgBox(lsMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub
    Private Sub SaveRecord()
        Dim lsMsg As String
        ' msgBoxResult comes from the menu bar's confirmation. Yes validates and saves, No
        ' discards the changes through CommonAfterOperation, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Yes Then
            If Not ValidateEntries() Then
                Exit Sub
            End If
            lsMsg = String.Empty
            If Not SaveProductDetails(lsMsg) Then
                Exit Sub
            End If
            ' When the procedure returns no message text, a default success message is shown
            ' instead.
            ShowMsgBox(IIf(lsMsg.Equals(String.Empty), "Data is Saved Successfully !", lsMsg), _
                    Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(Me.grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.No Then
            CommonAfterOperation(Me.grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = System.Windows.Forms.DialogResult.Cancel Then
            'nothing needs to be done
        End If
    End Sub
    Private Sub FindRecord()
        Dim lsSql As String
        Dim loSearchScreen As frmCommonSearch
        Dim lsSearchResultArray() As String
        Dim lsSplitArray() As String
        lsSql = GetDisplayQuery(3)
        ' With the soft-key flag set, the query text is encrypted, so it is decrypted and only the
        ' part before the first tab is used as SQL.
        If gsThroughSoftKey = "✔" Then
            lsSql = CCMService.Common.CommonCryptoEngine.DecryptSql(lsSql, "YOUR_SQL_DECRYPTION_KEY")
            lsSplitArray = Split(lsSql, vbTab)
            lsSql = lsSplitArray(0)
        End If

        loSearchScreen = New frmCommonSearch
        loSearchScreen.pcSearchFormCap = "Find " & Me.Text
        With loSearchScreen
            .pcColWidth = "0,1000,0,5000"
            .Height = 348
            .SearchSQL = lsSql
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "Codeno,productname,Firmno"
            .ShowDialog(Me)
        End With
        ' The dialog returns tab-separated values, with the firm number in slot 0 and the code in
        ' slot 1. An empty return splits into a single element, so the count check skips the
        ' lookup.
        lsSearchResultArray = Split(loSearchScreen.pcSearchRetString, gcTab)
        If lsSearchResultArray.Count > 1 Then
            FindIndex(String.Format("cCodeNo = '{0}'", lsSearchResultArray(1)), lsSearchResultArray(0), True, False)
        End If
    End Sub
    Private Sub BrowseRecords()
        Dim lsSql As String
        Dim lsSearchResultArray() As String
        lsSql = GetDisplayQuery(2)
        Dim loSearchScreen As New FrmCommonBrowse
        With loSearchScreen
            .pcBrowFormCap = "Browse " & Me.Text
            .pcColWidth = "0,950,0,5000"
            .pcBrowQuery = lsSql
            .pcBrowseInputString = "FirmNo,CodeNo,ProductName"
            .mbmultivalue = True
            Dim dlgResult As DialogResult
            dlgResult = .ShowDialog(Me)

            ' A browse closed without a choice leaves the return string as Nothing, and nothing is
            ' located.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With
        lsSearchResultArray = Split(loSearchScreen.pcBrowRetString, gcTab)
        If lsSearchResultArray.Count > 1 Then
            Dim lsFindCriteria As String
            ' Example: a return of firm "01", a tab, then code "1234" gives the filter cCodeNo =
            ' '1234' with firm "01".
            lsFindCriteria = "cCodeNo = " & "'" & lsSearchResultArray(1) & "'"

            FindIndex(lsFindCriteria, lsSearchResultArray(0), True, False)
        End If
    End Sub
#End Region

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Returns a role with three empty strings, tied to this form.
        Return New CCMRole("", "", "", Me)
    End Function

    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim lrDtRec As DataTable
        Dim lsSql As String
        If moDataTable.Rows.Count <> 0 Then
            lsSql = GetDisplayQuery()
            If moDataTable.Rows.Count > 0 Then
                ' Fetches every row for the product code at navigator position Lnstr; a code
                ' stored for several firms gives one row per firm.
                lsSql = moLdMasterDetails.getLdProductmaster(gsLdSchema, 2, moDataTable.Rows(Lnstr).Item("cCodeNo"), "", gsThroughSoftKey)
            End If
            lrDtRec = FillDTDispRecord(lsSql, gsThroughSoftKey)
            If lrDtRec.Rows.Count <> 0 Then
                Try
                    '01.AUG.2007; START; row focusing issue.
                    mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
                    ' Clears the previous record's controls and firm ticks before any new values
                    ' are written, so fields missing from the new record do not keep old values.
                    ClearCheckedListBox(Me.chkCboEditFirmNo)
                    Dim iDisplayIndex As Integer = 0
                    If pFirmNo IsNot Nothing Then
                        ' The rows are matched by firm number. Example: with rows for firms "01"
                        ' and "02" and pFirmNo "02", iDisplayIndex becomes 1. Without pFirmNo, or
                        ' with no match, the first row is shown.
                        Dim liQuery = (From r In lrDtRec.Rows Where r.Item("cFirmNo") = pFirmNo)
                        Dim lrows As List(Of Object) = liQuery.ToList()
                        If lrows.Count > 0 Then
                            iDisplayIndex = lrDtRec.Rows.IndexOf(lrows.Item(0))
                        End If
                    End If

                    ntxtProductCode.Text = NullToValue(Of String)(lrDtRec.Rows(iDisplayIndex).Item("cCodeNo"))
                    ctxtProductName.Text = NullToValue(Of String)(lrDtRec.Rows(iDisplayIndex).Item("cProdDesc"))
                    cboProdType.Text = NullToValue(Of String)(lrDtRec.Rows(iDisplayIndex).Item("cTypeCode"))
                    ctxtTradeSuffix.Text = NullToValue(Of String)(lrDtRec.Rows(iDisplayIndex).Item("cSuffix"))
                    ' The Asian suffix and pick values go through NullToValue as integers, so a
                    ' database null is read as a numeric default before it becomes text.
                    ntxtAsianSuffix.Text = NullToValue(Of Integer)(lrDtRec.Rows(iDisplayIndex).Item("cAsianSuffix"))
                    ntxtAsianPickDr.Text = NullToValue(Of Integer)(lrDtRec.Rows(iDisplayIndex).Item("cAsianPickDr"))
                    ctxtAsianProfile.Text = NullToValue(Of String)(lrDtRec.Rows(iDisplayIndex).Item("cAsianProfile"))
                    cboSegment.Text = NullToValue(Of String)(lrDtRec.Rows(iDisplayIndex).Item("Segment"))
                    ctxtFrontEndProdCode.Text = NullToValue(Of String)(lrDtRec.Rows(iDisplayIndex).Item("cProdFrontEnd"))
                    ntxtEquateProdCode.Text = NullToValue(Of String)(lrDtRec.Rows(iDisplayIndex).Item("cEQProdCode"))
                    FillAndSetFirmDetails(lrDtRec.Rows(iDisplayIndex).Item("cFirmNo").ToString.Trim)
                    ' Ticks the firms that have rows for this code, then focuses the requested
                    ' firm's row and the matching all-data row so both grids agree with the
                    ' controls.
                    SetSelect(lrDtRec, grVwFirmDetails)
                    If pFirmNo IsNot Nothing Then
                        FocusProperRow(pFirmNo, grVwFirmDetails)
                    End If
                    FocusProperRow_GrvAlldata("cCodeNo", ntxtProductCode.Text, pFirmNo, Nothing, Nothing)
                    '01.AUG.2007; END
                    Me.mnuBarAutomate.DNFillDisplay.Position = Lnstr
                Catch ex As Exception
                    ShowMsgAndErrLog(ex, Me)
                Finally
                    ' The fetched table is released even if filling the controls throws.
                    lrDtRec.Dispose()
                    lrDtRec = Nothing
                End Try
            End If
        End If
    End Sub


    Private Function ValidateEntries() As Boolean
        ' The checks run in screen order and stop at the first failure, which gets a tooltip. The
        ' code-exists check runs only after the code is known to be non-empty.
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Enter Firm No", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf ntxtProductCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ntxtProductCode, "Enter Product Code", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        ElseIf CheckCodeExist(Nothing) = False Then
            Return False
        ElseIf ctxtProductName.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtProductName, "Enter Product Name", SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    Private Function SaveProductDetails(ByRef psMsg As String) As Boolean
        Dim lsLDProduct As New ArrayList
        Dim lsResultstring As Object
        Dim lsSplitVariable() As String
        ' Each parameter is sent as "@name=value" text; @oprType is sent with no value. The text
        ' fields are trimmed, but the code, name and front-end code are sent as typed.
        lsLDProduct.Add("@oprType")
        lsLDProduct.Add("@cUsercat=" & mCucat)
        lsLDProduct.Add("@cFirm=" & Firms)
        lsLDProduct.Add("@cCodeNo=" & ntxtProductCode.Text)
        lsLDProduct.Add("@cProdDesc=" & ctxtProductName.Text)
        lsLDProduct.Add("@cProdCode=" & cboSegment.Text.Trim)
        lsLDProduct.Add("@cFrontEndProd=" & ctxtFrontEndProdCode.Text)
        lsLDProduct.Add("@cTypeCode=" & cboProdType.Text.Trim)
        lsLDProduct.Add("@cAsianProfile=" & ctxtAsianProfile.Text.Trim)
        lsLDProduct.Add("@cAsianSuffix=" & ntxtAsianSuffix.Text.Trim)
        lsLDProduct.Add("@cAsianPickDr=" & ntxtAsianPickDr.Text.Trim)
        lsLDProduct.Add("@cSuffix=" & ctxtTradeSuffix.Text.Trim)
        lsLDProduct.Add("@luserid=" & gsUsrCode)
        lsLDProduct.Add("@cEQProdCode=" & ntxtEquateProdCode.Text.Trim)
        ' Runs the product insert/update procedure on the LD connection and returns its reply as
        ' text.
        lsResultstring = moCCMTran.execute_SP("cmdm_GetIns_LDPRODMAST", _
                                                     lsLDProduct, gscLdCmd, goLDCon, gsDbInfo(0), 1L)
        ' The procedure's reply starts with "99" when it is done, its message after "~".
        If lsResultstring.Substring(0, 2) = "99" Then
            ' Example: a reply of "99~Saved" sets psMsg to "Saved" and returns True.
            lsSplitVariable = Split(lsResultstring, "~")
            psMsg = lsSplitVariable(1).Trim
        Else
            ' A reply starting with MSG is shown to the user from its first tab-separated field,
            ' and False tells the caller not to reset the form.
            If lsResultstring.StartsWith("MSG") Then
                lsSplitVariable = lsResultstring.Split(gcTab)
                psMsg = lsSplitVariable(0).Substring(lsSplitVariable(0).IndexOf("") + 6)
                Dim dlgResults As DialogResult
                dlgResults = ShowMsgBox(psMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            Else
                ' Any other reply is shown verbatim as the message and counts as a failure.
                psMsg = lsResultstring
                ShowMsgBox(psMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return False
            End If
        End If
        Return True
    End Function

End Class
