' Maintains a per-client field layout for an Excel export, made of firms, a client code, a
' segment, and grids of selection fields, exchange prefixes and suffixes, and headers and footers.
' ValidateOnSave checks the required inputs. CreateFile turns each selection row, plus the
' form-wide settings, into one tilde-delimited line, writes the file locally, transfers it and
' stores its name in FileName. CallProcedure sends FileName and the other keys to a stored
' procedure. Option Compare Text makes string comparisons here, such as the segment checks,
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports System.Windows.Forms
Imports CCMService.Authentication


Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region "Private Function"

    ''' <summary>
    ''' Fills the focused selection row from the chosen lookup entry. Caption gets the lookup's
    ''' Selection column. RetrieveField and GroupField get the cash or the derivative columns,
    ''' depending on the segment text, and then the edit is committed to the row.
    ''' </summary>
    Private Sub OnRepSelectionEditValChange(ByVal sender As Object)
        Dim loLkUpEd As DevExpress.XtraEditors.LookUpEdit = TryCast(sender, DevExpress.XtraEditors.LookUpEdit)
        'status text of repositoryitemlookupedit is empty then returns.
        If loLkUpEd.Text.Trim.Equals(String.Empty) Then Return
        Dim lcSelection As String
        Dim lcRetrieveFieldVal As String
        Dim lcGroupField As String
        ' These start empty, so a segment text matching neither branch writes empty RetrieveField
        ' and GroupField values into the row.
        lcSelection = String.Empty
        lcRetrieveFieldVal = String.Empty
        lcGroupField = String.Empty
        lcSelection = loLkUpEd.GetColumnValue("Selection")

        If cboEditSegment.Text = "Cash Segment" Then
            lcRetrieveFieldVal = loLkUpEd.GetColumnValue("CashFieldValue")
            lcGroupField = loLkUpEd.GetColumnValue("CashGroup")
        ElseIf cboEditSegment.Text = "Derivative Segment" Then
            lcRetrieveFieldVal = loLkUpEd.GetColumnValue("FoFieldValue")
            lcGroupField = loLkUpEd.GetColumnValue("FoGroup")
        End If
        With grVwSelectionCriteria
            .SetFocusedRowCellValue("Caption", lcSelection)
            .SetFocusedRowCellValue("RetrieveField", lcRetrieveFieldVal)
            .SetFocusedRowCellValue("GroupField", lcGroupField)
            ' PostEditor pushes the active editor's value and UpdateCurrentRow commits the row, so
            ' that CreateFile, which reads the grid's data source, sees the new values.
            .PostEditor()
            .UpdateCurrentRow()
        End With

    End Sub

    ''' <summary>
    ''' Commits pending edits in all three editable grids, so their underlying tables hold the
    ''' latest cell values before anything reads their data sources.
    ''' </summary>
    Private Sub PostGridViewChanges()
        With grVwSelectionCriteria
            .PostEditor()
            .UpdateCurrentRow()
        End With
        With grVwDefaultValue_Exch
            .PostEditor()
            .UpdateCurrentRow()
        End With
        With grVwHeaderFooter
            .PostEditor()
            .UpdateCurrentRow()
        End With
    End Sub

    ''' <summary>
    ''' Call Procedure to execute
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim loArrayList As New ArrayList
        With loArrayList
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" & Firms)
            ' Only the first four characters of gcFinancialyear are sent, and Substring throws if
            ' the string is shorter than four characters.
            .Add("icfinancialyear¥I¥C¥" & gcFinancialyear.Substring(0, 4))
            .Add("icclientcode¥I¥C¥" & ctxtClientCode.Text)
            .Add("icsegment¥I¥C¥" & cboEditSegment.Text)
            .Add("informatnumber¥I¥N¥" & seFormatNo.Value)
            .Add("icemailbody¥I¥C¥" & meMailBody.Text)
            ' FileName is the name that CreateFile stores after writing the export file.
            .Add("icimportfile¥I¥C¥" & FileName)
            .Add("icuact¥I¥C¥" & mCucat)
        End With

        Dim loReturn As Object = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_LdFiiCiXls", loArrayList, gcUserId, gcUserPass, gcDataString(0), 1)
        ' A reply beginning with "99" counts as success and is returned through lcReturnMsg. Any
        ' other reply is shown to the user as a message and the function returns False, leaving
        ' lcReturnMsg unchanged.
        If loReturn.Substring(0, 2) <> "99" Then
            ZensatroShowMessage(loReturn, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            lcReturnMsg = loReturn
            Return True
        End If
    End Function

    ''' <summary>
    ''' Required Data entry before saving.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        ' The checks run in order: firm, then client code, then at least one selection row. The
        ' first failure shows a tooltip on the related control and returns False, so each attempt
        ' shows at most one message.
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm To Save. ", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If ctxtClientCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtClientCode, "Client Code cannot be blank", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' With no grid rows, the tooltip is attached to leSelection, the editor used to add rows,
        ' rather than to the empty grid.
        If Me.grVwSelectionCriteria.RowCount = 0 Then
            moCcmTooltip.ShowToolTip(leSelection, "No Selection selected.", SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Works in two modes. With pbButtonAdd True it checks that the leSelection editor has a value
    ''' before a row is added. With False it checks only the last grid row's Selection cell; for
    ''' example, with 3 rows it inspects row handle 2, and an empty grid passes.
    ''' </summary>
    Private Function IsSelectionSelected(pbButtonAdd As Boolean) As Boolean
        Dim lcToolTipMessage As String = " Select [Selection] to add Row."

        If pbButtonAdd Then
            If leSelection.Text.Equals(String.Empty) Then
                StatusLblCaption = lcToolTipMessage
                moCcmTooltip.ShowToolTip(leSelection, lcToolTipMessage, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                Return False
            End If
        Else
            Dim llRowcount As Integer
            llRowcount = grVwSelectionCriteria.RowCount
            'if rowcount = 0 then return true; no need to check selection field.
            If llRowcount = 0 Then Return True
            If grVwSelectionCriteria.GetRowCellValue(llRowcount - 1, "Selection").ToString.Trim.Equals(String.Empty) Then
                StatusLblCaption = lcToolTipMessage
                moCcmTooltip.ShowToolTip(lcToolTipMessage, grVwSelectionCriteria, llRowcount - 1, colSelection, Nothing)
                Return False
            End If
        End If
        Return True

    End Function

    Private Function CheckFirmSelected() As Boolean
        ' GetFirmNumber returning an empty string is taken to mean that no firm is chosen.
        ' CheckClientCodeExits relies on this before it looks up a client.
        Dim lcFirmString As String = Me.GetFirmNumber("~")
        If lcFirmString.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm(s) First for Client selection.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes one line per selection row. Each line holds the row's own columns followed by
    ''' form-wide values (the default buy and sell codes, header and footer, exchange prefix and
    ''' suffix, file options and mail fields), all joined with ~ and ending in ~. The header/footer
    ''' and exchange parts contain ~ themselves, so the field count per line grows with the
    ''' header/footer row count. For example, two header/footer rows add the four fields
    ''' "H1~H2~F1~F2".
    ''' </summary>
    Private Function CreateFile() As Boolean
        '---Create File-----'
        Dim sbVertContract As New Text.StringBuilder
        Dim lcHeaderFooter As String = GetHeaderFooter()
        Dim lcExchangePrefSuf As String = GetExchangePrefSuf()
        Dim loDrvSelectionView As DataRowView
        ' The loop casts each item of the grid's DataSource to DataRowView, so the source must
        ' enumerate DataRowView items, as a DataView does.
        For Each loDrvSelectionView In Me.grVwSelectionCriteria.DataSource
            sbVertContract.AppendLine(loDrvSelectionView("Selection") & "~" & loDrvSelectionView("OrderNo") & "~" & loDrvSelectionView("Caption") & "~" & loDrvSelectionView("Prefix") & "~" & _
                                      loDrvSelectionView("Suffix") & "~" & loDrvSelectionView("Format").ToString.Trim & "~" & loDrvSelectionView("ExcelColumn").ToString.Trim & "~" & _
                                      loDrvSelectionView("RetrieveField").ToString.Trim & "~" & ctxtDefaultBuy.Text.Trim & "~" & _
                                      ctxtDefaultSell.Text.Trim & "~" & ctxtDefaultSqOffBuy.Text.Trim & "~" & _
                                      ctxtDefaultSqOffSell.Text.Trim & "~" & lcHeaderFooter & "~" & lcExchangePrefSuf & "~" & loDrvSelectionView("GroupField") & "~" & cboFileType.Text & "~" & ceTradeWiseDetails.EditValue & "~" & _
                                      ceShowGrpByDetail.EditValue & "~" & ctxtFileNaming.Text & "~" & ceVerticalContract.EditValue & "~" & ctxtFileSeparator.Text & "~" & ctxtEmailId.Text.Trim & "~" & _
                                      ctxtMailSubject.Text & "~" & cboExchFileOutput.EditValue & "~" & imgCboBuySellSepSheet.EditValue & "~" & imgCboShowHeadInOp.EditValue & "~")
        Next

        ' The file is written into gcLocalOutPutFolder using FileNameSuffix. FileName is set
        ' before the transfer, so it keeps the new name even when FileTransferToDP fails and the
        ' function returns False.
        Using loWrite As New CCMFile(gcLocalOutPutFolder)
            If Not loWrite.WriteFile(sbVertContract.ToString, Nothing, FileNameSuffix) Then Return False
            FileName = loWrite.FileName
            If Not moFileTransfer.FileTransferToDP(loWrite.FilePath, Me, CurrentDp, Nothing) Then Return False
        End Using
        Return True
    End Function

    ''' <summary>
    ''' sender is typed Object, so its Text is resolved at run time. A firm must be chosen first,
    ''' and a blank code clears the name box and fails. A match replaces sender's text with the
    ''' stored code and fills the name. A miss clears both boxes and shows a tooltip on sender.
    ''' </summary>
    Private Function CheckClientCodeExits(sender As Object, Optional poClienttxt As DevExpress.XtraEditors.TextEdit = Nothing) As Boolean
        If Not CheckFirmSelected() Then Return False

        If sender.Text.Trim.Equals(String.Empty) Then
            If Not poClienttxt Is Nothing Then poClienttxt.Text = String.Empty
            Return False
        End If
        Dim lcSelect As Object
        ' The match is on the upper-cased, trimmed code, and each single quote is doubled so it
        ' stays inside the SQL literal; for example, O'K is sent as 'O''K'.
        lcSelect = " select oowncode as ""ClientCode"",trim(FIBSACCT) as ""ClientName"" FROM LDFIBS@CMLDLINK  where upper(trim(oowncode)) = '" & sender.Text.ToUpper.Trim.Replace("'", "''") & "'"
        Dim laraydt As DataTable = GetDataTable(lcSelect)
        If Not laraydt Is Nothing AndAlso laraydt.Rows.Count > 0 Then
            ' Only the first returned row is used if several rows match.
            sender.Text = laraydt.Rows(0).Item("ClientCode")
            If Not poClienttxt Is Nothing Then poClienttxt.Text = laraydt.Rows(0).Item("ClientName")
            Return True
        Else
            sender.Text = String.Empty
            If Not poClienttxt Is Nothing Then poClienttxt.Text = String.Empty
            moCcmTooltip.ShowToolTip(sender, "Entered Client Code doesn't exist.", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Get Header Footer Caption from Grid
    ''' </summary>
    ''' <returns>Header Footer separated by ~ sign for each segment</returns>
    Private Function GetHeaderFooter() As String
        ' All header values come first and then all footer values, each followed by ~, and the
        ' final ~ is then removed. For example, rows (A,X) and (B,Y) give "A~B~X~Y". No rows, or
        ' an exception, which is passed to CatchOperations, returns an empty string.
        Dim ldtable As DataTable = TryCast(grVwHeaderFooter.DataSource, DataView).Table
        Dim lcHeaderFooter As String = String.Empty
        Dim lsbHead As New Text.StringBuilder
        Dim lsbFoot As New Text.StringBuilder
        Try

            Dim ldr As Object
            For Each ldr In ldtable.Rows
                lsbHead.Append(ldr("Header").ToString & "~")
                lsbFoot.Append(ldr("Footer").ToString & "~")
            Next
            lcHeaderFooter = lsbHead.ToString & lsbFoot.ToString
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            lsbHead = Nothing
            lsbFoot = Nothing
        End Try
        If lcHeaderFooter.LastIndexOf("~") < 0 Then Return lcHeaderFooter
        Return lcHeaderFooter.Substring(0, lcHeaderFooter.LastIndexOf("~")) 'remove last ~ sign from String
    End Function

    Private Function GetExchangePrefSuf() As String
        ' The null check is on the grid control's DataSource, while the table is read from the
        ' view's DataSource through a DataView cast.
        If grConDefaultValue_Exch.DataSource Is Nothing Then Return String.Empty
        Dim lsbPrefix, lsbSuffix As New Text.StringBuilder
        Dim lcexchange As String = String.Empty
        Try

            Dim lddt As DataTable
            lddt = TryCast(grVwDefaultValue_Exch.DataSource, DataView).Table

            Dim ldtr As Object
            For Each ldtr In lddt.Rows
                ' Both lists keep their trailing ";", unlike GetHeaderFooter, which trims its last
                ' separator. For example, rows E1/P1/S1 and E2/P2/S2 give
                ' "E1=P1;E2=P2;~E1=S1;E2=S2;".
                lsbPrefix.Append(ldtr("Exchange") & "=" & ldtr("Prefix") & ";")
                lsbSuffix.Append(ldtr("Exchange") & "=" & ldtr("Suffix") & ";")
            Next
            lcexchange = lsbPrefix.ToString & "~" & lsbSuffix.ToString
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        Finally
            lsbPrefix = Nothing
            lsbSuffix = Nothing
        End Try
        Return lcexchange
    End Function

    ''' <summary>
    ''' Builds an empty table with the string columns Exchange, Prefix and Suffix, the same names
    ''' that GetExchangePrefSuf reads from the exchange grid.
    ''' </summary>
    Private Function GetExchangeDataTable() As DataTable
        Dim ldtableexchange As New DataTable
        With ldtableexchange.Columns
            .AddRange({New DataColumn("Exchange", GetType(String)), _
                      New DataColumn("Prefix", GetType(String)), _
                      New DataColumn("Suffix", GetType(String))})
        End With
        Return ldtableexchange
    End Function

#End Region

#Region "Override Functions"
    ''' <summary>
    ''' Finds the record by the focused summary row's ClientCode and FirmNumber, passing them to
    ''' FindIndex as a filter string and a firm value.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim ldr As DataRow
        ldr = grVWAllData.GetFocusedDataRow
        Dim lcClientCode As String
        lcClientCode = ldr("ClientCode").ToString
        Dim lcFirmnumber As String
        lcFirmnumber = ldr("FirmNumber").ToString

        FindIndex(String.Format("ClientCode ='{0}'", lcClientCode), lcFirmnumber, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        ' Grouping on cclientcode gives one display row per distinct client code, sorted by
        ' GetOrderBy.
        Dim lcQuery As String = " select cclientCode as ""ClientCode""  from tblfiixls@cmldlink group by cclientcode " & GetOrderBy()
        Dim lafields() As String = {"ClientCode"}
        FillDNFillDisplay(lcQuery, lafields, Me.chkCboEditFirmNo)
    End Sub

    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        Me.grVWAllData.BestFitColumns()
    End Sub

    Public Overrides Sub ClearForm(ByVal e As System.Windows.Forms.KeyEventArgs, ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.ClearForm(e, grVwFirmDetails)
        ' The tab reset and the read-only switch run only when the base ClearForm marks mbClearYes
        ' on the event args.
        If Not CType(e, CcmKeyEventArgs).mbClearYes Then Return
        TabCtrlSelection.SelectedTabPage = tabpgselection
        SetGridView_Editable(False)
    End Sub

    Public Overrides Sub CommonAfterOperation(ByRef grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView)
        MyBase.CommonAfterOperation(grVwFirmDetails)
        TabCtrlSelection.SelectedTabPage = tabpgselection
        SetGridView_Editable(False)
    End Sub

    ''' <summary>
    ''' Sequence 3 returns the ten core columns. Any other value also returns RetrieveField,
    ''' GroupField, FormatNo and ExcelColumn. Both queries inner-join the client table on client
    ''' code and firm number, so layout rows without a matching client are left out.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Int32 = 2) As String
        If lnQuerySeq = 3 Then
            Return " select tblfiixls.cfirmnumber     as ""Firmnumber"", " & _
                   "       tblfiixls.cclientcode     as ""ClientCode"", " & _
                   "       trim(ldfibs.fibsacct)     as ""ClientName"", " & _
                   "       tblfiixls.csegment        as ""Segment"", " & _
                   "       tblfiixls.cfieldname      as ""Selection"", " & _
                   "       tblfiixls.nordernumber    as ""OrderNo"", " & _
                   "       tblfiixls.cheadervalue    as ""Caption"", " & _
                   "       tblfiixls.cprefixvalue    as ""Prefix"", " & _
                   "       tblfiixls.csuffixvalue    as ""Suffix"", " & _
                   "       tblfiixls.cformatvalue    as ""Format""  " & _
                   " from tblfiixls@cmldlink " & _
                   " inner join ldfibs@cmldlink on tblfiixls.cclientcode = ldfibs.oowncode " & _
                   " and ldfibs.firmnumber = tblfiixls.cfirmnumber  "
        Else
            Return " select tblfiixls.cfirmnumber     as ""Firmnumber"", " & _
                   "       tblfiixls.cclientcode     as ""ClientCode"", " & _
                   "       trim(ldfibs.fibsacct)     as ""ClientName"", " & _
                   "       tblfiixls.csegment        as ""Segment"", " & _
                   "       tblfiixls.cfieldname      as ""Selection"", " & _
                   "       tblfiixls.nordernumber    as ""OrderNo"", " & _
                   "       tblfiixls.cheadervalue    as ""Caption"", " & _
                   "       tblfiixls.cprefixvalue    as ""Prefix"", " & _
                   "       tblfiixls.csuffixvalue    as ""Suffix"", " & _
                   "       tblfiixls.cformatvalue    as ""Format"", " & _
                   "       tblfiixls.cretrivefield   as ""RetrieveField"", " & _
                   "       tblfiixls.cgroupfieldname as ""GroupField"", " & _
                   "       tblfiixls.nformatnumber   as ""FormatNo"", " & _
                   "       tblfiixls.nexcelcolumn    as ""ExcelColumn""  " & _
                   " from tblfiixls@cmldlink " & _
                   " inner join ldfibs@cmldlink on tblfiixls.cclientcode = ldfibs.oowncode " & _
                   " and ldfibs.firmnumber = tblfiixls.cfirmnumber "
        End If
    End Function

    Public Overrides Function GetOrderBy() As String
        Return " order by cclientcode "
    End Function
#End Region

    Private Sub frmLDRelationshipMaster_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub


    Private Sub frmLdSubgroupmaster_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The Finally block is empty and there is no Catch, so an exception from
            ' OnLoad_FIIICXls still reaches the caller.
            OnLoad_FIIICXls()
        Finally

        End Try
    End Sub

#Region "Control Events"

    Private Sub grVwFirmDetailss_RowClick(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ''-----To find in other tabs as master tab is already focused in overriden FindIndex. GRID ROW CLICK SELECT ONLY ONE 15/09/2010
        If e.RowHandle < 0 Then Return
        ' Rows whose Select cell is "0" are ignored, and so is any click while mCucat is "I" or
        ' "U". Otherwise the typed client code is looked up together with the clicked row's firm.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Return
        If mCucat = "I" Or mCucat = "U" Then Return
        Dim lcFirmNo As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcClientcode As String = ctxtClientCode.Text

        FindIndex(String.Format("ClientCode ='{0}'", lcClientcode), lcFirmNo, False, True)

    End Sub

    Private Sub seProfileFormatNo_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles seProfileFormatNo.PreviewKeyDown
        ' PreviewKeyDown sees Tab before the control handles it, so Tab moves the user straight to
        ' the selection tab and its lookup.
        If Not e.KeyCode.Equals(Keys.Tab) Then Return
        TabCtrlSelection.SelectedTabPage = tabpgselection
        leSelection.Focus()

    End Sub
    Private Sub beAddRemRow_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles beAddRemRow.ButtonClick

        ' The button's caption chooses the action, and buttons with other captions do nothing.
        If e.Button.Caption = "Add" Then
            AddRow(True)
        ElseIf e.Button.Caption = "Remove" Then
            RemoveRow()
        End If
    End Sub

    Private Sub cboEditSegment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEditSegment.SelectedIndexChanged
        ' Both a segment change and closing the firm dropdown refresh the exchanges through
        ' FillExchOnClose.
        FillExchOnClose()
    End Sub

    Private Sub chkCboEditFirmNo_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        FillExchOnClose()
    End Sub

    Private Sub grVwSelectionCriteria_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwSelectionCriteria.FocusedRowChanged
        ' Negative handles do not refer to data rows, so the selection fields are loaded only for
        ' a real focused row.
        If e.FocusedRowHandle < 0 Then Return

        Dim ldr As DataRow = grVwSelectionCriteria.GetFocusedDataRow
        AssignSelectionFields(ldr)
    End Sub

    Private Sub leSelection_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles leSelection.TextChanged
        If leSelection.Text.Trim.Equals(String.Empty) Then Return
        ' The caption box defaults to the Selection column of the chosen lookup entry, and
        ' clearing the lookup leaves the caption unchanged.
        ctxtCaptionHeader.Text = leSelection.GetColumnValue("Selection")
    End Sub

    Private Sub FrmLdFiiIcXlsFieldMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Every form-level key press goes to both the grid row handler and the client search
        ' handler, in that order.
        GridRowOperations(e)
        ClientSearch(e)

    End Sub

    Private Sub repleSelection_EditValueChanged(sender As Object, e As EventArgs) Handles repleSelection.EditValueChanged
        OnRepSelectionEditValChange(sender)

    End Sub

    Private Sub ctxtClientCode_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles ctxtClientCode.PreviewKeyDown
        If Not e.KeyCode.Equals(Keys.Tab) Then Return
        If CheckClientCodeExits(sender, ctxtClientName) Then
            Return
        End If
        sender.Text = String.Empty
    End Sub

#End Region

End Class
