' Maintains cheque book records, each a bank code, book number and start and end cheque numbers,
' for one or more firms. Records are read from the linked TBLCHQBOOK table joined to Ldfibs, and
' written through a stored procedure. FillDNFillDisplay loads one navigation row per bank code and
' start cheque pair. DisplayRecord turns a navigation position into the per-firm rows for that
' pair and fills the editors and the firm grid. Toolbar actions arrive through the
' IZensatroOperation members. Browse, find, focus changes and firm-grid clicks all build a
' BankCode/StartChequeNo filter and pass it with a firm number to FindIndex.
Option Compare Text
Imports System.Windows.Forms
Imports ccmServiceCommon
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraVerticalGrid

Public Class FrmLDChequeBookMast
    Inherits FrmLdBase : Implements IZensatroOperation
    Implements IOperationRole
    ''' <summary>
    ''' InitializeComponent has to run before OnInitialise, because OnInitialise wires controls and
    ''' fills the navigation list from the database.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        OnInitialise()
    End Sub
    ''' <summary>
    ''' Lnstr indexes moDataTable, the navigation rows. The query can return several rows, one per
    ''' firm holding the same bank code and start cheque, and pFirmNo chooses which of them fills
    ''' the editors.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        Dim DTab As DataTable = Nothing
        ' With no navigation rows nothing is queried and the editors keep whatever they already
        ' show.
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim lcSql As String = GetDisplayQuery()
        ' Bank code is quoted and start cheque is left unquoted as a number, so row values B01 and
        ' 1001 add: where TBLCHQBOOK.CBANKCODE = 'B01' and TBLCHQBOOK.NSTARTCHEQUENO = 1001.
        If moDataTable.Rows.Count > 0 Then lcSql += "  where  TBLCHQBOOK.CBANKCODE = '" & moDataTable.Rows(Lnstr).Item("BankCode") & "' and " & _
           "         TBLCHQBOOK.NSTARTCHEQUENO = " & moDataTable.Rows(Lnstr).Item("StartChequeNo") & ""
        DTab = GetDataTable(lcSql)
        ' This exit comes before the Try, so the controls are not cleared and still show the
        ' previous record.
        If DTab.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Defaults to the first returned row. It moves only when pFirmNo is given and matches a
        ' FirmNumber in the result.
        Dim lnCntr As Integer = 0
        Try
            ' Clearing first stops values from an earlier record surviving in editors that this
            ' record leaves untouched.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            If pFirmNo IsNot Nothing Then
                Dim lstRows = (From row In DTab.Rows.Cast(Of Object)() Where row.item("FirmNumber") = pFirmNo Select row).ToList()
                If lstRows.Count > 0 Then lnCntr = DTab.Rows.IndexOf(CType(lstRows(0), DataRow))
            End If
            ctxtBankCode.Text = CheckForNull(Of String)(DTab.Rows(lnCntr)("BankCode"))
            ctxtBankName.Text = CheckForNull(Of String)(DTab.Rows(lnCntr)("BankName"))
            ntxtBookNo.Text = CheckForNull(Of String)(DTab.Rows(lnCntr)("BookNo"))
            ntxtStartCheque.Text = CheckForNull(Of String)(DTab.Rows(lnCntr)("StartChequeNo"))
            ntxtEndCheque.Text = CheckForNull(Of String)(DTab.Rows(lnCntr)("EndChequeNo"))
            FillAndSetFirmDetails(DTab.Rows(lnCntr)("FirmNumber").ToString.Trim)
            ' SetSelect receives every row of DTab, not only row lnCntr, so the grid can reflect
            ' all firms sharing this cheque book.
            SetSelect(DTab, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            ' Uses the text just written to the editors, so the all-data grid lines up with the
            ' record actually displayed.
            FocusProperRow_GrvAlldata("BankCode", ctxtBankCode.Text, pFirmNo, "StartChequeNo", ntxtStartCheque.Text)
            ' The navigator position is set last, so it only moves after the fill has run without
            ' throwing.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs whether or not filling failed. Any exception has already been handed to
            ' CatchOperations.
            DTab.Dispose() : DTab = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Order matters here: the menu parent is set, then controls and grid are configured, then the
    ''' navigation list is loaded.
    ''' </summary>
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuLdChequeBookMaster
        OnInitialiseChild()
        FillDNFillDisplay()
    End Sub
    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        LayCtrlSubGroup.StyleController = Me.StyleController
        SetGridFeatures(grVwFirmDetails)
        ControlInfo.AssignControlInfo(Of LDChequeBookMaster)(Me)
    End Sub
    Private Sub AssignForEventHandler()
        RepChkEdit = RepChkSelect
    End Sub

    ''' <summary>
    ''' Called from Load. The firm grid stays read-only until OnEdit makes it editable.
    ''' </summary>
    Private Sub OnLoad_Cheque()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

#Region "Common Function for Field "

    ''' <summary>
    ''' Runs on F2 from the form's KeyDown. It only proceeds when the bank code editor has focus and
    ''' at least one firm is ticked.
    ''' </summary>
    Private Sub BankSearch(ByVal e As KeyEventArgs)
        If Not e.KeyCode.Equals(Keys.F2) Then
            Exit Sub
        End If
        If Not ctxtBankCode.ContainsFocus Then
            Exit Sub
        End If
        If CheckFirmSelected() = False Then
            Exit Sub
        End If
        ' Wraps the joined firm numbers in quotes, for example firms F1 and F2 give 'F1','F2'.
        ' Splitting that on "," gives 2, which is used as the HAVING count below.
        Dim firmnumbers As String = "'" & GetFirmNumber("','") & "'"
        ' Grouping by code and name with count equal to the number of selected firms lists a bank
        ' only when it appears that many times. With two firms, a bank found under only one has
        ' count 1 and is left out.
        Dim lcSql As String = " select oowncode as ""BankCode"",fibsacct as ""BankName"" FROM Ldfibs@CMLDLINK " & _
                                " where FirmNumber in (" + firmnumbers + ") and " & _
                                "Substr(Ldfibs.Fibstype, 1, 5) = 'Bank '  " & _
                                "group by oowncode,fibsacct  having count(oowncode) = " + CType(firmnumbers.Split(",").Count, String)
        Dim frmLdSearch As New frmCommonSearch
        frmLdSearch.pcSearchFormCap = "Find : Bank Code"
        With frmLdSearch
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = lcSql
            .OrderBy = " order by oowncode "
            ' Each search field is a caption and a column joined by §, and the fields are
            ' separated by ¥.
            .SearchFiledsList = "LD-Bank Code§Ldfibs.oowncode" & _
                                "¥LD-Bank Name§Ldfibs.fibsacct "
            .ShowDialog(Me)
        End With

        ' The result is split on ¥ into code then name. A result with fewer than two parts, such
        ' as a closed dialog, leaves both editors unchanged.
        Dim lcValue() As String = Split(frmLdSearch.pcSearchRetString, "¥")
        If lcValue.Count > 1 Then
            If ctxtBankCode.ContainsFocus() Then
                ctxtBankCode.Text = lcValue(0).ToString
                ctxtBankName.Text = lcValue(1).ToString

            End If
        End If
    End Sub
    ''' <summary>
    ''' Each parameter is one string holding a name, a direction flag, a type flag and a value,
    ''' joined by ¥. oresult is the only one flagged O. Returns True and sets lcReturnMsg only when
    ''' the procedure reports success.
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean

        Dim alParameter As New ArrayList
        With alParameter
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" & Firms)
            .Add("icBankcode¥I¥C¥" & ctxtBankCode.Text)
            .Add("inBooknumber¥I¥N¥" & ntxtBookNo.Text)
            .Add("inStartchequeno¥I¥N¥" & ntxtStartCheque.Text)
            .Add("inEndchequeno¥I¥N¥" & ntxtEndCheque.Text)
            ' Sends only the first four characters of the trimmed gcFinancialyear. A value shorter
            ' than four characters makes Substring throw.
            .Add("infinancialyear¥I¥C¥" & gcFinancialyear.Trim.Substring(0, 4))
            .Add("icuact¥I¥C¥" & mCucat)
        End With
        Dim lcReturn = LD_ExecProcedure("ZENSATRO.sp_LdChequeBkMast", alParameter, gcUserId, gcUserPass, gcDataString(0), 1)
        ' Success is a reply beginning "99", and the message to show is the text after the first
        ' "~". Any other reply is shown as-is and the method returns False. A reply shorter than
        ' two characters makes Substring throw.
        Dim vMsg() As String = Split(lcReturn, "~")
        If lcReturn.Substring(0, 2) <> "99" Then
            ZensatroShowMessage(lcReturn, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        lcReturnMsg = vMsg(1).Trim
        Return True
    End Function
#End Region
#Region "Common Validate "

    ''' <summary>
    ''' pControl is late-bound and only needs a Text property. Whitespace-only text counts as blank,
    ''' and a blank value shows the tooltip, sets the status caption and returns False.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal pControl As Object, ByVal pcMsg As String) As Boolean
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pcMsg, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.TopLeft, True)
            StatusLblCaption = pcMsg
            Return False
        End If
        Return True
    End Function
#End Region
#Region "OnSave"
    ''' <summary>
    ''' Checks run top to bottom and stop at the first failure. Val turns non-numeric book text such
    ''' as "abc" into 0, so that is rejected along with "0".
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If ValidateOnSave_Common(chkCboEditFirmNo, "Select Firm To Save.") = False Then Return False
        If ValidateOnSave_Common(ctxtBankCode, "Bank Code cannot be blank. ") = False Then Return False
        If ValidateOnSave_Common(ntxtBookNo, "Cheque Book No cannot be blank.") = False Then Return False
        If Val(ntxtBookNo.Text.Trim) = 0 Then
            moCcmTooltip.ShowToolTip(ntxtBookNo, "Cheque Book No must be greater than 0.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.TopLeft, True)
            StatusLblCaption = "Cheque Book No must be greater than 0."
            Return False
        End If
        If ValidateOnSave_Common(ntxtStartCheque, "Start Cheque No cannot be blank.") = False Then Return False
        If ValidateOnSave_Common(ntxtEndCheque, "End Cheque No cannot be blank.") = False Then Return False
        If Not (ntxtEndCheque.Text.Trim.Equals(String.Empty) OrElse ntxtStartCheque.Text.Trim.Equals(String.Empty)) Then
            ' Compared numerically, so start 100 and end 150 passes, while start 150 and end 100
            ' is stopped here.
            If Val(ntxtStartCheque.Text.Trim) > Val(ntxtEndCheque.Text.Trim) Then
                moCcmTooltip.ShowToolTip(ntxtStartCheque, "StartCheque No must be greater than EndCheque No.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.TopLeft, True)
                StatusLblCaption = "StartCheque No must be greater than EndCheque No."
                Return False
            End If
            If ntxtStartCheque.Text = ntxtEndCheque.Text Then
                moCcmTooltip.ShowToolTip(ntxtStartCheque, "StartCheque No & EndCheque No cannot be Equal.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.TopLeft, True)
                StatusLblCaption = "StartCheque No & EndCheque No cannot be Equal."
                Return False
            End If
        End If
        ' The duplicate check runs last, so the database is only queried once every field check
        ' has passed.
        If CheckCodeExist_ChequeBookMast() = False Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Skipped when mCucat is "U". Otherwise it counts rows with the same bank code and start
    ''' cheque under any selected firm, and a count above zero blocks the save. Single quotes in the
    ''' inputs are doubled.
    ''' </summary>
    Private Function CheckCodeExist_ChequeBookMast() As Boolean
        If mCucat = "U" Then Return True
        Dim lcSql As String = " select count(*) " & _
                              "   from TBLCHQBOOK@cmldlink " & _
                              " where CBANKCODE = '" & ctxtBankCode.Text.Replace("'", "''") & "' " & _
                              "   and NSTARTCHEQUENO = '" & ntxtStartCheque.Text.Replace("'", "''") & "'   and CFIRMNUMBER in  ('" & GetFirmNumber("','") & "') "
        Dim DTab As DataTable = GetDataTable(lcSql)
        If DTab Is Nothing = False And DTab.Rows.Count > 0 Then
            If DTab.Rows(0).Item(0) > 0 Then
                moCcmTooltip.ShowToolTip(ctxtBankCode, " BankCode & Start Cheque No already exits.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.TopLeft, True)
                Return False
            End If
        End If
        Return True
    End Function
    Private Function CheckFirmSelected() As Boolean

        ' An empty joined string means no firm is ticked in chkCboEditFirmNo.
        Dim firmnumbers As String = GetFirmNumber("~")
        If firmnumbers.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Select Firm(s) First for Bank selection.", Nothing, ToolTipLocation.TopLeft, True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Validates a typed bank code when Tab leaves the editor, and also requires that firms be
    ''' selected. Blank input clears the name and returns False. The lookup matches trimmed
    ''' upper-case oowncode and is not filtered by the selected firms.
    ''' </summary>
    Private Function CheckBankCodeExits(ByVal sender As Object, Optional poBankNametxt As DevExpress.XtraEditors.TextEdit = Nothing) As Boolean
        If CheckFirmSelected() = False Then Return False
        If sender.Text.Trim.Equals(String.Empty) Then
            If poBankNametxt IsNot Nothing Then
                poBankNametxt.Text = String.Empty
            End If
            Return False
        End If
        Dim lcsql As String = " select OOWNCODE as ""BankCode"",trim(FIBSACCT) as ""BankName"" FROM" & _
                        " ldfibs@CMLDLINK " & _
                        " where Substr(Ldfibs.Fibstype, 1, 5) = 'Bank ' and upper(trim(oowncode)) = '" & sender.Text.ToUpper.Trim.Replace("'", "''") & "'"
        Dim DTab As DataTable = GetDataTable(lcsql)

        If DTab IsNot Nothing AndAlso DTab.Rows.Count > 0 Then
            ' On a match the editor text is replaced with the stored code, so lower-case input
            ' such as b01 becomes the stored form.
            sender.text = DTab.Rows(0).Item("BankCode")
            If poBankNametxt IsNot Nothing Then
                poBankNametxt.Text = DTab.Rows(0).Item("BankName")
            End If
            Return True
        End If
        ' An unknown code empties the editor before the tooltip, so leaving the field cannot keep
        ' an invalid value.
        sender.Text = String.Empty
        moCcmTooltip.ShowToolTip(sender, "Entered Bank Code doesn't exist.", Nothing, ToolTipLocation.TopLeft, True)
        Return False

    End Function
#End Region
    ''' <summary>
    ''' The join on firm number and bank code gives one row per firm per cheque book. Callers append
    ''' their own where or order by clause.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional lnQuerySeq As Integer = 2) As String
        Return " select TBLCHQBOOK.cfirmnumber    as ""FirmNumber"", " & _
               "       TBLCHQBOOK.cbankcode      as ""BankCode"", " & _
               "       trim(Ldfibs.fibsacct)  as ""BankName"", " & _
               "       TBLCHQBOOK.nbooknumber    as ""BookNo"", " & _
               "       TBLCHQBOOK.nstartchequeno as ""StartChequeNo"", " & _
               "       TBLCHQBOOK.nendchequeno   as ""EndChequeNo"" " & _
                "  from TBLCHQBOOK@cmldlink" & _
                " inner join Ldfibs@cmldlink" & _
                "   on Ldfibs.Firmnumber = TBLCHQBOOK.cfirmnumber" & _
                "  and Ldfibs.oowncode = TBLCHQBOOK.cbankcode "
    End Function
    Public Overrides Function GetOrderBy() As String
        Return " order by CBANKCODE  "
    End Function
    ''' <summary>
    ''' Reads the focused row of the all-data grid and looks up the same bank code and start cheque
    ''' for that row's firm.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim rw As DataRow = grVWAllData.GetFocusedDataRow()
        Dim bankCode = rw.Item("BankCode").ToString()
        Dim startChequeNo = rw.Item("StartChequeNo").ToString()
        Dim firmNumber = rw.Item("FirmNumber").ToString()
        ' Both values are quoted, for example BankCode ='B01' AND StartChequeNo ='1001'.
        Dim lscFindExpr = String.Format("BankCode ='{0}' AND StartChequeNo ='{1}'", bankCode, startChequeNo)
        FindIndex(lscFindExpr, firmNumber, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        ' GROUP BY folds the per-firm rows into one entry per bank code and start cheque pair,
        ' which is the same key DisplayRecord uses.
        Dim strsql As String = " select CBANKCODE      as ""BankCode"", " & _
                        "        NSTARTCHEQUENO as ""StartChequeNo"" " & _
                        " from TBLCHQBOOK@cmldlink " & _
                        " group by CBANKCODE,NSTARTCHEQUENO " + GetOrderBy()

        Dim pKeys As String() = New String() {"BankCode", "StartChequeNo"}
        FillDNFillDisplay(strsql, pKeys, chkCboEditFirmNo)
    End Sub
    Private Sub frmLDBankMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Finalize()
    End Sub
    Private Sub frmLdChequemaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            OnLoad_Cheque()
        Finally
        End Try
    End Sub
#Region "Control Event"
#Region "Grid View Event"
    ''' <summary>
    ''' Ignored for negative handles, for rows whose Select cell is "0", and during add or edit.
    ''' Otherwise it shows the current cheque book for the clicked firm.
    ''' </summary>
    Private Sub grVwFirmDetailss_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Exit Sub
        If IsInAddOrEditMode Then Exit Sub
        Dim firmNumber As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim bankCode = ctxtBankCode.Text
        Dim startChequeNo = ntxtStartCheque.Text
        Dim lscFindExpr = String.Format("BankCode ='{0}' AND StartChequeNo ='{1}'", bankCode, startChequeNo)
        FindIndex(lscFindExpr, firmNumber, False, True)
    End Sub
#End Region
    Private Sub FrmLDChequeBookMast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        BankSearch(e)
    End Sub
    ''' <summary>
    ''' PreviewKeyDown sees Tab before focus leaves the editor, so the code is checked and the name
    ''' filled on the way out.
    ''' </summary>
    Private Sub ctxtBankCode_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ctxtBankCode.PreviewKeyDown
        If Not e.KeyCode.Equals(Keys.Tab) Then Exit Sub
        Call CheckBankCodeExits(sender, ctxtBankName)
    End Sub
#End Region
#Region "Implementation of IZensatroOperation"
    ''' <summary>
    ''' Branches on msgBoxResult, which is already set when this runs. Yes validates and saves, No
    ''' ends the operation through CommonAfterOperation without saving, and Cancel leaves the form
    ''' as it is. A failed validation or procedure call also leaves it unchanged.
    ''' </summary>
    Private Sub OnSave()
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then
            If ValidateOnSave() = False Then Return
            Dim lcReturnMsg As String = String.Empty
            If CallProcedure(lcReturnMsg) = False Then
                Exit Sub
            End If
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
            Return
        End If
    End Sub
    ''' <summary>
    ''' The bank name stays disabled because it is only filled by lookup. The firm list is cleared
    ''' and focused first, because bank lookups refuse to run until firms are ticked.
    ''' </summary>
    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtBankName.Enabled = False
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub
    ''' <summary>
    ''' Uses the same procedure call as save. On failure CallProcedure has already shown the reply
    ''' and lcReturnMsg stays empty, so only a success message is shown here.
    ''' </summary>
    Private Sub OnDelete()
        Dim lcReturnMsg As String = String.Empty
        If CallProcedure(lcReturnMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcReturnMsg.Equals(String.Empty) Then
            ZensatroShowMessage(lcReturnMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub
    ''' <summary>
    ''' Locks bank code, bank name, book number and the firm list. The firm grid becomes editable
    ''' and focus goes to the end cheque.
    ''' </summary>
    Private Sub OnEdit()
        ctxtBankCode.Enabled = False
        ctxtBankName.Enabled = False
        ntxtBookNo.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ntxtEndCheque.Focus()
    End Sub
    ''' <summary>
    ''' The browse allows multiple values. The returned string is split on "," and its first part is
    ''' used as the firm number, while bank code and start cheque come from the browse grid's
    ''' focused row.
    ''' </summary>
    Private Sub OnBrowse()
        Dim lcBrowseSql As String
        lcBrowseSql = GetDisplayQuery() + GetOrderBy()
        Dim lcBrowseSql1() As String
        Dim lcbrowse As New FrmCommonBrowse
        With lcbrowse
            .pcBrowFormCap = "Browse : " & Text
            .pcColWidth = "100,100,100,100,100,100"
            .pcBrowQuery = lcBrowseSql
            .pcBrowseInputString = "FirmNumber,BankCode,BankName,BookNo,StartChequeNo,EndChequeNo"
            .mbmultivalue = True
            .ShowDialog(Me)
        End With
        If lcbrowse.pcBrowRetString Is Nothing Then Return
        lcBrowseSql1 = Split(lcbrowse.pcBrowRetString, ",")
        If lcBrowseSql1.Count > 0 Then
            Dim firmNumber As Object = lcbrowse.grvwBrowse.GetRowCellValue(lcbrowse.grvwBrowse.FocusedRowHandle, "FirmNumber")
            Dim bankCode As Object = lcbrowse.grvwBrowse.GetRowCellValue(lcbrowse.grvwBrowse.FocusedRowHandle, "BankCode")
            Dim startChequeNo As Object = lcbrowse.grvwBrowse.GetRowCellValue(lcbrowse.grvwBrowse.FocusedRowHandle, "StartChequeNo")
            Dim lscFindExpr = String.Format("BankCode ='{0}' and StartChequeNo ='{1}'", bankCode, startChequeNo)
            FindIndex(lscFindExpr, lcBrowseSql1(0), True, False)
        End If
    End Sub
    ''' <summary>
    ''' The returned parts follow the SearchFiledsList order: index 0 is the firm, 1 the bank code
    ''' and 4 the start cheque. Unlike the other callers, start cheque goes into the filter
    ''' unquoted.
    ''' </summary>
    Private Sub OnFind()
        Dim SearchSQL As String = GetDisplayQuery(3)
        Dim frmLdSearch As New frmCommonSearch
        frmLdSearch.pcSearchFormCap = "Find : " & Text
        With frmLdSearch
            .pcColWidth = "100,100,100,100,100,100"
            .Height = 348
            .SearchSQL = SearchSQL
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "LD-FirmNumber§ cfirmnumber" & _
                                "¥LD-BankCode§cbankcode" & _
                                "¥LD-BankName§bank.fibsacct" & _
                                "¥LD-Book No§nbooknumber" & _
                                "¥LD-Start Cheque No§nstartchequeno" & _
                                "¥LD-End Cheque No§nendchequeno "
            .ShowDialog(Me)
        End With
        Dim arr() As String = Split(frmLdSearch.pcSearchRetString, "¥")
        If arr.Count > 1 Then
            Dim bankCode As String = arr(1)
            Dim startChequeNo As String = arr(4)
            Dim lscFindExpr = String.Format("BankCode ='{0}' and StartChequeNo ={1}", bankCode, startChequeNo)
            FindIndex(lscFindExpr, arr(0), True, False)

        End If
    End Sub
    ''' <summary>
    ''' Each IZensatroOperation member below only forwards to the matching On* method.
    ''' </summary>
    Private Sub ProjectMast_frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub
    Private Sub ProjectMast_frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub
    Private Sub ProjectMast_frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub
    Private Sub ProjectMast_frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub
    Private Sub ProjectMast_frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub
    Private Sub ProjectMast_frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub
    ''' <summary>
    ''' Excel, refresh and exit do nothing on this form.
    ''' </summary>
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Private Sub FrmExit() Implements IZensatroOperation.frmExit
    End Sub
#End Region
#Region "Right Rights"
    ''' <summary>
    ''' Supplies the add, edit and delete role names that are checked for this form.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("LdChequeBookMasterAdd", "LdChequeBookMasterEdit", "LdChequeBookMasterDel", Me)
    End Function
#End Region

End Class
