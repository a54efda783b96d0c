' Loads and edits the grids of this field-master form: exchange prefix/suffix defaults, a
' thirteen-row header/footer list, a selection-criteria list, and an F2 lookup for client and
' profile codes. Query text either comes from clsLdmasterdetails or is built here, then goes
' through LD_RetrieveDetailList and is bound to the grids. When psDBFlag is gc_Create_Master,
' header/footer query text gets a random key appended and is encrypted, and the F2 search decrypts
' its query and cuts off that key. Adding and deleting selection rows keep FIELDSEQNO as a running
' sequence, and the keyboard shortcuts act only for the Admin or Audit user category.
Option Compare Text

Imports System.Text
Imports CCMService
Imports CCMService.Common
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region " Variable Declared "
    ''' <summary>
    ''' Supplies every query string used here through getLdFiiIcXlsFieldMaster, chosen by an
    ''' operation mode and a numeric selector (3, 5 or 6).
    ''' </summary>
    Private clsLdmasterdetails As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Read at indexes 0 to 12 by CreateGridConHeaderFooter, so it must hold at least thirteen
    ''' entries before that method runs.
    ''' </summary>
    Private pc_Detaillist() As String

#End Region

#Region "Private Methods"
    Private Sub CreateGridConDefaultValue_Exch(Optional ByVal pc_exchangelist As String = Nothing, Optional ByVal pc_prefixlist As String = Nothing)
        Dim dt As Object
        ' Built even when the list branch below ignores it, using the upper-cased first character
        ' of the segment text and the firm number.
        Dim strLdFiiIcXlsFieldMaster As String = clsLdmasterdetails.getLdFiiIcXlsFieldMaster(OperationMode.ExchangeList, 3, "", GetFirmNumber(mInternet.gc_illion), Me.cboEditSegment.Text.Substring(0, 1).ToUpper, 0, psDBFlag)
        ' The lists are used only when both are supplied; if either is Nothing the grid is loaded
        ' from the database query instead.
        If pc_exchangelist IsNot Nothing AndAlso pc_prefixlist IsNot Nothing Then
            If pc_exchangelist.Equals(String.Empty) AndAlso pc_prefixlist.Equals(String.Empty) Then
                Me.grConDefaultValue_Exch.DataSource = Nothing
                Exit Sub
            End If

            ' Each list is cut before its last gc_SemiColon, so anything after the final separator
            ' is dropped, and the rest is split on ";".
            Dim pc_exlist As String() = pc_exchangelist.Substring(0, pc_exchangelist.LastIndexOf(mInternet.gc_SemiColon)).Split(";")
            Dim pc_preflist As String() = pc_prefixlist.Substring(0, pc_prefixlist.LastIndexOf(mInternet.gc_SemiColon)).Split(";")

            ' An inner join, so an exchange with no prefix entry gives no row, and one with
            ' several entries gives several rows. The key is the text before the first
            ' gc_doubleColon. Prefix runs from one character past that first marker up to the last
            ' marker. Suffix starts one character past the last marker.
            Dim prefsuffslist = From exch In pc_exlist
                                Join pref In pc_preflist On exch Equals pref.Substring(0, pref.IndexOf(mInternet.gc_doubleColon))
                                Select Exchange = exch,
                                Prefix = pref.Substring(pref.IndexOf(mInternet.gc_doubleColon) + 1, (pref.LastIndexOf(mInternet.gc_doubleColon) - (pref.IndexOf(mInternet.gc_doubleColon) + 1))),
                                Suffix = pref.Substring(pref.LastIndexOf(mInternet.gc_doubleColon) + 1)

            ' The values are added by position, so Exchange, Prefix and Suffix must match the
            ' first three columns of the table from LD_InitTable.
            Dim pivot As DataTable = LD_InitTable()

            For Each rec In prefsuffslist
                Dim rowArr As DataRow = pivot.Rows.Add(New Object() {rec.Exchange, rec.Prefix, rec.Suffix})
            Next

            ' The grid is bound to a copy, and the working table is disposed.
            dt = pivot.Copy
            pivot.Dispose()
            pivot = Nothing
        Else
            dt = LD_RetrieveDetailList(strLdFiiIcXlsFieldMaster, psDBFlag)
        End If

        ' Clearing DataSource before assigning it makes the grid rebind even when the new source
        ' is similar.
        Me.grConDefaultValue_Exch.DataSource = Nothing
        Me.grConDefaultValue_Exch.DataSource = dt
    End Sub

    Private Sub CreateGridConHeaderFooter(Optional ByVal dtHeaderFooterFunctionDetails As DataTable = Nothing)
        Me.grConHeaderFooter.DataSource = Nothing
        Dim detailsList As String = String.Empty
        Dim dt As DataTable

        Dim sb As New StringBuilder
        If dtHeaderFooterFunctionDetails IsNot Nothing Then
            ' Builds thirteen fragments numbered 1 to 13. Each one pairs pc_Detaillist(i) with
            ' PREFIXn and SUFFIXn, n being i+1, from the first row of the given table.
            For i As Integer = 0 To 12
                sb.Append(mInternet.gc_UnionAllSelect & (i + 1) & mInternet.gc_comma & pc_Detaillist(i) & mInternet.gc_comma & dtHeaderFooterFunctionDetails.Rows(0)("PREFIX" & (i + 1)).ToString.Trim & mInternet.gc_comma & dtHeaderFooterFunctionDetails.Rows(0)("SUFFIX" & (i + 1)).ToString.Trim & mInternet.gc_CloseBracket)
            Next
        Else
            ' With no details table, both prefix and suffix are filled with gc_doubleQuotes.
            For i As Integer = 0 To 12
                sb.Append(mInternet.gc_UnionAllSelect & (i + 1) & mInternet.gc_comma & pc_Detaillist(i) & mInternet.gc_comma & mInternet.gc_doubleQuotes & mInternet.gc_comma & mInternet.gc_doubleQuotes & mInternet.gc_CloseBracket)
            Next
        End If


        ' Keeps only the text before the last occurrence of gc_UnionAllSelect, found in upper
        ' case. Whatever follows that final marker is removed.
        detailsList = sb.ToString.Substring(0, sb.ToString.ToUpper.LastIndexOf(mInternet.gc_UnionAllSelect))
        ' Only create-master mode encrypts. SearchIllionClientCode reverses this by decrypting and
        ' splitting on gc_RandomKey.
        If psDBFlag = mInternet.gc_Create_Master Then
            Dim randomBytes(3) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(randomBytes)
            End Using
            ' Four random bytes read as a UInt32 and divided by 2^32 give a fraction from 0 up to,
            ' but not including, 1. It is stored in prandomkey as text.
            prandomkey = CStr(BitConverter.ToUInt32(randomBytes, 0) / 4294967296.0)
            detailsList = detailsList + mInternet.gc_RandomKey + prandomkey
            Logger.WriteLog(LogCategory.Information, mInternet.gc_DecryptText + detailsList)


            ' The text is logged before and after encryption, and both steps use gc_OperationName.
            detailsList = CCMService.Common.CommonCryptoEngine.EncryptSql(detailsList, mInternet.gc_OperationName)
            Logger.WriteLog(LogCategory.Information, mInternet.gc_EncryptText + detailsList)
        End If

        dt = LD_RetrieveDetailList(detailsList, psDBFlag)
        Me.grConHeaderFooter.DataSource = dt.AsDataView

    End Sub

    Private Sub CreateLeSelectionList()
        ' Selector 5 passes no firm or segment. The resulting list feeds both the standalone
        ' lookup and the grid column editor.
        Dim strLdFiiIcXlsFieldMaster As String = clsLdmasterdetails.getLdFiiIcXlsFieldMaster(OperationMode.ExchangeList, 5, "", "", "", 0, psDBFlag)
        Dim dt As DataTable
        dt = LD_RetrieveDetailList(strLdFiiIcXlsFieldMaster, psDBFlag)
        Me.leSelection.Properties.DataSource = Nothing
        Me.leSelection.Properties.DataSource = dt.AsDataView

        ' The repository editor gets its own view of the same table, so the lookup and the grid
        ' cells offer the same choices.
        Me.repleSelection.DataSource = Nothing
        Me.repleSelection.DataSource = dt.AsDataView
    End Sub

    Private Sub ClearganSelectionEditor()
        Me.leSelection.EditValue = String.Empty
        Me.ctxtCaptionHeader.Text = String.Empty
        Me.ctxtPrefix.Text = String.Empty
        Me.ctxtSuffix.Text = String.Empty
        ' An index of -1 leaves the date format empty, while Active goes back to checked for the
        ' next entry.
        Me.CboDateFormat.SelectedIndex = -1
        Me.ceActive.Checked = True
    End Sub

    Private Sub BtnAddBank_InstFiFld_FormatSelection(ByVal AddMode As Boolean)
        Dim dt As DataTable = TryCast(Me.grVwSelectionCriteria.DataSource, DataView).Table
        ' Max over an empty table gives Nothing, so numbering starts at 1. Otherwise it is the
        ' highest FIELDSEQNO plus one; existing 1, 2, 3 gives 4. This is worked out before
        ' validation runs.
        Dim fseq As Object = (From r In dt.Rows
                             Select r("FIELDSEQNO")).Max()
        fseq = IIf(fseq Is Nothing, 1, fseq + 1)
        If ValidateControls_ForganSelection(AddMode) = False Then Exit Sub
        If AddMode = True Then
            Dim srctable As String = String.Empty
            Dim valuefield As String = String.Empty

            ' The segment text chooses which lookup columns supply the source table and value
            ' field. Any other segment leaves both empty.
            If Me.cboEditSegment.Text = "INSTIN & FI" Then
                srctable = CStr(Me.leSelection.GetColumnValue(mCommonColumns.gc_SRCTABLE_INSTIFI))
                valuefield = CStr(Me.leSelection.GetColumnValue(mCommonColumns.gc_VALUEFIELD_INSTIFI))
            ElseIf Me.cboEditSegment.Text = mInternet.gc_IFINSTIN Then
                srctable = CStr(Me.leSelection.GetColumnValue(mCommonColumns.gc_SRCTABLE_IFINTIN))
                valuefield = CStr(Me.leSelection.GetColumnValue(mCommonColumns.gc_VALUEFIELD_IFINTIN))
            End If

            ' Fourteen values set by position, so their order must follow the selection table's
            ' column order. Selection, sequence, caption, prefix, suffix, date format, source
            ' table and value field sit at positions 5 to 12.
            Dim rowArr As DataRow = dt.Rows.Add(New Object() {String.Empty,
                         String.Empty,
                         "",
                         String.Empty,
                         Me.leSelection.EditValue,
                         fseq,
                         Me.ctxtCaptionHeader.Text,
                         Me.ctxtPrefix.Text,
                         Me.ctxtSuffix.Text,
                         Me.CboDateFormat.Text,
                         srctable,
                         valuefield,
                         1,
                         Me.ceActive.EditValue})

            ClearganSelectionEditor()
            Me.ctxtCaptionHeader.Focus()
        Else
            If Me.grVwSelectionCriteria.IsEditing Then Exit Sub
            If ShowErrorMessage(Me.Name & "0012", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me).Equals(DialogResult.No) Then Exit Sub
            ' Commits any pending cell edit before the blank row is appended.
            Me.grVwSelectionCriteria.PostEditor()
            dt.Rows.Add(New Object() {String.Empty,
                        String.Empty,
                        String.Empty,
                        String.Empty,
                        String.Empty,
                        fseq,
                        String.Empty,
                        String.Empty,
                        String.Empty,
                        String.Empty,
                        String.Empty,
                        String.Empty,
                        1,
                        1})
            ' Focus moves down one row and the Selection cell opens for typing.
            Me.grVwSelectionCriteria.FocusedRowHandle += 1
            Me.grVwSelectionCriteria.FocusedColumn = Me.grVwSelectionCriteria.Columns(mCommonColumns.gc_SELECTION)
            Me.grVwSelectionCriteria.ShowEditor()
        End If
    End Sub

    Private Sub btnDeleteSelection_FormatSelection()
        Dim difference As Integer = 0
        If Me.grConSelectionCriteria.DataSource Is Nothing Then Exit Sub
        If Me.grVwSelectionCriteria.RowCount = 0 Then Exit Sub

        If Me.grVwSelectionCriteria.SelectedRowsCount = 0 Then Exit Sub
        If ShowErrorMessage(Me.Name & "0013", Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me).Equals(DialogResult.No) Then Exit Sub

        If Me.grVwSelectionCriteria.SelectedRowsCount > 1 Then
            Dim dtg As DataTable = TryCast(Me.grVwSelectionCriteria.DataSource, DataView).Table
            ' The focus handler is detached while rows are removed, so it does not run for each
            ' removal, and it is attached again afterwards.
            RemoveHandler Me.grVwSelectionCriteria.FocusedRowChanged, AddressOf grvwFunctionDetails_FocusedRowChanged
            Dim selectedHandles() As Integer = Me.grVwSelectionCriteria.GetSelectedRows
            Dim selectedDataRows As New List(Of DataRow)
            ' The DataRows are collected first, because removing rows shifts the grid's row
            ' handles and would make later handles point at the wrong rows.
            For index As Integer = selectedHandles.Length - 1 To 0 Step -1
                Dim rowView As DataRowView = TryCast(Me.grVwSelectionCriteria.GetRow(selectedHandles(index)), DataRowView)
                If rowView IsNot Nothing Then selectedDataRows.Add(rowView.Row)
            Next
            For Each row As DataRow In selectedDataRows
                dtg.Rows.Remove(row)
            Next
            AddHandler Me.grVwSelectionCriteria.FocusedRowChanged, AddressOf grvwFunctionDetails_FocusedRowChanged
        Else
            Dim dtg As DataTable = TryCast(Me.grVwSelectionCriteria.DataSource, DataView).Table
            ' With a single selected row, the focused row is the one removed.
            Dim row As DataRow = TryCast(Me.grVwSelectionCriteria.GetRow(Me.grVwSelectionCriteria.FocusedRowHandle), DataRowView).Row
            dtg.Rows.Remove(row)
        End If

        ClearganSelectionEditor()
        Dim dtSelectionCriteria As DataTable = TryCast(Me.grVwSelectionCriteria.DataSource, DataView).Table
        If dtSelectionCriteria.Rows.Count = 0 Then Exit Sub

        ' Renumbers FIELDSEQNO from 1 in table row order, so deleting the second of four rows
        ' leaves 1, 2, 3.
        For Each drseq In dtSelectionCriteria.Rows
            difference += 1
            drseq(mCommonColumns.gc_FIELDSEQNO) = difference
        Next
    End Sub

    Private Sub BindSelectionDetails(ByVal dr As DataRow)
        ' The editor is cleared first, so a Nothing row leaves every control empty.
        ClearganSelectionEditor()
        If dr Is Nothing Then Exit Sub

        ' Each value passes through OperationRoleSecurityCreate(Of String) before it is shown.
        Me.leSelection.EditValue = OperationRoleSecurityCreate(Of String)(dr(mCommonColumns.gc_SELECTION))
        Me.ctxtCaptionHeader.Text = OperationRoleSecurityCreate(Of String)(dr(mCommonColumns.gc_CA_DES_Heading))
        Me.ctxtPrefix.Text = OperationRoleSecurityCreate(Of String)(dr(mCommonColumns.gc_CA_BR_Header_Prefix))
        Me.ctxtSuffix.Text = OperationRoleSecurityCreate(Of String)(dr(mCommonColumns.gc_CA_BR_Header_Suffix))
        Me.CboDateFormat.Text = OperationRoleSecurityCreate(Of String)(dr(mCommonColumns.gc_DateFormat))
        Me.ceActive.EditValue = OperationRoleSecurityCreate(Of String)(dr(mCommonColumns.gc_ACTIVE))
    End Sub

    Private Sub ClearControls_and_others()
        Me.grConDefaultValue_Exch.DataSource = Nothing
        ' The exchange grid stays empty unless both the segment and the firm number have non-blank
        ' text.
        If Me.cboEditSegment.Text.Trim.Equals(String.Empty) Or Me.chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then Exit Sub

        ' Called with no lists, so it loads from the database query.
        CreateGridConDefaultValue_Exch()
    End Sub

    Private Sub SearchIllionClientCode(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Acts only on F2, and only while one of the three code boxes has focus. That same box
        ' later receives the result.
        If e.KeyCode.Equals(System.Windows.Forms.Keys.F2) Then
            If ctxtClientCode.ContainsFocus OrElse ctxtProfileClientCode.ContainsFocus OrElse txtFamilyProfileCode.ContainsFocus Then
                If ValidateControls_ForFirmSelection() = False Then Exit Sub
                Dim firms As String = mInternet.gc_OpenBracket & GetFirmNumber(mInternet.gc_illion) & mInternet.gc_CloseBracket

                ' The third argument is the number of comma-separated firm numbers; for 101,102 it
                ' is "2".
                Dim strSql As String = clsLdmasterdetails.getLdFiiIcXlsFieldMaster(OperationMode.ExchangeList, 6, firms.Split(",").Count.ToString, firms, "", 0, psDBFlag)

                ' If it is Create Master or Create then only DecryptSql which is coming from screen. 
                ' If it is Retrieve then we are getting encrypted SQL string from Database
                If psDBFlag = mInternet.gc_Create_Master Then
                    strSql = CCMService.Common.CommonCryptoEngine.DecryptSql(strSql, mInternet.gc_OperationName)
                    Dim tokens() As String = Split(strSql, mInternet.gc_RandomKey)
                    ' Keeps the text before gc_RandomKey, which drops the key that
                    ' CreateGridConHeaderFooter appends.
                    strSql = tokens(0)
                End If

                Dim fSearch As New frmCommonSearch
                With fSearch
                    .pcSearchFormCap = mCommonWindowText.gc_BANK_ID_SEARCH
                    .pcColWidth = mInternet.gc_BankIDGrid
                    .Height = 348
                    .SearchSQL = strSql
                    .OrderBy = mInternet.gc_BankIDOrderBy
                    .SearchFiledsList = mCommonWindowText.gc_BANK_ID_SEARCH & mInternet.gc_tabdelimit & mInternet.gc_BankName
                End With
                Dim result As DialogResult = fSearch.ShowDialog(Me)

                Dim st() As String
                ' The search returns tab-delimited text. At least two parts are needed; the first
                ' is the code, and the second is the name, which only the client code box uses.
                st = Split(fSearch.pcSearchRetString, mInternet.gc_tabdelimit)
                fSearch.Dispose()
                If st.Count > 1 Then
                    If ctxtClientCode.ContainsFocus Then
                        Me.ctxtClientCode.Text = st(0).ToString
                        Me.ctxtClientName.Text = st(1).ToString
                    ElseIf ctxtProfileClientCode.ContainsFocus Then
                        Me.ctxtProfileClientCode.Text = st(0).ToString
                    ElseIf txtFamilyProfileCode.ContainsFocus Then
                        Me.txtFamilyProfileCode.Text = st(0).ToString
                    End If
                End If

            End If
        End If

    End Sub

#End Region

#Region "Form SetProperty Hooks"

    Private Sub FrmLdFiiIcXlsFieldMaster_KeyPreview(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Shortcuts are ignored unless the user category is Admin or Audit.
        If Not mCucat.Equals(mInternet.gc_Admin) AndAlso Not mCucat.Equals(mInternet.gc_Audit) Then Exit Sub

        If e.Shift AndAlso e.KeyCode.Equals(Keys.A) Then                                      'add selection button.
            BtnAddBank_InstFiFld_FormatSelection(True)
        ElseIf e.Shift AndAlso e.KeyCode.Equals(Keys.D) Then                                  'delete selection button.
            btnDeleteSelection_FormatSelection()
        ElseIf e.KeyCode.Equals(Keys.Enter) AndAlso Me.grVwSelectionCriteria.IsFocusedView Then          'update selection button.
            ' Enter in the selection grid goes to the blank-row branch, which asks for
            ' confirmation first.
            BtnAddBank_InstFiFld_FormatSelection(False)
        ElseIf e.KeyCode.Equals(Keys.Delete) AndAlso Me.grVwSelectionCriteria.IsFocusedView Then
            btnDeleteSelection_FormatSelection()
        End If
    End Sub

#End Region
End Class
