' Maintains cheque book master records, each a bank code, book number and start/end cheque range
' assigned to one or more firms. The queries come from objdetails.getChequeBookMast, and its
' integer argument picks the query: 1 display, 2 bank search, 3 duplicate count, 4 bank lookup, 5
' navigation list. When pDecryptionRequired is "T" a query is decrypted and cut at its first line
' break before it is extended, and is re-encrypted before running. Toolbar commands reach the
' Perform routines through IZensatroOperation. Navigation, grid focus, firm clicks, browse and
' find all pass a Bank_Code/CHB_ST_CHQ filter and a firm number to FindIndex.
Option Compare Text
Imports DevExpress.Utils
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.Office

Public Class FrmLDChequeBookMast
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Builds the SQL this form hands to GetData and the search dialogs; the second argument
    ''' selects which query comes back.
    ''' </summary>
    Dim objdetails As New TORVEDOR.clsLdmasterdetails

    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, because it sets up controls and fills the navigation
        ' list that DisplayRecord reads.
        SetPageSpecificDetails()
    End Sub

#Region "   General Functions "

    ''' <summary>
    ''' Lnstr indexes moDataTable, whose Bank_Code and CHB_ST_CHQ pick the cheque book; pFirmNo
    ''' picks which firm's result row fills the fields.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        Dim lcsqlstring As String
        If (moDataTable.Rows.Count = 0) Then Exit Sub
        Dim lcFirmNo As String = pFirmNo
        lcsqlstring = GetDisplayQuery(2)
        Dim dt As DataTable
        If pDecryptionRequired = "T" Then
            lcsqlstring = CommonCryptoEngine.DecryptSql(lcsqlstring, "<SQL_DECRYPT_KEY>")

            'Splitting query to modify
            Dim words As String() = Split(lcsqlstring, vbCrLf)
            ' Only the first line of the decrypted query is kept, so the bank and cheque filters
            ' are appended to the bare base query.
            lcsqlstring = words(0)
        End If
        If moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled so the values stay literals, e.g. bank code O'NEIL becomes
            ' 'O''NEIL'.
            lcsqlstring = lcsqlstring & "and CHB_BANK ='" & moDataTable.Rows(Lnstr)("Bank_Code").ToString().Replace("'", "''") & "'"
            lcsqlstring = lcsqlstring & " and CHB_ST_CHQ ='" & moDataTable.Rows(Lnstr)("CHB_ST_CHQ").ToString().Replace("'", "''") & "'"
        End If

        If pDecryptionRequired = "T" Then
            ' A random value is added on a second line before re-encrypting; the
            ' decrypt-and-take-first-line step used in this form drops it again.
            pcChilkatKey = Rnd()
            lcsqlstring = lcsqlstring + vbCrLf + pcChilkatKey
            Logger.WriteLog(LogCategory.InDebug, "DisplayRecord SQL string" + lcsqlstring)
            lcsqlstring = CommonCryptoEngine.EncryptSql(lcsqlstring, "<SQL_ENCRYPT_KEY>")
            Logger.WriteLog(LogCategory.InDebug, "Encrypted DisplayRecord SQL string" + lcsqlstring)
        End If

        dt = GetData(lcsqlstring, pDecryptionRequired)
        ' An empty result leaves the fields showing the previous record.
        If dt.Rows.Count = 0 Then
        Else
            Try
                mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
                ClearCheckedListBox(chkCboEditFirmNo)
                ' Index 0 is used when pFirmNo is Nothing or matches no row; with rows for firms
                ' 001 and 002 and pFirmNo "002", the loop result gives index 1.
                Dim blFound As Integer = 0
                Dim ldr As IEnumerable(Of Object)
                If lcFirmNo IsNot Nothing Then
                    ldr = From row In dt.Rows
                          Where row.Item("Firm_No") = lcFirmNo
                          Select row
                    Dim list As List(Of Object) = ldr.ToList()
                    If list.Count > 0 Then
                        blFound = dt.Rows.IndexOf(list(0))
                    End If
                End If

                ctxtBankCode.Text = LD_Decrypt(Of String)(dt.Rows(blFound)("Bank_Code"))
                ctxtBankName.Text = LD_Decrypt(Of String)(dt.Rows(blFound)("Bank_Name"))
                ntxtBookNo.Text = LD_Decrypt(Of String)(dt.Rows(blFound)("CHB_CHQ_BOOK_NO"))
                ntxtStartCheque.Text = LD_Decrypt(Of String)(dt.Rows(blFound)("CHB_ST_CHQ"))
                ntxtEndCheque.Text = LD_Decrypt(Of String)(dt.Rows(blFound)("CHB_END_CHQ"))
                ' Firm_No is trimmed before it is used to fill and tick the firm details.
                FillAndSetFirmDetails(dt.Rows(blFound)("Firm_No").ToString.Trim)
                SetSelect(dt, grVwFirmDetails)
                If lcFirmNo IsNot Nothing Then
                    FocusProperRow(lcFirmNo, grVwFirmDetails)
                End If
                ' Keeps the all-data grid on the same bank, firm and start cheque as the fields
                ' just filled.
                FocusProperRow_GrvAlldata("Bank_Code", ctxtBankCode.Text, lcFirmNo, "CHB_ST_CHQ", ntxtStartCheque.Text)
                ' Moves the navigator to Lnstr so its position matches the displayed record.
                mnuBarAutomate.DNFillDisplay.Position = Lnstr
            Catch ex As Exception
                DisplayMessage(ex, Me)
            Finally
                ' Runs on success and on error, so the result table is released either way.
                dt.Dispose()
                dt = Nothing
            End Try
        End If
    End Sub

    Private Sub SetPageSpecificDetails()
        ' Order matters: the parent menu is set first, then control lists, then the navigation
        ' data is loaded.
        mnuBarAutomate.mnuParentFrm = ClsCCMAllv.mnuLDChequeBookMaster
        SetControlLists()
        FillDNFillDisplay()
    End Sub

    Private Sub SetControlLists()
        SetEditRepositoryItems()
        LayCtrlSubGroup.StyleController = StyleController
        SetDefaultCurrency(grVwFirmDetails)
        SetNavigationLayout(Of LDChequeBookMaster)(Me)
    End Sub

    Private Sub SetEditRepositoryItems()
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' Runs on Load; the firm grid stays read-only until Edit makes it editable.
    ''' </summary>
    Private Sub SetPageDetails()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Sub ControlKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Opens the bank search only for F2 pressed while the bank code box has focus and at least
        ' one firm is ticked.
        If Not e.KeyCode.Equals(System.Windows.Forms.Keys.F2) Then Exit Sub
        If ctxtBankCode.ContainsFocus = False Then Exit Sub
        If FirmNoSelected() = False Then Exit Sub

        Dim lcsqlstring, lcFirmNo As String
        ' Restricts the bank list to the firm returned by GetFirmNumber.
        lcFirmNo = "And FIM_FIRM_NUMBER = '" & GetFirmNumber("") & "'"
        lcsqlstring = objdetails.getChequeBookMast(moZENSATROFunc, 2, "", "", lcFirmNo, pDecryptionRequired)
        If pDecryptionRequired = "T" Then
            lcsqlstring = CommonCryptoEngine.DecryptSql(lcsqlstring, "<SQL_DECRYPT_KEY>")
            'Splitting query to modify
            Dim words As String() = Split(lcsqlstring, vbCrLf)
            lcsqlstring = words(0)

        End If
        Dim frmCmnSearch As New frmCommonSearch
        frmCmnSearch.pcSearchFormCap = "Bank Code Search"
        With frmCmnSearch
            .pcColWidth = "1000-1000"
            .Height = 348
            .SearchSQL = lcsqlstring
            .OrderBy = "BNKM_BANK_CODE"
            .SearchFiledsList = "Bank Code - BNKM_BANK_CODE - C;Bank Name - BNKM_BANK_NAME - C"
            .ShowDialog(Me)
        End With
        ' The search returns a µ-separated string: the first part is the bank code, the second the
        ' bank name.
        Dim words1() As String = Split(frmCmnSearch.pcSearchRetString, "µ")
        ' Fewer than two parts means no selection came back, so the fields are left as they are.
        If words1.Count > 1 Then
            If ctxtBankCode.ContainsFocus = True Then
                ctxtBankCode.Text = words1(0).ToString
                ctxtBankName.Text = words1(1).ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the save/delete request itself: "_MULTI" followed by key¿value pairs. A reply must
    ''' start with "Ok", and the part after the first ":¿:" comes back through pcfirmlist; e.g.
    ''' reply "Ok:¿:Saved 001,002" gives "Saved 001,002".
    ''' </summary>
    Private Function ValidateAllFieldsForSaving(ByRef pcfirmlist As String) As Boolean
        Dim lcarrSqlQuery As ArrayList
        Dim moCallDatabax As Object
        Dim moData() As String

        lcarrSqlQuery = New ArrayList()
        With lcarrSqlQuery
            .Add("_MULTI")
            .Add("addChqBook¿" + Firms)
            .Add("Bankcode¿" + ctxtBankCode.Text)
            .Add("BookNo¿" + ntxtBookNo.Text)
            .Add("StartCh¿" + ntxtStartCheque.Text)
            .Add("EndCh¿" + ntxtEndCheque.Text)
            ' CCMID must be at least four characters after trimming, or Substring throws.
            .Add("FirmD¿" + CCMID.Trim.Substring(0, 4))
            .Add("cucat¿" + mCucat)
        End With
        moCallDatabax = CallDALMethodEx("SQL", lcarrSqlQuery, pcExeSQL, pcCommonSave, DALConnection(0), 1)
        moData = Split(moCallDatabax, ":¿:")
        ' Any other reply is shown to the user as it stands, and pcfirmlist stays empty.
        If moCallDatabax.Substring(0, 2) <> "Ok" Then
            Dim lmsgBoxRes As DialogResult
            lmsgBoxRes = DisplayMessageString(moCallDatabax, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        pcfirmlist = moData(1).Trim
        Return True

    End Function

   
    ''' <summary>
    ''' Sender is late-bound; a blank or whitespace-only Text shows the message as a tooltip and in
    ''' the status bar and returns False.
    ''' </summary>
    Private Function HasToValidateMandatoryValue(ByVal Sender As Object, ByVal pcMessage As String) As Boolean
        If Sender.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(Sender, pcMessage, SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
            StatusLblCaption = pcMessage
            Return False
        Else
            Return True
        End If
    End Function

    Private Function HasToValidateMandatoryValueMultiCtrlfirm() As Boolean
        ' Checks run in screen order and stop at the first failure, so only one message is shown
        ' at a time.
        If HasToValidateMandatoryValue(chkCboEditFirmNo, "Firm No must have a value") = False Then Return False
        If HasToValidateMandatoryValue(ctxtBankCode, "Bank code must have a value") = False Then Return False
        If HasToValidateMandatoryValue(ntxtBookNo, "Book No must have a value") = False Then Return False
        ' Val turns "0" and non-numeric text such as "abc" into 0, so both are rejected.
        If Val(ntxtBookNo.Text.Trim) = 0 Then
            moCcmTooltip.ShowToolTip(ntxtBookNo, "Book No must greater than zero")
            StatusLblCaption = "Book No must greater than zero"
            Return False
        End If
        If HasToValidateMandatoryValue(ntxtStartCheque, "Start Cheque Must have a Value") = False Then Return False
        If HasToValidateMandatoryValue(ntxtEndCheque, "End Cheque Must have a Value") = False Then Return False

        If Not ntxtEndCheque.Text.Trim.Equals(String.Empty) AndAlso
             Not ntxtStartCheque.Text.Trim.Equals(String.Empty) Then
            ' Compares numerically, so start "900" and end "1000" pass, where a text comparison
            ' would put "900" after "1000".
            If Val(ntxtStartCheque.Text.Trim) > Val(ntxtEndCheque.Text.Trim) Then
                moCcmTooltip.ShowToolTip(ntxtStartCheque, "Start Cheque must less than End Cheque")
                StatusLblCaption = "Start Cheque must less than End Cheque"
                Return False
            ElseIf ntxtStartCheque.Text = ntxtEndCheque.Text Then
                moCcmTooltip.ShowToolTip(ntxtStartCheque, "Start Cheque and End Cheque should not be equal")
                StatusLblCaption = "Start Cheque and End Cheque should not be equal"
                Return False
            End If
        End If

        ' The database duplicate check comes last, after the cheap on-form checks pass.
        If checkDuplicatebankCode() = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Returns True at once when mCucat equals TWO. Otherwise query 3 returns a count in its first
    ''' column, and any positive count means this bank and start cheque already exist for the firm.
    ''' </summary>
    Private Function checkDuplicatebankCode() As Boolean
        If mCucat = TWO Then Return True
        Dim lcsqlstring, lcFirmNo As String
        Dim ds As DataTable
        lcFirmNo = "And FIM_FIRM_NUMBER = '" & GetFirmNumber("") & "'"
        lcsqlstring = objdetails.getChequeBookMast(moZENSATROFunc, 3, ctxtBankCode.Text, ntxtStartCheque.Text, lcFirmNo, pDecryptionRequired)
        ds = GetData(lcsqlstring, pDecryptionRequired)
        If ds Is Nothing = False And ds.Rows.Count > 0 Then
            If ds.Rows(0).Item(0) > 0 Then
                moCcmTooltip.ShowToolTip(ctxtBankCode, "Duplicate record", SystemIcons.Exclamation.ToBitmap(), ToolTipLocation.LeftCenter, True)
                Return False
            End If
        End If
        Return True
    End Function

    

    ''' <summary>
    ''' An empty GetFirmNumber result means no firm is ticked in the checklist.
    ''' </summary>
    Private Function FirmNoSelected() As Boolean
        Dim selectedCount As String
        selectedCount = GetFirmNumber(":¿:")
        If selectedCount.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm No", Nothing, ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Looks up the typed bank code, upper-cased and trimmed, with query 4. A hit writes back the
    ''' stored code and fills the name box; a miss clears the input and shows a tooltip; blank input
    ''' clears the name box and returns False.
    ''' </summary>
    Private Function ValidateField(ByVal Sender As Object, Optional ByVal ctrlName As DevExpress.XtraEditors.TextEdit = Nothing) As Boolean
        If FirmNoSelected() = False Then Return False

        'Set Default Values in Case of Exit
        If Sender.Text.Trim.Equals(String.Empty) Then
            If ctrlName Is Nothing = False Then ctrlName.Text = String.Empty
            Return False
        End If
        Dim lcsqlstring As String

        lcsqlstring = objdetails.getChequeBookMast(moZENSATROFunc, 4, Sender.Text.ToUpper.Trim, "", "", pDecryptionRequired)
        Dim lbRetval As DataTable = GetData(lcsqlstring, lgblnEncryption)
        If lbRetval IsNot Nothing AndAlso lbRetval.Rows.Count > 0 Then
            Sender.EditValue = lbRetval.Rows(0)("Bank_Code")
            If ctrlName IsNot Nothing Then ctrlName.Text = lbRetval.Rows(0)("Bank_Name")
        Else
            Sender.Text = String.Empty
            moCcmTooltip.ShowToolTip(Sender, "Invalid Bank Name", Nothing, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The returned query is display query 1 whatever lnQuerySeq is, so DisplayRecord's 2 and
    ''' Find's 3 both get it.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcsqlstring As String
        lcsqlstring = objdetails.getChequeBookMast(moZENSATROFunc, 1, "", "", "", pDecryptionRequired)
        Return lcsqlstring
    End Function

    Public Overrides Function GetOrderBy() As String
        ' Sorts by the same bank and start-cheque pair that every FindIndex filter in this form
        ' uses as the key.
        Return "CHB_BANK,CHB_ST_CHQ"
    End Function

    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim ldr As DataRow
        Dim lcbkCode, lcstCheck, lcFirm, lcsql As String
        ldr = grVWAllData.GetFocusedDataRow()
        lcbkCode = ldr("Bank_Code").ToString
        lcstCheck = ldr("CHB_ST_CHQ").ToString
        lcFirm = ldr("Firm_No").ToString
        ' E.g. bank "SBI" and start "100001" give the filter [Bank_Code] = 'SBI' And [CHB_ST_CHQ]
        ' = '100001'.
        lcsql = String.Format("[Bank_Code] = '{0}' And [CHB_ST_CHQ] = '{1}'", lcbkCode, lcstCheck)
        FindIndex(lcsql, lcFirm, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        Dim lcsqlstring As String
        lcsqlstring = objdetails.getChequeBookMast(moZENSATROFunc, 5, "", "", "", pDecryptionRequired)
        ' Navigation rows are keyed on Bank_Code and CHB_ST_CHQ, and the firm checklist is passed
        ' along for filling.
        FillDNFillDisplay(lcsqlstring, New String() {"Bank_Code", "CHB_ST_CHQ"}, chkCboEditFirmNo, pDecryptionRequired)
    End Sub

#End Region

#Region "    Form Event    "
    Private Sub ExitForm(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
        GC.Collect()
        GC.SuppressFinalize(Me)
        Me.Dispose(True)
        ' Disposes the connection held by mnuBarAutomate.moLdcommFunc when the form closes.
        mnuBarAutomate.moLdcommFunc.gcConn.Dispose()
        Me.Close()

    End Sub

    Private Sub GetWindowSize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            SetPageDetails()
        Finally

        End Try
    End Sub

    Private Sub FirmRowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Header rows (negative handles), firms whose Firm_Select is "F", and clicks during add or
        ' edit are ignored.
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Firm_Select").Equals("F") Then Exit Sub
        If IsInAddOrEditMode Then Exit Sub
        Dim lcFirmNo As Object
        Dim lcbkname, lcstqchq, lcsql As String
        lcFirmNo = grVwFirmDetails.GetRowCellValue(e.RowHandle, "Firm_No")

        ' Re-shows the current cheque book for the clicked firm, keyed on the bank code and start
        ' cheque on screen.
        lcbkname = ctxtBankCode.Text
        lcstqchq = ntxtStartCheque.Text
        lcsql = String.Format("[Bank_Code] = '{0}' And [CHB_ST_CHQ] = '{1}'", lcbkname, lcstqchq)
        FindIndex(lcsql, lcFirmNo, False, True)
    End Sub

    Private Sub FormKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ControlKeyDown(e)
    End Sub

    Private Sub BankCodePreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ctxtBankCode.PreviewKeyDown
        ' Only Tab triggers the lookup; the result is unused, and ValidateField's effect on the
        ' boxes is what matters.
        If e.KeyCode.Equals(Keys.Tab) = False Then Exit Sub
        Dim lbvalidated As Boolean = ValidateField(sender, ctxtBankName)
    End Sub

#End Region

#Region "    Command Bars Tab    "
#Region "    Save    "

    Private Sub PerformSaveOperation()
        ' msgBoxResult comes from the menu bar: Yes validates and saves, No ends the operation
        ' without saving, Cancel stays in the current mode.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If HasToValidateMandatoryValueMultiCtrlfirm() = False Then Exit Sub
            Dim pcfirmlist As String = String.Empty
            If ValidateAllFieldsForSaving(pcfirmlist) = False Then Exit Sub
            Dim lmsgBoxRes As Windows.Forms.DialogResult
            ' The firm list text from the server reply is shown as the save confirmation.
            lmsgBoxRes = DisplayMessageString(pcfirmlist, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
            Exit Sub
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub

#End Region


#Region "    Add    "
    Private Sub PerformAddOperation()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ' The bank name stays disabled because it is filled only by the bank code lookup.
        ctxtBankName.Enabled = False
        ' Clears the previous record's firm grid so a new firm selection starts empty.
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub
#End Region
#Region "    Delete    "

    Private Sub PerformDeleteOperation()
        Dim pcfirmlist As String = String.Empty
        ' Delete sends the same request as save; CommonAfterOperation runs only when the reply
        ' starts with "Ok".
        If ValidateAllFieldsForSaving(pcfirmlist) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        ' pcfirmlist is set only on success, so this confirmation appears only after a successful
        ' request.
        If Not pcfirmlist.Equals(String.Empty) Then
            Dim lmsgBoxRes As Windows.Forms.DialogResult
            lmsgBoxRes = DisplayMessageString(pcfirmlist, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
        Exit Sub
    End Sub

#End Region
#Region "    Edit    "
    Private Sub PerformEditOperation()
        ' Edit locks the bank code, book number and firm selection; the cheque range fields and
        ' the firm grid can still be changed.
        ctxtBankCode.Enabled = False
        ctxtBankName.Enabled = False
        ntxtBookNo.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ntxtEndCheque.Focus()
    End Sub
#End Region
#Region "   Browse  "
    Private Sub PerformBrowseOperation()
        Dim lcsqlstring As String
        Dim lcData() As String
        lcsqlstring = GetDisplayQuery()
        Dim frmcmnbrowse As New FrmCommonBrowse
        With frmcmnbrowse
            .pcBrowFormCap = "Browse " & Me.Text
            .pcColWidth = "1000-1000"
            .pcBrowQuery = lcsqlstring
            ' The browse returns a ¿-separated string whose first part is the firm number; bank
            ' and start cheque are read from the focused browse row.
            .pcBrowseInputString = "Firm_No¿Bank_Code¿CHB_ST_CHQ¿Bookno/chqno/endchq"
            .mbmultivalue = True
            .ShowDialog(Me)
            ' Nothing means the browse closed without a choice.
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        lcData = Split(frmcmnbrowse.pcBrowRetString, "¿")
        If lcData.Count > 0 Then
            Dim DataToFocus = frmcmnbrowse.grvwBrowse.GetRowCellValue(frmcmnbrowse.grvwBrowse.FocusedRowHandle, "Firm_No")
            Dim BankFocus = frmcmnbrowse.grvwBrowse.GetRowCellValue(frmcmnbrowse.grvwBrowse.FocusedRowHandle, "Bank_Code")
            Dim SToFocus = frmcmnbrowse.grvwBrowse.GetRowCellValue(frmcmnbrowse.grvwBrowse.FocusedRowHandle, "CHB_ST_CHQ")
            Dim lcsql = String.Format("[Bank_Code] = '{0}' And [CHB_ST_CHQ] = '{1}'", BankFocus, SToFocus)
            FindIndex(lcsql, lcData(0), True, False)
        End If
    End Sub

#End Region
#Region "    Find    "
    Private Sub PerformFindOperation()
        Dim lcsqlstring As String
        lcsqlstring = GetDisplayQuery(3)
        If pDecryptionRequired = "T" Then
            lcsqlstring = CommonCryptoEngine.DecryptSql(lcsqlstring, "<SQL_DECRYPT_KEY>")
            'Splitting query to modify
            Dim words3 As String() = Split(lcsqlstring, vbCrLf)
            lcsqlstring = words3(0)
        End If
        Dim frmCmnSearch As New frmCommonSearch
        frmCmnSearch.pcSearchFormCap = "Find " & Me.Text
        With frmCmnSearch
            .pcColWidth = "1000-1000"
            .Height = 348
            .SearchSQL = lcsqlstring
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "Bank Code - Bank_Code - C;Start Cheque - CHB_ST_CHQ - C;Firm No - Firm_No - C"

            .ShowDialog(Me)
        End With
        ' The search result is µ-separated; here part 0 is the firm number, part 1 the bank code
        ' and part 4 the start cheque.
        Dim words() As String = Split(frmCmnSearch.pcSearchRetString, "µ")
        If words.Count() > 1 Then
            Dim bank = words(1)
            Dim schk = words(4)
            Dim lcsql = String.Format("[Bank_Code] = '{0}' And [CHB_ST_CHQ] = '{1}'", bank, schk)
            FindIndex(lcsql, words(0), True, False)
        End If
    End Sub
#End Region

#Region "    Excel    "
    ''' <summary>
    ''' Excel, Refresh and Exit are declared for IZensatroOperation but do nothing on this form.
    ''' </summary>
    Private Sub ExcelSheet() Implements IZensatroOperation.frmExcel
    End Sub
#End Region

#Region "   Refresh  "
    Private Sub RefreshPageData() Implements IZensatroOperation.frmRefresh
    End Sub
#End Region

#Region "   Exit "
    Private Sub ExitClick() Implements IZensatroOperation.frmExit
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' The interface members from here on forward each toolbar command to its Perform routine.
    ''' </summary>
    Private Sub SaveData() Implements IZensatroOperation.frmSave
        PerformSaveOperation()
    End Sub

    Private Sub AddData() Implements IZensatroOperation.frmAdd
        PerformAddOperation()
    End Sub

    Private Sub BrowseData() Implements IZensatroOperation.frmBrowse
        PerformBrowseOperation()
    End Sub

    Private Sub DeleteData() Implements IZensatroOperation.frmDelete
        PerformDeleteOperation()
    End Sub

    Private Sub EditData() Implements IZensatroOperation.frmEdit
        PerformEditOperation()
    End Sub

    Private Sub FindData() Implements IZensatroOperation.frmFind
        PerformFindOperation()
    End Sub

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' The role is built from three ClsCCMAllv cheque book master values together with this
        ' form.
        Return New CCMRole(ClsCCMAllv.mChequeBookmast, ClsCCMAllv.mucChequeBookmast, ClsCCMAllv.mLDChequeBookMaster, Me)
    End Function
End Class
