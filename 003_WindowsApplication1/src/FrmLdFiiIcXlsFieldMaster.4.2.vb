' Loads and edits a field layout keyed by firm, client, segment and format number.
' FillDefaultVal_Tab reads one row from the remote head table into the default-value controls,
' then passes that row to FillExchange_PreSuffix and FillHeaderFoot_Tab to fill the exchange grid
' and the 13-row header/footer grid. The selection-criteria grid is bound to a DataView, and
' AddRow and RemoveRow change its underlying DataTable, keeping OrderNo sequential. Keyboard
' handlers send Shift+A, Shift+D, Enter and Delete to those row methods, and send F2 to a client
' search. With Option Compare Text, string comparisons in this file, such as the segment names,
' ignore case.
Option Compare Text
Imports WindowsApplication1.generalmodule
Imports DevExpress.XtraGrid
Imports System.Text
Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase

    ''' <summary>
    ''' At least one row must have a matching FirmNumber, because CopyToDataTable raises an
    ''' exception on an empty sequence.
    ''' </summary>
    Private Sub FillSelection_Tab(ByVal pDtSelection As DataTable, ByVal pcFirmNumber As String)


        Dim lDtFiltered As EnumerableRowCollection(Of DataRow) = From lRowFiltered In pDtSelection
                                                                 Where lRowFiltered("FirmNumber") = pcFirmNumber
                                                                 Select lRowFiltered


        ' The grid is bound to a copied table, so edits made in the grid do not reach
        ' pDtSelection.
        grConSelectionCriteria.DataSource = Nothing
        grConSelectionCriteria.DataSource = lDtFiltered.CopyToDataTable.AsDataView

    End Sub

    ''' <summary>
    ''' Client codes are trimmed and upper-cased on both sides of the match. Every argument has its
    ''' single quotes doubled before it is placed in the SQL text, and the format number is compared
    ''' as a quoted literal.
    ''' </summary>
    Private Sub FillDefaultVal_Tab(ByVal pcFirmNumber As String,
                                   ByVal pcClientCode As String,
                                   ByVal pcSegment As String,
                                   ByVal pnFormatNo As String)

        Dim lcSql As String
        Dim lDtDefaultVal As DataTable

        lcSql = " select cfirmnumber          as ""FirmNumber"", 
       cclientcode           as ""ClientCode"", 
       csegment              as ""Segment"", 
       cbuydefault           as ""DefaultBuy"", 
       cselldefault          as ""DefaultSell"", 
       csquareoffbuydefault  as ""DefaultSqOffBuy"", 
       csquareoffselldefault as ""DefaultSqOffSell"", 
       cheader1              as ""Header1"", 
       cheader2              as ""Header2"", 
       cheader3              as ""Header3"", 
       cheader4              as ""Header4"", 
       cheader5              as ""Header5"", 
       cheader6              as ""Header6"", 
       cheader7              as ""Header7"", 
       cheader8              as ""Header8"", 
       cheader9              as ""Header9"", 
       cheader10             as ""Header10"", 
       cheader11             as ""Header11"", 
       cheader12             as ""Header12"", 
       cheader13             as ""Header13"", 
       cfooter1              as ""Footer1"", 
       cfooter2              as ""Footer2"", 
       cfooter3              as ""Footer3"", 
       cfooter4              as ""Footer4"", 
       cfooter5              as ""Footer5"", 
       cfooter6              as ""Footer6"", 
       cfooter7              as ""Footer7"", 
       cfooter8              as ""Footer8"", 
       cfooter9              as ""Footer9"", 
       cfooter10             as ""Footer10"", 
       cfooter11             as ""Footer11"", 
       cfooter12             as ""Footer12"", 
       cfooter13             as ""Footer13"", 
       cexchprefixvalue      as ""ExchangePrefix"", 
       cexchsufixvalue       as ""ExchangeSuffix"", 
       cquerystring          as ""QueryString"", 
       cheaderrecord         as ""HeaderRecord"", 
       cgroupcondition       as ""GroupCondition"", 
       ctablecondition       as ""TableCondition"", 
       nformatnumber         as ""FormatNumber"", 
       cfiletype             as ""Filetype"", 
       ctradewisedetails     as ""IsTradeWiseDetails"", 
       cgroupbytotal         as ""IsGroupByTotal"", 
       cverticalcontract     as ""IsVerticalContract"", 
       cfileseprator         as ""FileSeparator"", 
       cfilenameing          as ""FileNaming"", 
       cemailid              as ""EmailId"", 
       csubject              as ""MailSubject"", 
       cemailbody            as ""MailBody"", 
       nexchangecase         as ""ExchangeOpFileType"", 
       nbuysellseperate      as ""IsBuySellSeparate"", 
       nshowheader           as ""IsShowHeader"" 
  from tblfiixlshead@cmldlink 
  where cfirmnumber = '" & Replace(pcFirmNumber, "'", "''") & "' and 
  upper(trim(cclientcode)) = '" & Replace(pcClientCode.Trim.ToUpper, "'", "''") & "' and 
  csegment = '" & Replace(pcSegment, "'", "''") & "' and 
  nformatnumber = '" & Replace(pnFormatNo, "'", "''") & "'"

        lDtDefaultVal = generalmodule.GetDataTable(lcSql)

        ' The tab is cleared before the result is checked, so a missing row or an empty result
        ' leaves the tab blank rather than showing the previous layout.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(tabpgDefaultValue)

        If lDtDefaultVal Is Nothing Then
            Exit Sub
        End If

        If lDtDefaultVal.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Only row 0 is read; any further matching rows are ignored.
        ctxtDefaultBuy.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("DefaultBuy"))
        ctxtDefaultSell.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("DefaultSell"))

        ' The saved strings go through the prefix/suffix branch, which rebuilds the exchange grid
        ' from them instead of querying the exchange table, unless either value is Nothing.
        FillExchange_PreSuffix(CheckForNull(Of String)(lDtDefaultVal.Rows(0)("ExchangePrefix")),
                               CheckForNull(Of String)(lDtDefaultVal.Rows(0)("ExchangeSuffix")))

        ctxtDefaultSqOffBuy.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("DefaultSqOffBuy"))
        ctxtDefaultSqOffSell.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("DefaultSqOffSell"))
        cboFileType.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("Filetype"))
        ctxtFileNaming.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("FileNaming"))
        ceTradeWiseDetails.EditValue = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("IsTradeWiseDetails"))
        ceShowGrpByDetail.EditValue = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("IsGroupByTotal"))
        ceVerticalContract.EditValue = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("IsVerticalContract"))
        imgCboBuySellSepSheet.EditValue = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("IsBuySellSeparate"))
        cboExchFileOutput.EditValue = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("ExchangeOpFileType"))
        ctxtFileSeparator.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("FileSeparator"))
        imgCboShowHeadInOp.EditValue = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("IsShowHeader"))
        ctxtEmailId.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("EmailId"))
        ctxtMailSubject.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("MailSubject"))
        meMailBody.Text = CheckForNull(Of String)(lDtDefaultVal.Rows(0)("MailBody"))


        ' Header and footer text come from the same row, so the whole layout is read from a single
        ' query.
        FillHeaderFoot_Tab(lDtDefaultVal)

    End Sub

    ''' <summary>
    ''' Saved values take the form "EXCH-value;" repeated, with a trailing semicolon. For example,
    ''' "NSE-N;BSE-B;" as prefixes and "NSE-X;" as suffixes give one row (NSE, N, X). BSE is dropped
    ''' because the inner join keeps only exchanges present in both lists. Each string needs a
    ''' semicolon and each entry needs a dash. Only the first dash splits an entry, so values may
    ''' themselves contain dashes.
    ''' </summary>
    Private Sub FillExchange_PreSuffix(Optional pcPrefix As String = Nothing, Optional pcSuffix As String = Nothing)
        'Has to be in if not incoming parameters will make Exch table empty and load all values again.
        Dim lcSql As String
        ' Default listing: every exchange allowed for the selected firms and segment, with the
        ' exchange name repeated as its initial prefix and suffix. The segment code is the first
        ' letter of the segment text, upper-cased, so "Cash Segment" gives 'C'. The segment text
        ' must not be empty.
        lcSql = " SELECT Exchange as ""Exchange"", 
       Exchange as ""Prefix"",
       Exchange as ""Suffix""
       from EXCHANGE@cmldlink  
  where firmnumber in ('" & GetFirmNumber("','") & "') and 
  csegmentpermitted = '" & cboEditSegment.Text.Substring(0, 1).ToUpper & "'"

        ' Declared as Object so that it can hold either the queried table or the rebuilt copy.
        Dim lDtExchange As Object

        ' A parameterless call, as from FillExchOnClose, takes this branch and reloads from the
        ' database.
        If pcPrefix Is Nothing OrElse pcSuffix Is Nothing Then
            lDtExchange = generalmodule.GetDataTable(lcSql)
        Else
            'To Avoid looping when there is no prefix / suffix saved and open the tab again and again.
            If pcPrefix.Equals(String.Empty) AndAlso pcSuffix.Equals(String.Empty) Then
                grConDefaultValue_Exch.DataSource = Nothing
                Exit Sub
            End If


            'After last semi colon there is no comma.
            Dim lsPrefixes() As String = pcPrefix.Substring(0, pcPrefix.LastIndexOf(";")).Split(";"c)
            Dim lSuffixes() As String = pcSuffix.Substring(0, pcSuffix.LastIndexOf(";")).Split(";"c)

            Dim lJoined = From lExch In lsPrefixes
                          Join lSuff In lSuffixes
                              On lExch.Substring(0, lExch.IndexOf(Convert.ToChar("-"))) Equals lSuff.Substring(0, lSuff.IndexOf(Convert.ToChar("-")))
                          Select Exchange = lExch.Substring(0, lExch.IndexOf(Convert.ToChar("-"))),
                                 Prefix = lExch.Substring(lExch.IndexOf(Convert.ToChar("-")) + 1, lExch.Length - (lExch.IndexOf(Convert.ToChar("-")) + 1)),
                                 Suffix = lSuff.Substring(lSuff.IndexOf(Convert.ToChar("-")) + 1, lSuff.Length - (lSuff.IndexOf(Convert.ToChar("-")) + 1))


            ' Rows are added by position, so the table returned here must take Exchange, Prefix
            ' and Suffix in that order.
            Dim ldtExchPrefixSuffix As DataTable = GetExchangeDataTable()

            For Each lItem In lJoined
                ldtExchPrefixSuffix.Rows.Add(lItem.Exchange, lItem.Prefix, lItem.Suffix)
            Next

            ' The copy is bound to the grid, and the table that was built is disposed.
            lDtExchange = ldtExchPrefixSuffix.Copy
            ldtExchPrefixSuffix.Dispose()
            ldtExchPrefixSuffix = Nothing
        End If

        grConDefaultValue_Exch.DataSource = Nothing
        grConDefaultValue_Exch.DataSource = lDtExchange

    End Sub

    ''' <summary>
    ''' Builds thirteen "select … from dual" lines joined by "union". Line N carries SrNo N,
    ''' lclstInfo(N-1), and HeaderN/FooterN from row 0 of the passed table, trimmed and with single
    ''' quotes doubled. Without a table, header and footer are empty strings. lclstInfo must
    ''' therefore hold at least 13 entries.
    ''' </summary>
    Private Sub FillHeaderFoot_Tab(Optional ByVal pDtHeaderFooter As DataTable = Nothing)

        grConHeaderFooter.DataSource = Nothing

        Dim lCStr As String = String.Empty

        Dim lSbHeadFoot As StringBuilder = New StringBuilder
        If pDtHeaderFooter IsNot Nothing Then
            For lCtr = 0 To 12
                lSbHeadFoot.Append("select " & (lCtr + 1).ToString & " as ""SrNo"",'" & lclstInfo(lCtr) & "' as ""Info"" ,'" & Replace(pDtHeaderFooter.Rows(0)("Header" + (lCtr + 1).ToString).ToString.Trim, "'", "''") & "' as ""Header"" ,'" & Replace(pDtHeaderFooter.Rows(0)("Footer" + (lCtr + 1).ToString).ToString.Trim, "'", "''") & "' as ""Footer""  from dual union ")
            Next
        Else
            For lctr = 0 To 12
                lSbHeadFoot.Append("select " & (lctr + 1).ToString & " as ""SrNo"",'" & lclstInfo(lctr) & "' as ""Info"" ,'' as ""Header"" ,'' as ""Footer""  from dual union ")
            Next
        End If


        ' Each line ends with "union ", so cutting at the last UNION drops only the final keyword.
        ' Upper-casing keeps the same length, so the position found still applies to the original
        ' text.
        lCStr = lSbHeadFoot.ToString.Substring(0, lSbHeadFoot.ToString.ToUpper.LastIndexOf("UNION"))

        ' Running the union through the database yields a DataTable with the
        ' SrNo/Info/Header/Footer shape that the grid expects.
        Dim ldtHeadFoot As DataTable = generalmodule.GetDataTable(lCStr)
        grConHeaderFooter.DataSource = ldtHeadFoot.AsDataView

    End Sub

    ''' <summary>
    ''' The same lookup table feeds both the standalone selection editor and the in-grid repository
    ''' editor, each through its own DataView. AddRow later reads the Cash and Fo columns from the
    ''' selected lookup row.
    ''' </summary>
    Private Sub FillSelection_Lookup()

        Dim lcSql As String
        Dim lDtSelection As DataTable

        lcSql = " select trim(cselection)    as ""Selection"", 
       ccashfieldvalue as ""CashFieldValue"", 
       ccashgroup      as ""CashGroup"", 
       cfofieldvalue   as ""FoFieldValue"", 
       cfogroup        as ""FoGroup"" 
  from tblfiilookup@cmldlink 
  order by cselection "

        lDtSelection = generalmodule.GetDataTable(lcSql)
        leSelection.Properties.DataSource = Nothing
        leSelection.Properties.DataSource = lDtSelection.AsDataView

        repleSelection.DataSource = Nothing
        repleSelection.DataSource = lDtSelection.AsDataView
    End Sub

    ''' <summary>
    ''' Resets the entry fields to a fresh state, with Active checked by default.
    ''' </summary>
    Private Sub ClearWhileAddingFields()
        leSelection.EditValue = String.Empty
        ctxtCaptionHeader.Text = String.Empty
        ctxtPrefix.Text = String.Empty
        ctxtSuffix.Text = String.Empty
        CboDateFormat.SelectedIndex = -1
        ceActive.Checked = True
    End Sub

    ''' <summary>
    ''' pbButtonAdd True appends a row built from the entry fields. False asks whether to add a
    ''' blank row and then opens its Selection cell for editing. Both paths give the new row the
    ''' next OrderNo.
    ''' </summary>
    Private Sub AddRow(pbButtonAdd As Boolean)

        ' Rows are added to and removed from the table behind the grid's DataView, so the grid
        ' shows changes at once.
        Dim ldtCurrentData As DataTable = TryCast(grVwSelectionCriteria.DataSource, DataView).Table
        ' With OrderNos 1, 2 and 3 the next value is 4. On an empty table, Max over Object values
        ' yields Nothing, so numbering starts at 1.
        Dim lnMax As Object = (From ldtRow In ldtCurrentData.Rows
                               Select ldtRow("OrderNo")).Max

        'Will increment with order. - exact order number is used to pick mapping and if user change order no. Find sort function is used where value part give the order number in value= excelcol* column.
        lnMax = IIf(lnMax Is Nothing, 1, (lnMax + 1))

        If IsSelectionSelected(pbButtonAdd) = False Then Exit Sub


        'Selection was selected and buttonAdd was clicked.
        If pbButtonAdd Then
            'Check for string.empty instead of null.
            Dim lcQueryString As String = String.Empty
            ' Segment texts other than the two named leave the query string and group empty. The
            ' row that follows is added by position: four empty strings, then the selection, the
            ' new OrderNo, caption, prefix, suffix, date format, the field value and group, 1, and
            ' the Active value, which is 14 values matching the table's column order.
            Dim lcGroupBy As String = String.Empty
            If cboEditSegment.Text = "Cash Segment" Then
                lcQueryString = CStr(leSelection.GetColumnValue("CashFieldValue"))
                lcGroupBy = CStr(leSelection.GetColumnValue("CashGroup"))
            ElseIf cboEditSegment.Text = "Derivative Segment" Then
                lcQueryString = CStr(leSelection.GetColumnValue("FoFieldValue"))
                lcGroupBy = CStr(leSelection.GetColumnValue("FoGroup"))
            End If
            'String.Empty - Headerandfooter - called via nbuttondelete click. 
            'String.Empty - Tabledetails - called via nbuttondelete click. 
            ldtCurrentData.Rows.Add(String.Empty, String.Empty, String.Empty, String.Empty, leSelection.EditValue, lnMax, ctxtCaptionHeader.Text, ctxtPrefix.Text, ctxtSuffix.Text, CboDateFormat.Text, lcQueryString, lcGroupBy, 1, ceActive.EditValue)
            ' The fields are cleared and focus returns to the caption box, ready for the next
            ' entry.
            ClearWhileAddingFields()
            ctxtCaptionHeader.Focus()
        Else
            ' While a cell is being edited, Enter ends the edit instead of adding a row.
            If grVwSelectionCriteria.IsEditing Then Exit Sub
            'Directly the edit button was pressed.
            If ZensatroShowMessage("Do you want to add blank row ?", Nothing,
                                MessageBoxButtons.YesNo,
                                System.Windows.Forms.MessageBoxIcon.Question,
                                Me).Equals(Windows.Forms.DialogResult.No) Then Exit Sub

            ' Any pending cell value is committed before the blank row is appended.
            grVwSelectionCriteria.PostEditor()
            ldtCurrentData.Rows.Add(String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, lnMax, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, String.Empty, 1, 1)
            ' The appended row is the last one when the view is unsorted, so focusing the last row
            ' opens the Selection editor on the new row.
            grVwSelectionCriteria.FocusedRowHandle = grVwSelectionCriteria.RowCount - 1
            grVwSelectionCriteria.FocusedColumn = grVwSelectionCriteria.Columns("Selection")
            grVwSelectionCriteria.ShowEditor()


        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes either every selected row or only the focused row, and
    ''' renumbers OrderNo from 1 in table order.
    ''' </summary>
    Private Sub RemoveRow()

        If grConSelectionCriteria.DataSource Is Nothing Then Exit Sub

        If grVwSelectionCriteria.RowCount = 0 Then Exit Sub
        If grVwSelectionCriteria.SelectedRowsCount = 0 Then Exit Sub

        If ZensatroShowMessage("Delete selected row(s) ?", Nothing,
                            MessageBoxButtons.YesNo,
                            System.Windows.Forms.MessageBoxIcon.Question,
                            Me).Equals(Windows.Forms.DialogResult.No) Then Exit Sub

        If grVwSelectionCriteria.SelectedRowsCount > 1 Then
            'Row index not updated for other rows. We will get the datatable and remove from the table.
            Dim ldtCurrentData As DataTable = TryCast(grVwSelectionCriteria.DataSource, DataView).Table

            'Row removing code

            RemoveHandler grVwSelectionCriteria.FocusedRowChanged, AddressOf grVwSelectionCriteria_FocusedRowChanged
            ' Row handles are sorted and removed from highest to lowest, so each deletion leaves
            ' the lower handles still pointing at their rows. For example, with 1 and 3 selected,
            ' row 3 goes first. The focus handler stays detached meanwhile, so focus changes
            ' caused by the removals do not trigger it.
            Dim lnSelectedRows() As Integer = grVwSelectionCriteria.GetSelectedRows
            Array.Sort(lnSelectedRows)
            For lrowCount As Integer = lnSelectedRows.Length - 1 To 0 Step -1
                Dim lDtSelectedRowView As DataRowView = TryCast(grVwSelectionCriteria.GetRow(lnSelectedRows(lrowCount)), DataRowView)
                Dim lDtCurrentRowSelected As DataRow = lDtSelectedRowView.Row
                'Remove will give error if used in the for loop, UI got updates and the number of row will change.With different index.
                Call ldtCurrentData.Rows.Remove(lDtCurrentRowSelected)
            Next
            AddHandler grVwSelectionCriteria.FocusedRowChanged, AddressOf grVwSelectionCriteria_FocusedRowChanged
        Else
            'Row removing code
            Dim ldtCurrentData As DataTable = TryCast(grVwSelectionCriteria.DataSource, DataView).Table

            Dim ldtRowSel As DataRowView
            Dim ldtDatRowSel As DataRow

            ' With a single selection, the focused row is removed, not the selected one.
            ldtRowSel = TryCast(grVwSelectionCriteria.GetRow(grVwSelectionCriteria.FocusedRowHandle), DataRowView)
            ldtDatRowSel = ldtRowSel.Row
            Call ldtCurrentData.Rows.Remove(ldtDatRowSel)
        End If

        'Update row index to show correct row index.
        ClearWhileAddingFields()
        ' Renumbering follows DataTable row order. For example, deleting OrderNo 2 from 1–4 leaves
        ' 1, 2 and 3.
        Dim ldtRowIndexLast As DataTable = (TryCast(grVwSelectionCriteria.DataSource, DataView).Table)
        If ldtRowIndexLast.Rows.Count = 0 Then Exit Sub
        Dim lnIndex As Integer = 1
        For Each lRow In ldtRowIndexLast.Rows
            lRow("OrderNo") = lnIndex
            lnIndex = lnIndex + 1
        Next



    End Sub

    ''' <summary>
    ''' Copies a grid row into the entry fields. A Nothing row leaves them in the cleared state.
    ''' </summary>
    Private Sub AssignSelectionFields(ByVal pDtRow As DataRow)

        ClearWhileAddingFields()
        If pDtRow Is Nothing Then Exit Sub

        leSelection.EditValue = CheckForNull(Of String)(pDtRow("Selection"))
        ctxtCaptionHeader.Text = CheckForNull(Of String)(pDtRow("Caption"))
        ctxtPrefix.Text = CheckForNull(Of String)(pDtRow("Prefix"))
        ctxtSuffix.Text = CheckForNull(Of String)(pDtRow("Suffix"))
        CboDateFormat.Text = CheckForNull(Of String)(pDtRow("Format"))
        ceActive.EditValue = CheckForNull(Of String)(pDtRow("ExcelColumn"))

    End Sub

    Private Sub FillExchOnClose()
        grConDefaultValue_Exch.DataSource = Nothing
        ' Both a segment and a firm are needed, because the exchange query uses the first letter
        ' of the segment and the firm list.
        If cboEditSegment.Text.Trim.Equals(String.Empty) Or chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            Exit Sub
        Else
            FillExchange_PreSuffix()
        End If
    End Sub

    ''' <summary>
    ''' Runs only on F2 while one of the two client-code boxes has focus and a firm is selected.
    ''' </summary>
    Private Sub ClientSearch(ByVal e As KeyEventArgs)


        If Not e.KeyCode.Equals(Keys.F2) Then Exit Sub
        If Not ctxtClientCode.ContainsFocus AndAlso Not ctxtProfileClientCode.ContainsFocus Then Exit Sub
        If Not CheckFirmSelected() Then Exit Sub

        Dim lcSql As String
        Dim lcFirm As String = "('" & GetFirmNumber("','") & "')"

        ' The number of comma-separated items in the firm list sets the HAVING count. With two
        ' firms, a client code/name pair is listed only when it has two rows, so only clients
        ' present under every selected firm appear.
        lcSql = " select oowncode as ""ClientCode"",fibsacct as ""ClientName"" FROM LDFIBS@CMLDLINK " & " where FirmNumber in " & lcFirm & " group by oowncode,fibsacct  having count(oowncode) = " & lcFirm.Split(","c).Count.ToString

        Dim lSrchForm As New frmCommonSearch

        lSrchForm.pcSearchFormCap = "Find : Client Code"

        With lSrchForm
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcSql
            .OrderBy = " order by oowncode "
            .SearchFiledsList = "LD-Client Code§LDFIBS.oowncode¥LD-Client Name§LDFIBS.fibsacct "
            .ShowDialog(Me)
        End With

        ' The search returns values separated by "¥", with the code first and the name second.
        ' Fields are filled only when at least two parts come back. The profile box receives only
        ' the code.
        Dim lSrchRetArray() As String : lSrchRetArray = Split(lSrchForm.pcSearchRetString, "¥")


        If lSrchRetArray.Count > 1 Then
            If ctxtClientCode.ContainsFocus Then
                ctxtClientCode.Text = lSrchRetArray(0).ToString
                ctxtClientName.Text = lSrchRetArray(1).ToString
            ElseIf ctxtProfileClientCode.ContainsFocus Then
                ctxtProfileClientCode.Text = lSrchRetArray(0).ToString
            End If
        End If
        ' The search form is disposed only after its return string has been read.
        lSrchForm.Dispose()

    End Sub

    Private Sub GridRowOperations(ByVal e As KeyEventArgs)
        ' Row editing keys act only when mCucat is "I" or "U". Shift+A and Shift+D work from any
        ' control, while Enter and Delete need the selection grid to be the focused view. Enter
        ' adds a blank row, not one built from the entry fields.
        If Not (mCucat.Equals("I") OrElse mCucat.Equals("U")) Then Exit Sub

        If e.Shift AndAlso e.KeyCode.Equals(Keys.A) Then
            AddRow(True)

        ElseIf e.Shift AndAlso e.KeyCode.Equals(Keys.D) Then
            RemoveRow()
        ElseIf e.KeyCode.Equals(Keys.Enter) AndAlso grVwSelectionCriteria.IsFocusedView Then
            AddRow(False)
        ElseIf e.KeyCode.Equals(Keys.Delete) AndAlso grVwSelectionCriteria.IsFocusedView Then
            RemoveRow()
        End If

    End Sub

End Class
