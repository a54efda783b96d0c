' Maintains remissier master records for the CDSL depository: it loads, browses, searches, adds,
' edits, saves and deletes remissiers, each tied to a branch and one or more firms. The shared
' toolbar calls the IZensatroOperation members, and each one routes to a private routine. Those
' routines build encrypted SQL through clsCDSLMasterdetails.getCDSLRemissierMaster and pick the
' statement with a sequence number. They then fill the text boxes and the firm grid, or move the
' base navigator with FindIndex. Branch codes are checked against the firms ticked in
' chkCboEditFirmNo on leave, on F2, on closing the firm list and again on save. Saving and
' deleting both go through FrmCDSLRemissierMaster_Helper.
Option Compare Text

Imports TORVEDOR
Imports System.Data
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Public Class FrmCDSLRemissierMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IDpDependent, IOperationRole
    ''' <summary>
    ''' Builds every SQL statement on this form. The integer argument selects the statement: 1 for
    ''' search, 2 for display and browse, 3 for the navigator, 4 for the branch lookup list and 5
    ''' for the branch check.
    ''' </summary>
    Private moCDSLImplDetail As TORVEDOR.clsCDSLMasterdetails = New clsCDSLMasterdetails()
    ''' <summary>
    ''' Shows branch-validation messages and writes the checked code and name back. It is created in
    ''' PostInitialize.
    ''' </summary>
    Private moFirmExistence As FirmExistence
    ''' <summary>
    ''' Performs the database save and delete. It stays Nothing until PostInitialize runs.
    ''' </summary>
    Private moFrmHelper As FrmCDSLRemissierMaster_Helper = Nothing

    Sub New()
        MyBase.new()

        ' This call is required by the Windows Form Designer.                  
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.  
        PostInitialize()

    End Sub
    ''' <summary>
    ''' The depository is assigned before PostInitialize, so it is already set when the table name
    ''' and the lookup queries are built.
    ''' </summary>
    Sub New(pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.AssignCurrentDp(pCurrentDp)

        ' Add any initialization after the InitializeComponent() call.
        PostInitialize()

    End Sub

    ''' The Public Method to display record.
    Public Overloads Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        Dim lcRemCode As Object
        Dim lcfilterstring As String
        Dim lndest As DataTable

        ' An empty navigator table means there is no row to index, so nothing is shown.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        lcfilterstring = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            lcRemCode = moDataTable.Rows(Lnstr).Item("Rmcode")
            ' The query from GetDisplayQuery is replaced by a statement for just this row's
            ' Rmcode. The result can hold one row per firm that the remissier belongs to.
            lcfilterstring = moCDSLImplDetail.getCDSLRemissierMaster(MODE_ACCESS, 2, lcRemCode, "", "", MODE_ENCRYPT)
        End If

        ' The controls are cleared before the lookup, so an empty result leaves a blank form and
        ' never stale values.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)

        lndest = RetrieveSQLAsLongString(lcfilterstring, MODE_ENCRYPT)
        If lndest.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            Dim intRowindex As Integer = 0
            Dim lclist As List(Of Object)
            ' The row index falls back to 0, the first firm row, when no firm is asked for or no
            ' row matches. For example, with rows for firms A and B and pFirmNo "B", the index
            ' becomes 1.
            If pFirmNo IsNot Nothing Then
                lclist = lndest.Rows.Cast(Of Object)().Where(
                  Function(rw)
                      Return rw.Item("FirmNo") = pFirmNo
                  End Function).Select(Function(rw) rw).ToList()

                If lclist.Count > 0 Then
                    intRowindex = lndest.Rows.IndexOf(lclist(0))
                End If
            End If
            ctxtBranchCode.Text = GetEncryptedText(Of String)(lndest.Rows(intRowindex).Item("BranchCode"))
            ctxtBranchName.Text = GetEncryptedText(Of String)(lndest.Rows(intRowindex).Item("BranchName"))
            ctxtRemissierCode.Text = GetEncryptedText(Of String)(lndest.Rows(intRowindex).Item("Rmcode"))
            ctxtRemissierName.Text = GetEncryptedText(Of String)(lndest.Rows(intRowindex).Item("RmName"))
            ctxtAdd1.Text = GetEncryptedText(Of String)(lndest.Rows(intRowindex).Item("Add1"))
            ctxtAdd2.Text = GetEncryptedText(Of String)(lndest.Rows(intRowindex).Item("Add2"))
            ctxtAdd3.Text = GetEncryptedText(Of String)(lndest.Rows(intRowindex).Item("Add3"))
            ' Only the chosen row's firm drives the firm details. The whole result table then
            ' marks the selected firms in grVwFirmDetails.
            FillAndSetDpDetails(lndest.Rows(intRowindex).Item("FirmNo"))
            SetSelect(lndest, grVwFirmDetails)
            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata("Rmcode", ctxtRemissierCode.Text, pFirmNo, Nothing, Nothing)
            ' The navigator position is kept in step with the row just shown.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            ShowError(ex, Me)
        Finally
            ' The lookup table is disposed in Finally, so it is released even after an error has
            ' been reported.
            lndest.Dispose()
            lndest = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' It also runs again from ChangeCurrentDp, which rebuilds the helper, the firm-existence
    ''' object, the navigator data and the firm list for the new depository.
    ''' </summary>
    Private Sub PostInitialize()
        moFrmHelper = New FrmCDSLRemissierMaster_Helper(Me)
        moFirmExistence = New FirmExistence(Me)
        mnuBarAutomate.mnuParentFrm = clsMenuObject.EnuMenuParent.mnuCDSLRemissier

        initializeControls()
        FillDNFillDisplay()

        SetCCMGridToolTip(grVwFirmDetails)

    End Sub
    Private Sub initializeControls()
        MapControls()
        InitializeCodeExistanceStruct()
        LayCtrlSubFamily.StyleController = StyleController  'to get common look and feel in form
        Dim lcFirmNoCheckedcboEdit As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        FillFirmDetails(lcFirmNoCheckedcboEdit, Nothing)
        CCMUIHelper.SetExcelExportMenu(Of CDSLRemissier)(Me)

    End Sub

    Private Sub MapControls()
        ' The base class works through TxtCode, TxtName and RepChkEdit, so these must point at
        ' this form's controls before any base lookups run.
        TxtCode = ctxtRemissierCode
        TxtName = ctxtRemissierName
        RepChkEdit = RepChkSelect
    End Sub
    ''' <summary>
    ''' The settings tell the base CheckCodeExist which table and columns to use for duplicate-code
    ''' checks. The table name carries the current depository as a suffix.
    ''' </summary>
    Private Sub InitializeCodeExistanceStruct()
        moCodeExistStruct.CodeColumnName = "Rmcode"
        moCodeExistStruct.TableName = "TblCDSLRemissier" & GetProperValue(String.Empty, "CurrentDP.Depository", "CurrentDP.Depository")
        moCodeExistStruct.NameShown = "RmName"
    End Sub

#Region "Control Validate Events"

    ''' <summary>
    ''' VerifyBranchCode is called with local copies, and the values it writes back are put into
    ''' both boxes. The branch name may have been filled in or cleared.
    ''' </summary>
    Private Sub VerifyBranchCode(sender As Object, e As System.EventArgs) Handles ctxtBranchCode.Leave
        Dim objText As Object
        Dim objText1 As Object
        Dim lnReturnValue As Boolean
        objText = ctxtBranchCode.Text
        objText1 = ctxtBranchName.Text
        lnReturnValue = Me.VerifyBranchCode(objText, objText1, Me.ctxtBranchCode)
        ctxtBranchName.Text = CType(objText1, String)
        ctxtBranchCode.Text = CType(objText, String)

    End Sub
    ''' <summary>
    ''' Returns True only in Add or Edit mode, when a branch code is entered and the branch exists
    ''' in every ticked firm. In any other mode it falls through and returns the default False. The
    ''' obj and obj1 arguments are updated in place with the code and name to show.
    ''' </summary>
    Private Function VerifyBranchCode(ByRef obj As Object, ByRef obj1 As Object, ByVal pControl As System.Object) As Boolean
        Dim lndest As System.Data.DataTable
        Dim lcWhereClause As String
        Dim lcSearchString As String

        If mCucat.Equals("Add") OrElse mCucat.Equals("Edit") Then
            ' An empty code clears the name and fails without querying.
            If obj.Trim.Equals(String.Empty) Then
                obj1 = String.Empty
                Return False
            End If
            ' With no firm ticked, the code cannot be checked against any firm. The tooltip from
            ' ChkFirmnumcolector asks the user to pick one.
            If Not ChkFirmnumcolector() Then
                moFirmExistence.SetTxt(obj, obj1, Nothing, Nothing, pControl)
                Return False
            End If
            lcWhereClause = ChkBranchCodeExist().ToString
            lcSearchString = moCDSLImplDetail.getCDSLRemissierMaster(MODE_ACCESS, 5, "", "", obj.ToUpper, MODE_ENCRYPT)
            lndest = RetrieveSQLAsLongString(lcSearchString, MODE_ENCRYPT)
            If lndest.Rows.Count = 0 Then
                moFirmExistence.CodeExitsInFirm_ShowMessage(obj, obj1, pControl, "Enter Valid Code")
                Return False
            Else

                If lndest.Rows.Count > 0 Then
                    Dim lsDPList = lndest.Rows.Cast(Of Object)() _
                            .Where(Function(rw)
                                       ' Keeps the rows whose FirmNo is among the ticked firms.
                                       ' Their count must equal the number of ticked firms. For
                                       ' example, with firms "1,2" ticked and the branch found
                                       ' only under firm 1, the count is 1 instead of 2, so the
                                       ' "In Firm" message is shown.
                                       Return lcWhereClause.Split(",").Contains(CStr(rw.Item("FirmNo")))
                                   End Function) _
                            .Select(Function(rw) rw)

                    If lsDPList.Count <> lcWhereClause.Split(",").Count Then
                        moFirmExistence.CodeExitsInFirm_ShowMessage(obj, obj1, pControl, "Enter Valid Code In Firm")
                        Return False
                    Else
                        ' The first matching row supplies the branch code and firm passed on to
                        ' SetTxt.
                        moFirmExistence.SetTxt(obj, obj1, lsDPList(0)("BranchCode"), lsDPList(0)("FirmNo"), pControl)

                    End If

                End If
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns the ticked firms joined by commas, or an empty string when none are ticked.
    ''' </summary>
    Private Function ChkBranchCodeExist() As String
        Dim lcWhereClause As String = GetFirmNumber(",").ToString
        If lcWhereClause.Equals(String.Empty) Then
            Return String.Empty
        Else
            Return lcWhereClause
        End If

    End Function

    ''' <summary>
    ''' The separator here only matters for the emptiness test. The result is True when at least one
    ''' firm is ticked; otherwise a tooltip points at the firm list.
    ''' </summary>
    Private Function ChkFirmnumcolector() As Boolean
        Dim lcFirmnum As String
        lcFirmnum = GetFirmNumber("','")

        If lcFirmnum.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Please Select Firm No", Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)

            Return False
        Else
            Return True
        End If

    End Function

#End Region
#Region "GetDisplayQuery_Overridden"
    ''' 
    ''' Overridden For Display Query.
    ''' 
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Dim lcfilterstring As String

        ' Sequence 3 maps to statement 1, and every other value, including the default 2, maps to
        ' statement 2.
        If lnQuerySeq = 3 Then
            lcfilterstring = moCDSLImplDetail.getCDSLRemissierMaster(MODE_ACCESS, 1, "", "", "", MODE_ENCRYPT)
        Else
            lcfilterstring = moCDSLImplDetail.getCDSLRemissierMaster(MODE_ACCESS, 2, "", "", "", MODE_ENCRYPT)
        End If
        Return lcfilterstring
    End Function
    ''' <summary>
    ''' Returns Nothing, because the body is empty.
    ''' </summary>
    Public Overrides Function GetOrderBy() As String
    End Function
#End Region

#Region "FocusRowChanged Event Handler"
    ''' 
    '''  Highlights and sets the current values in the appropriate controls
    '''  On changing the focus from one Master Row to Another
    ''' 
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim lcfocRwhanle As System.Data.DataRow
        lcfocRwhanle = grVWAllData.GetFocusedDataRow()
        Dim lnRemcode, lnfirmNum As String
        ' The focused row's code and firm are used to move to the matching record.
        lnRemcode = lcfocRwhanle.Item("Rmcode").ToString
        lnfirmNum = lcfocRwhanle.Item("FirmNo").ToString
        ' Single quotes are doubled for the filter expression, so a code such as O'Neil becomes
        ' O''Neil.
        FindIndex(String.Format("Rmcode='{0}'", lnRemcode.Replace("'", "''")), lnfirmNum, True, True)
    End Sub
#End Region

#Region "FillDNFillDisplay()"

    ''' The Overrided Method of Fill Display
    Public Overrides Sub FillDNFillDisplay()

        Dim lcinputstring As String
        ' Statement 3 feeds the navigator, keyed by Rmcode and filtered by the firms in
        ' chkCboEditFirmNo.
        lcinputstring = moCDSLImplDetail.getCDSLRemissierMaster(MODE_ACCESS, 3, "", "", "", MODE_ENCRYPT)
        Dim lctest() As String = {"Rmcode"}
        FillDNFillDisplay(lcinputstring, lctest, Me.chkCboEditFirmNo, MODE_ENCRYPT)
    End Sub

#End Region


    Private Sub frmclose(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub
    Private Sub VerifyKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        VerifyBranch(e)

    End Sub
    ''' <summary>
    ''' Opens a branch picker only for F2 pressed inside the branch code box while a mode is active
    ''' and at least one firm is ticked.
    ''' </summary>
    Private Sub VerifyBranch(ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim lcFirmNum As String
        Dim lcSearchString As String
        Dim commonsearch As frmCommonSearch
        Dim lcRetStringArray() As String

        If Not e.KeyCode.Equals(System.Windows.Forms.Keys.F2) Then
            Exit Sub
        End If

        If Not Me.ctxtBranchCode.ContainsFocus Then
            Exit Sub
        End If

        If mCucat = String.Empty Then
            Exit Sub
        End If

        If Not ChkFirmnumcolector() Then
            Exit Sub
        End If
        lcFirmNum = ChkBranchCodeExist()

        If lcFirmNum.Equals(String.Empty) Then
            Exit Sub
        End If

        ' Statement 4 receives the ticked firms as a comma list, so the picker offers only
        ' branches for those firms.
        lcSearchString = moCDSLImplDetail.getCDSLRemissierMaster(MODE_ACCESS, 4, "", lcFirmNum, "", MODE_ENCRYPT)

        commonsearch = New frmCommonSearch
        commonsearch.pcSearchFormCap = "Branch Master"
        With commonsearch
            .pcColWidth = "1250,1500"
            .Height = 348
            .SearchSQL = lcSearchString
            .OrderBy = "Branch Code"
            .SearchFiledsList = "Branch Code,Branch Name"
            .ShowDialog(Me)
        End With

        ' The picker returns values joined by "^". At least a code and a name must come back
        ' before either box is overwritten, so a cancelled pick leaves them unchanged.
        lcRetStringArray = Split(commonsearch.pcSearchRetString, "^")
        If lcRetStringArray.Count > 1 Then
            Me.ctxtBranchCode.Text = lcRetStringArray(0).ToString
            Me.ctxtBranchName.Text = lcRetStringArray(1).ToString
        End If
        commonsearch = Nothing
    End Sub
#Region "Save record to the database"
    Private Function CallProcedure_Helper(ByRef msgStr As String) As Boolean
        Return moFrmHelper.CallProcedure_Helper(msgStr)
    End Function
#End Region

    ''' <summary>
    ''' The control is late-bound through Object, so any control with a Text property can be passed.
    ''' A blank or whitespace-only value shows an exclamation tooltip on that control.
    ''' </summary>
    Private Function ValidateRequiredField(ByVal pControl As Object, ByVal pMessage As String) As Boolean
        If pControl.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(pControl, pMessage, System.Drawing.SystemIcons.Exclamation.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The checks stop at the first failure, so the user sees one tooltip at a time. The firm and
    ''' branch code are checked before duplicate codes and the branch-in-firm check, because those
    ''' checks depend on them.
    ''' </summary>
    Private Function ValidateForFieldAddEdit() As Boolean
        If Not ValidateRequiredField(chkCboEditFirmNo, "Select Firm No") Then
            Return False
        ElseIf Not ValidateRequiredField(ctxtBranchCode, "Please Enter Branch Code") Then
            Return False
        ElseIf Not CheckCodeExist(Nothing) Then
            Return False
        ElseIf Not VerifyBranchCode(ctxtBranchCode.Text, ctxtBranchName.Text, ctxtBranchCode) Then
            Return False
        ElseIf Not ValidateRequiredField(ctxtRemissierCode, "Please Enter Remissier Code") Then
            Return False
        ElseIf Not ValidateRequiredField(ctxtRemissierName, "Please Enter Remissier Name") Then
            Return False
        ElseIf Not CheckForAddressIndex(ctxtAdd1, ctxtAdd2, ctxtAdd3) Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub grVwFirmDetails_RowClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick

        Dim firmnum As Object
        Dim lcNewvalue As String
        ' Negative handles are group or header rows, so clicks on them are ignored.
        If e.RowHandle < 0 Then
            Exit Sub
        End If

        ' Rows whose select cell is "0" are firms the remissier is not linked to, so clicking them
        ' does not navigate.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "select").Equals("0") Then
            Exit Sub
        End If
        ' While adding or editing, clicking a firm row must not load another record over the
        ' user's changes.
        If mCucat = "Add" Or mCucat = "Edit" Then
            Exit Sub
        End If

        firmnum = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNo")
        lcNewvalue = ctxtRemissierCode.Text
        ' The record shown stays the same remissier; only the firm version changes.
        FindIndex(String.Format("Rmcode='{0}'", lcNewvalue.Replace("'", "''")), firmnum, False, True)
    End Sub

    ''' <summary>
    ''' Closing the firm list changes which firms the branch must belong to, so the entered branch
    ''' is checked again.
    ''' </summary>
    Private Sub chkCboEditFirmNo_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles chkCboEditFirmNo.Closed
        Dim Lc_obj As Object
        Dim Lc_obj1 As Object
        Lc_obj = ctxtBranchCode.Text
        Lc_obj1 = ctxtBranchName.Text

        Call VerifyBranchCode(Lc_obj, Lc_obj1, Me.ctxtBranchCode)
        ctxtBranchName.Text = CType(Lc_obj1, String)
        ctxtBranchCode.Text = CType(Lc_obj, String)

    End Sub


#Region "Cancel Record"
    ''' <summary>
    ''' Runs from frmSave and acts on the answer already stored in mnuBarAutomate.msgBoxResult. Yes
    ''' validates, then saves and reports the result. No discards and resets the form. Cancel keeps
    ''' the form in its current mode.
    ''' </summary>
    Private Sub CancelRecord()    'OnCancel
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then

            If Not ValidateForFieldAddEdit() Then Exit Sub
            Dim lcMsgStr As String = String.Empty

            ' A failed save returns early and skips CommonAfterOperation, so the user's entries
            ' stay on screen.
            If Not CallProcedure_Helper(lcMsgStr) Then Exit Sub
            Call ShowMessageBox(lcMsgStr, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)

        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

    End Sub
#End Region

#Region "StartAddMode Record"
    Private Sub StartAddMode()    'OnAdd
        ' The firm grid is emptied and the firm list cleared, so a new record starts with no
        ' firms. The branch name is disabled because it only comes from a branch lookup.
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)  'enable and focus 
        ctxtRemissierCode.Enabled = True
        grConFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        ctxtBranchName.Enabled = False

    End Sub
#End Region

#Region "BrowseRecord, browse And display records"
    Private Sub BrowseRecord()    'onBrowse
        Dim lnsearchString As String
        Dim lsRetMatString() As String
        ' Statement 2 lists all remissiers in the browse window, with one row per remissier and
        ' firm.
        lnsearchString = moCDSLImplDetail.getCDSLRemissierMaster(MODE_ACCESS, 2, "", "", "", MODE_ENCRYPT)
        Dim lcBrowse As FrmCommonBrowse
        lcBrowse = New FrmCommonBrowse
        With lcBrowse
            .pcBrowFormCap = "RemissierMaster"
            .pcColWidth = GetProperValue(String.Empty, "728,1017,3335", "728,1017,3335")
            .Width = 1000
            .pcBrowQuery = lnsearchString
            .pcBrowseInputString = GetProperValue(String.Empty, "RemissierMaster.RmCode", "RemissierMaster.RmCode") & "," & "TblCDSLRemissier.FirmNo," & "[Branch Code],[Branch Name]," & "Add1,RmName"
            .mbmultivalue = True
            ' BrowseFilter is attached before ShowDialog, so it runs when the browse grid gets its
            ' data. Each exit path below removes it again before the dialog is disposed.
            AddHandler lcBrowse.grconBrowse.DataSourceChanged, AddressOf BrowseFilter
            Dim lcResult = .ShowDialog()

            ' A Nothing return string means the browse ended without a pick, so the record shown
            ' stays the same.
            If .pcBrowRetString Is Nothing Then
                RemoveHandler lcBrowse.grconBrowse.DataSourceChanged, AddressOf BrowseFilter
                lcBrowse.Dispose()
                Exit Sub
            End If
        End With
        lsRetMatString = Split(lcBrowse.pcBrowRetString, ",")
        If lsRetMatString.Count > 0 Then
            Dim firmNo, lcNewvalue, tempvar
            ' The firm and code are read from the focused browse row, not from the return string.
            ' This lets FindIndex land on the exact firm row.
            firmNo = lcBrowse.grvwBrowse.GetRowCellValue(lcBrowse.grvwBrowse.FocusedRowHandle, "FirmNo")
            lcNewvalue = lcBrowse.grvwBrowse.GetRowCellValue(lcBrowse.grvwBrowse.FocusedRowHandle, "Rmcode")
            tempvar = "Rmcode='" & Convert.ToString(lcNewvalue).Replace("'", "''") & "'"
            FindIndex(tempvar, firmNo, True, False)
        End If
        RemoveHandler lcBrowse.grconBrowse.DataSourceChanged, AddressOf BrowseFilter
        lcBrowse.Dispose()
        lcBrowse = Nothing

    End Sub

    Private Sub SearchRecord() 'OnFind
        Dim lcsearchString = moCDSLImplDetail.getCDSLRemissierMaster(MODE_ACCESS, 1, "", "", "", MODE_ENCRYPT)
        Dim lcSearch As frmCommonSearch
        Dim lsRetMatString(), pcBRetString() As String
        ' With encryption on, the statement is decrypted and only the part before "*&&*" is kept.
        ' The search window then receives plain SQL.
        If MODE_ENCRYPT = "1" Then
            lcsearchString = CCMService.Common.CommonCryptoEngine.DecryptSql(lcsearchString, "YOUR_SQL_DECRYPTION_KEY")
            pcBRetString = Split(lcsearchString, "*&&*")
            lcsearchString = pcBRetString(0)
        End If
        lcSearch = New frmCommonSearch
        lcSearch.pcSearchFormCap = "Remissier Master"
        With lcSearch
            .pcColWidth = GetProperValue(String.Empty, "728,1017,1443", "728,1017,1443")
            .Height = 348
            .Width = 850
            .SearchSQL = lcsearchString
            .SearchFiledsList = "TblCDSLRemissier.FirmNo," & GetProperValue(String.Empty, "RemissierMaster.RmCode", "RemissierMaster.RmCode") & "^" & GetProperValue(String.Empty, "RemissierMaster.BranchCode as [branch Code],", "") & GetProperValue(String.Empty, "[Branch Name],", "") & "Rmname as " & "[Remissier Name]"
            AddHandler lcSearch.grConSearch.DataSourceChanged, AddressOf BrowseFilter
            Dim lcSearchResult = .ShowDialog()
        End With
        lsRetMatString = Split(lcSearch.pcSearchRetString, "^")
        If lsRetMatString.Count > 1 Then
            Dim lnfirmNum, lcFirmNumbr, lcNewvalue As String
            lcNewvalue = String.Empty
            lcFirmNumbr = String.Empty
            ' The position of the code and firm in the returned fields depends on the depository,
            ' because the search field list is built differently for each one. CDSL reads
            ' positions 3 and 5, and NSDL reads 1 and 3.
            If CurrentDp.Equals(CCMDPBase.Depository.CDSL) Then
                lcNewvalue = lsRetMatString(3)
                lcFirmNumbr = lsRetMatString(5)
            ElseIf CurrentDp.Equals(CCMDPBase.Depository.NSDL) Then
                lcNewvalue = lsRetMatString(1)
                lcFirmNumbr = lsRetMatString(3)
            End If
            lnfirmNum = "Rmcode='" & lcNewvalue.Replace("'", "''") & "'"
            FindIndex(lnfirmNum, lcFirmNumbr, True, False)
        End If
        RemoveHandler lcSearch.grConSearch.DataSourceChanged, AddressOf BrowseFilter
        lcSearch.Dispose()
        lcSearch = Nothing

    End Sub
#End Region

#Region "DeleteRecord Records Delete"
    ''' <summary>
    ''' The helper's message is shown whether the delete worked or not. The form is reset only on
    ''' success.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim strMesg As String = String.Empty


        If Me.CallProcedure_Helper(strMesg) Then
            CommonAfterOperation(Me.grVwFirmDetails)
        End If

        If Not strMesg.Equals(String.Empty) Then
            ShowMessageBox(strMesg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If

    End Sub

#End Region

#Region "EditRecord   Edit Record"
    ''' <summary>
    ''' The remissier code, firms and branch are locked, so an edit can change only the name, the
    ''' address and the firm grid.
    ''' </summary>
    Private Sub EditRecord()    'OnEdit
        ctxtRemissierCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtBranchCode.Enabled = False
        ctxtBranchName.Enabled = False
        ctxtRemissierName.Focus()

    End Sub
#End Region


#Region "IZensatroOperation implementation"
    Private Sub IZensatroOperation_frmSave() Implements IZensatroOperation.frmSave
        CancelRecord()
    End Sub

    Private Sub IZensatroOperation_frmAdd() Implements IZensatroOperation.frmAdd
        StartAddMode()
    End Sub

    Private Sub IZensatroOperation_frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseRecord()
    End Sub

    Private Sub IZensatroOperation_frmDelete() Implements IZensatroOperation.frmDelete
        DeleteRecord()
    End Sub

    Private Sub IZensatroOperation_frmEdit() Implements IZensatroOperation.frmEdit
        EditRecord()
    End Sub

    Private Sub IZensatroOperation_frmFind() Implements IZensatroOperation.frmFind
        SearchRecord()
    End Sub

    ''' <summary>
    ''' The Excel, Refresh and Exit commands do nothing on this form.
    ''' </summary>
    Private Sub IZensatroOperation_frmExcel() Implements IZensatroOperation.frmExcel
    End Sub

    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub

    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit
    End Sub
#End Region
#Region "change dp code"
    ''' <summary>
    ''' DpShown is assigned twice: first with this form for CDSL, then with the
    ''' FrmNSDLRemissierMaster type for NSDL.
    ''' </summary>
    Public Sub AssignRequiredDp() Implements IDpDependent.AssignRequiredDp
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me)
        DpShown = New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, GetType(FrmNSDLRemissierMaster))
    End Sub

    Public Sub ChangeCurrentDp() Implements IDpDependent.ChangeCurrentDp
        Call PostInitialize()
    End Sub

    ''' <summary>
    ''' The role name and captions identify this form's permissions.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("CDSLRemissierMasterRole", "CDSL Remissier Master", "CDSL Remissier Master", Me)
    End Function
#End Region
End Class
