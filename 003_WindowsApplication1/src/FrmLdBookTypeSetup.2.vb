' Maintains the book-type setup stored per exchange code, book type and firm number in the exgroup
' table, reached over a database link. Picking firms in chkCboEditFirmNo reloads the exchange
' lookup with codes that every chosen firm has; the book-type lookup supplies the group name,
' download code and equider values that go to the stored procedure. Save and delete both pass
' through CallProcedure, while DisplayRecord, browse, find and grid clicks pass a code and book
' type, plus a firm, to FindIndex. OnInitialise fills the lookups before any input, and the key,
' popup and wheel handlers block exchange selection until at least one firm is chosen.
Option Compare Text
Imports CCM.Core.Entity
Public Class FrmLdBookTypeSetup
    Implements IZensatroOperation

    Private lcGroupCode As String = String.Empty
    Private lcDownloadCode As String = String.Empty
    Private lcEquider As String = String.Empty
    ''' <summary>
    ''' The getter ignores lcGroupCode and reads GroupName from the lookup row whose key is
    ''' leBookType.EditValue. It needs a selected book type that exists in the table loaded by
    ''' FillBookType.
    ''' </summary>
    Private Property BookType As String
        Get
            Dim dRowBTView As DataRowView
            dRowBTView = CType(leBookType.Properties.GetDataSourceRowByKeyValue(leBookType.EditValue), DataRowView)
            Return CStr(dRowBTView("GroupName"))
        End Get
        Set(value As String)
            lcGroupCode = value
        End Set
    End Property
    ''' <summary>
    ''' Reads DownloadCode from the same lookup row as BookType, so it also needs a selected book
    ''' type.
    ''' </summary>
    Private Property DownloadCode As String
        Get
            Dim dRowBTView As DataRowView
            dRowBTView = CType(leBookType.Properties.GetDataSourceRowByKeyValue(leBookType.EditValue), DataRowView)
            Return CStr(dRowBTView("DownloadCode"))
        End Get
        Set(value As String)
            lcDownloadCode = value
        End Set
    End Property
    ''' <summary>
    ''' Reads Equider from the same lookup row as BookType, so it also needs a selected book type.
    ''' </summary>
    Private Property Equider As String
        Get
            Dim dRowBTView As DataRowView
            dRowBTView = CType(leBookType.Properties.GetDataSourceRowByKeyValue(leBookType.EditValue), DataRowView)
            Return CStr(dRowBTView("Equider"))
        End Get
        Set(value As String)
            lcEquider = value
        End Set
    End Property

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        OnInitialise()
    End Sub

    ''' <summary>
    ''' Lnstr indexes moDataTable, which holds one row per code and book type pair, and defaults to
    ''' row 0. The detail query returns one row per firm for that pair. pFirmNo chooses which firm's
    ''' row fills the editors; without it, or when no row matches, the first row is used.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional Lnstr As Int32 = Nothing, Optional pFirmNo As String = Nothing)
        Dim lcDisplayQuery As String
        Dim dtDispDetails As DataTable
        If moDataTable.Rows.Count = 0 Then Exit Sub
        lcDisplayQuery = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            ' Both key values go through SqlLiteralText, so a quote inside a code cannot end the
            ' literal early.
            lcDisplayQuery = lcDisplayQuery & "  where  " & _
            "code = '" & SqlLiteralText(moDataTable.Rows(Lnstr)("Code")) & "' and " & _
            "booktype = '" & SqlLiteralText(moDataTable.Rows(Lnstr)("BookType")) & "'"
        End If
        dtDispDetails = GetDataTable(lcDisplayQuery)
        If dtDispDetails.Rows.Count = 0 Then
            Exit Sub
        End If

        Try
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim lnRowPos As Int32 = 0
            If pFirmNo IsNot Nothing Then
                ' Finds the detail row for the requested firm, and IndexOf turns it back into a
                ' position. For example, with rows for firms 101 and 102 and pFirmNo "102",
                ' lnRowPos becomes 1.
                Dim lstSelectedRowFirm = (From dtrow In dtDispDetails.Rows.Cast(Of Object) _
                                      Where dtrow.item("FirmNumber") = pFirmNo _
                                     Select dtrow).ToList()
                If lstSelectedRowFirm.Count > 0 Then
                    lnRowPos = dtDispDetails.Rows.IndexOf(lstSelectedRowFirm(0))
                End If
            End If

            leexchange.EditValue = CheckForNull(Of String)(dtDispDetails.Rows(lnRowPos)("Code"))
            leBookType.EditValue = CheckForNull(Of String)(dtDispDetails.Rows(lnRowPos)("GroupCode"))
            ctxtDematBookType.Text = CStr(CheckForNull(Of String)(dtDispDetails.Rows(lnRowPos)("DematBookType")))
            ctxtCDSLBookType.Text = CStr(CheckForNull(Of String)(dtDispDetails.Rows(lnRowPos)("CDSLBookType")))
            FillAndSetFirmDetails(dtDispDetails.Rows(lnRowPos)("FirmNumber").ToString.Trim)
            ' SetSelect receives the whole detail table, so every firm that has this code and book
            ' type is marked in the firm grid, not only the displayed one.
            SetSelect(dtDispDetails, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If


            ' Keeps the all-data grid focused on the same code, firm and group code as the
            ' editors, and keeps the navigator position in step with Lnstr.
            FocusProperRow_GrvAlldata("Code", CStr(leexchange.EditValue), pFirmNo, "GroupCode", CStr(leBookType.EditValue))
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            dtDispDetails.Dispose()
            dtDispDetails = Nothing
        End Try
    End Sub

    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnubooktypesetup
        OnInitialiseChild()
        FillDNFillDisplay()
    End Sub

    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        LayCtrlSubGroup.StyleController = StyleController
        SetGridFeatures(grVwFirmDetails)
        FillFirmDetails(Nothing, Nothing)
        FillExchange()
        FillBookType()
        ControlInfo.AssignControlInfo(Of LDExchangeCreation)(Me)
    End Sub
    Private Sub AssignForEventHandler()
        RepChkEdit = RepChkSelect
    End Sub
    Private Sub OnLoad_Exchange()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub
    ''' <summary>
    ''' The firm list is pcDpId when given, otherwise the firms ticked on the form. With firms
    ''' "101,102" the filter becomes in ('101','102') and the clause having count(*) = 2, so only
    ''' exchange codes found for both firms are listed. With no firms, every code is listed.
    ''' </summary>
    Private Sub FillExchange(Optional pcDpId As String = Nothing)
        Dim LcSqlstring As String
        Dim lcFirmNumber As String

        LcSqlstring = " select code       as ""Code"", " & _
                      "         exchange   as ""Exchange"" " & _
                      " from exchange@" + GetDBLinkName()
        lcFirmNumber = String.Empty
        If pcDpId IsNot Nothing Then
            lcFirmNumber = pcDpId
        Else
            lcFirmNumber = GetFirmNumber_BookType()
        End If
        If Not lcFirmNumber.Equals(String.Empty) Then LcSqlstring = LcSqlstring + " where firmNumber in  ('" + SqlLiteralText(lcFirmNumber).Replace(",", "','") + "') "
        LcSqlstring = LcSqlstring + " group by code, exchange "
        If Not lcFirmNumber.Equals(String.Empty) Then
            LcSqlstring = LcSqlstring + " having count(*) = " + lcFirmNumber.Split(","c).Count.ToString
        End If
        LcSqlstring = LcSqlstring + " order by code "

        leexchange.Properties.DataSource = Nothing
        leexchange.Properties.DataSource = GetDataTable(LcSqlstring)
    End Sub
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal; O'Neil becomes
    ''' O''Neil. Convert.ToString turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Shared Function SqlLiteralText(ByVal pValue As Object) As String
        Return Convert.ToString(pValue).Replace("'", "''")
    End Function
    ''' <summary>
    ''' The GroupCode column is the lookup key, which the BookType, DownloadCode and Equider
    ''' properties search by.
    ''' </summary>
    Private Sub FillBookType()
        Dim lcSQLString As String = " select cgroupcode    as ""GroupCode"", " & _
                                    "        cgroupname    as ""GroupName""," & _
                                    "        cdownloadcode as ""DownloadCode""," & _
                                    "        cequider      as ""Equider"" " & _
                                    "  from tblbooktypelookup@" + GetDBLinkName()
        leBookType.Properties.DataSource = Nothing
        leBookType.Properties.DataSource = GetDataTable(lcSQLString)
    End Sub
    ''' <summary>
    ''' Runs sp_LdBooktypeSetup with the parameters in the order listed. Each entry joins a
    ''' parameter name, marker fields and the value with ¥. A result starting with 99 counts as
    ''' success: the rest of the text, trimmed, goes back in lcReturnMsg and the function returns
    ''' True, so "99 Saved" gives "Saved". Any other result is shown as it stands and the function
    ''' returns False.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        '' Declare a variables which will be used as input parameters
        Dim arrpList = New ArrayList
        With arrpList
            .Add("oresult¥O¥C¥")
            .Add("icuact¥I¥C¥" & mCucat)
            .Add("icfirmnumber¥I¥C¥" & Firms)
            .Add("iccode¥I¥C¥" & leexchange.EditValue)
            .Add("icbooktype¥I¥C¥" & BookType)
            .Add("icgroupcode¥I¥C¥" & leBookType.EditValue)
            .Add("icdowncode¥I¥C¥" & DownloadCode)
            .Add("icdemprint¥I¥C¥" & ctxtDematBookType.Text.Trim)
            .Add("iccdslbook¥I¥C¥" & ctxtCDSLBookType.Text.Trim)
            .Add("icequider¥I¥C¥" & Equider)
            .Add("icbrokerageexhange¥I¥C¥")
            .Add("icbrokeragebooktype¥I¥C¥")
            ' Only the first four characters of gcFinancialyear are sent.
            .Add("icfinancialyear¥I¥C¥" & gcFinancialyear.Substring(0, 4))
        End With
        Dim retVal As Object = LD_ExecProcedure("ZENSATRO.sp_LdBooktypeSetup", arrpList, gcUserId, gcUserPass, gcDataString(0), 1)
        If retVal.Substring(0, 2) = "99" Then
            lcReturnMsg = retVal.Substring(2, retVal.Length - 2).Trim
        Else
            lcReturnMsg = CStr(retVal)
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            Return False
        End If
        Return True
    End Function

    ''SaveOperations''
    Private Function ValidateOnSave() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm To Save. ", SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        End If
        If leexchange.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leexchange, "Exchange Code cannot be blank. ", SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        End If
        If leBookType.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(leBookType, "Book Type cannot be blank. ", SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        End If
        If ctxtDematBookType.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtDematBookType, "Demat Booktype cannot be blank. ", SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        End If
        If ctxtCDSLBookType.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtCDSLBookType, "CDSL Booktype cannot be blank. ", SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Shared by the exchange key, popup and mouse-wheel handlers, so an exchange cannot be picked
    ''' until the firm list that filters it has been chosen.
    ''' </summary>
    Private Function CheckDpId_Blank() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select DpId(s) First for Exchange selection. ", Nothing, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        End If
        Return True
    End Function

    Private Function GetFirmNumber_BookType() As String
        Dim lcFirmNumber As String = GetFirmNumber(",", mCucat)
        If lcFirmNumber.Equals(String.Empty) Then Return String.Empty
        ' Drops everything from the last comma onward, so "101,102," becomes "101,102", the form
        ' that FillExchange splits and counts.
        lcFirmNumber = lcFirmNumber.Substring(0, lcFirmNumber.LastIndexOf(","))
        Return lcFirmNumber
    End Function

    ''' <summary>
    ''' Each focus change in the all-data grid builds a filter on Code and BookType from the newly
    ''' focused row and passes it to FindIndex together with that row's firm number.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim strCode As String
        Dim strBookType As String
        Dim dRowView As DataRow
        dRowView = grVWAllData.GetFocusedDataRow()
        strCode = dRowView("Code").ToString
        strBookType = dRowView("BookType").ToString
        Dim strFirmNumber As String = dRowView("FirmNumber").ToString
        FindIndex(String.Format("Code ='{0}' and BookType='{1}'", strCode, strBookType), strFirmNumber, True, False)
    End Sub

    ''' <summary>
    ''' Grouping by code and book type leaves one navigator row per pair, however many firms share
    ''' it; DisplayRecord then loads the firms for the chosen pair.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lcSqlString As String = " select code as ""Code"",BOOKTYPE as ""BookType"" " & _
                                    "from exgroup@cmldlink  " & _
                                    " group by code,BOOKTYPE " & GetOrderBy()
        FillDNFillDisplay(lcSqlString, New String() {"Code", "BookType"}, chkCboEditFirmNo)
    End Sub

    ''' <summary>
    ''' The query has no where or order clause, so DisplayRecord, OnBrowse and OnFind each add their
    ''' own.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        GetDisplayQuery = " select  FIRMNUMBER as ""FirmNumber"", " & _
        "         CODE       as ""Code"", " & _
        "         BOOKTYPE   as ""BookType"", " & _
        "         GROUPCODE  as ""GroupCode"", " & _
        "               DEMPRINT   as ""DematBookType"", " & _
        "         CDSLBOOK   as ""CDSLBookType"" " & _
        "       from exgroup@cmldlink "
    End Function

    Public Overrides Function GetOrderBy() As String
        GetOrderBy = " order by code,booktype "
    End Function

    'WithEvents '''''''
    Private Sub FrmLdExchangeCreation_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub
    Private Sub FrmLdBookTypeSetup1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F1 on the form opens its topic in ZENSATRO.chm, which is looked up in the application's
        ' startup folder.
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "3024")
        End If
    End Sub

    Private Sub frmLdSubgroupmaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Starts with the firm grid read-only; only OnEdit makes it editable.
            OnLoad_Exchange()
        Finally
        End Try
    End Sub

    Private Sub grVwFirmDetailss_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Clicks on non-data rows, on unselected firms ("Select" equal to "0") and clicks made
        ' while mCucat is "I" or "U" are ignored. Any other click shows the record for the clicked
        ' firm under the current exchange code and book type.
        If (e.RowHandle < 0) Then Return
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Return
        If mCucat = "I" Or mCucat = "U" Then Return
        Dim lcFirm As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim lcCode As Object = leexchange.EditValue
        Dim lcBookType As Object = leBookType.EditValue
        FindIndex(String.Format("Code ='{0}' and BookType='{1}'", lcCode, lcBookType), CStr(lcFirm), False, True)
    End Sub

    Private Sub leexchangecode_KeyDown(sender As Object, e As KeyEventArgs) Handles _
        leexchange.KeyDown, leBookType.KeyDown, ctxtDematBookType.KeyDown, ctxtCDSLBookType.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Under Option Compare Text these name checks ignore case, so "lebooktype" matches the
            ' control leBookType. sender.name is resolved at run time.
            If sender.name = "leexchange" Then
                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2669")
            ElseIf sender.name = "lebooktype" Then
                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2670")
            ElseIf sender.name = "ctxtdematbooktype" Then
                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2671")
            ElseIf sender.name = "ctxtCDSLBookType" Then
                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2672")
            ElseIf sender.name = "lebrokerageexchange" Then
                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2669")
            ElseIf sender.name = "lebrokerageboooktype" Then
                Help.ShowHelp(Me, Application.StartupPath + "\ZENSATRO.chm", HelpNavigator.TopicId, "2670")
            End If
        End If
        ' Up and Down always pass through to the editor. Any other key is swallowed while no firm
        ' is chosen.
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then

        ElseIf CheckDpId_Blank() = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub leexchangecode_Popup(sender As Object, e As EventArgs) Handles leexchange.Popup
        CheckDpId_Blank()
    End Sub
    Private Sub leexchangecode_Properties_MouseWheel(sender As Object, e As MouseEventArgs) Handles leexchange.Properties.MouseWheel
        ' While the popup is open the wheel scrolls its list; when it is closed the wheel is
        ' blocked while no firm is chosen, so the value cannot change that way.
        If leexchange.IsPopupOpen Then

        ElseIf CheckDpId_Blank() = False Then
            DevExpress.Utils.DXMouseEventArgs.GetMouseArgs(e).Handled = True
        End If
    End Sub
    Private Sub chkCboEditFirmNo_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        ' Each time the firm dropdown closes, the exchange list is reloaded so it matches the
        ' current firm selection.
        FillExchange()
    End Sub
    ''For Save/Add/Browse/Delete/Edit/FillDisplay/Find/Excel/Refresh//
    Private Sub OnSave()
        ' Yes validates, runs the procedure, reports its message and finishes the operation. No
        ' finishes the operation without saving. Cancel does nothing, so the form stays in its
        ' current mode with its entries kept.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If ValidateOnSave() = False Then Exit Sub
            Dim lcReturnMsg As String = String.Empty
            If CallProcedure(lcReturnMsg) = False Then Exit Sub
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then

        End If
    End Sub
    ''' <summary>
    ''' Clears the firm grid and firm selection, then focuses the firm dropdown so firms are chosen
    ''' first; CheckDpId_Blank blocks the exchange lookup until they are.
    ''' </summary>
    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        ' Sends the same parameter list as a save, including mCucat. A message is shown only after
        ' CommonAfterOperation has run, and only if the procedure returned text.
        If CallProcedure(lcReturnMsg) = False Then Exit Sub
        CommonAfterOperation(grVwFirmDetails)
        If Not lcReturnMsg.Equals(String.Empty) Then ZensatroShowMessage(lcReturnMsg, Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
    End Sub

    ''' <summary>
    ''' Locks the exchange, book type and firm selection that identify the record; only the demat
    ''' and CDSL book types and the firm grid stay editable.
    ''' </summary>
    Private Sub OnEdit()
        leexchange.Enabled = False
        leBookType.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtDematBookType.Focus()
    End Sub
    Private Sub OnBrowse()
        Dim lcSearchQuery As String = GetDisplayQuery() & GetOrderBy()
        Dim lBrowse As New FrmCommonBrowse
        Dim lcReturnString() As String
        With lBrowse
            .pcBrowFormCap = "Browse : " & Text
            .pcColWidth = "80,80,80,80,80,80"
            .pcBrowQuery = lcSearchQuery
            .pcBrowseInputString = "FIRMNUMBER,CODE,BOOKTYPE,GROUPCODE,DEMPRINT,CDSLBOOK"
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        ' The return string follows pcBrowseInputString, so element 0 is the firm number and
        ' element 1 the code. The book type is read from the focused browse row instead of the
        ' string.
        lcReturnString = Split(lBrowse.pcBrowRetString, ",")
        If lcReturnString.Count > 0 Then
            Dim lcBookType = lBrowse.grvwBrowse.GetFocusedRowCellValue("BookType").ToString()
            FindIndex(String.Format("Code ='{0}' and BookType='{1}'", lcReturnString(1), lcBookType), lcReturnString(0), True, False)
        End If
    End Sub
    Private Sub OnFind()
        Dim lcSearchQuery As String = GetDisplayQuery()
        Dim frmlnstance As New frmCommonSearch
        Dim lcReturnString() As String
        With frmlnstance
            .pcSearchFormCap = "Find : " & Text
            .pcColWidth = "80,80,80,80,80,80"
            .Height = 348
            .SearchSQL = lcSearchQuery
            .OrderBy = GetOrderBy()
            ' Each search field is written as a label and a column joined by §, with fields
            ' separated by ¥.
            .SearchFiledsList = "LD-FirmNumber§FIRMNUMBER¥LD-Code§Code¥LD-Book Type§BOOKTYPE¥LD-Demat Booktype§DEMPRINT¥LD-CDSL Booktype§CDSLBOOK "
            .ShowDialog(Me)
        End With
        lcReturnString = Split(frmlnstance.pcSearchRetString, "¥")
        ' The result is split on ¥ as firm number, code and book type; a result with fewer than
        ' two parts is treated as no selection.
        If lcReturnString.Count > 1 Then FindIndex(String.Format("Code ='{0}' and BookType='{1}'", lcReturnString(1), lcReturnString(2)), lcReturnString(0), True, False)
    End Sub

    ''IZensatroOperations'''
    Private Sub frmSave() Implements IZensatroOperation.frmSave
        ' Menu-bar operations reach the form through IZensatroOperation, and each implemented one
        ' passes straight to its matching On routine.
        OnSave()
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

End Class
