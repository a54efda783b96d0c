' Maintains category master records, each keyed by category code, subcategory code and scheme code
' and held per firm, read from tblcategorymaster over a database link. The menu bar drives the
' form through the IZensatroOperation members, which forward to the matching On* routines;
' DisplayRecord fills the text boxes and firm grid from the navigation list moDataTable. Add,
' update and delete all go through one stored procedure in CallProcedure, whose action follows the
' shared mode field mCucat, and success is signalled by a return string starting with "99". The
' constructor must run InitializeComponent before OnInitialise, because setup touches the designer
' controls and loads the navigation list.
Option Compare Text
Option Explicit On

Imports DevExpress.Utils
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils

''' <summary>
''' Also reports its add, edit and delete permission names through IOperationRole so callers can
''' check rights for this screen.
''' </summary>
Public Class FrmLDCategoryMaster
    Implements IZensatroOperation, IOperationRole

    'Form Initialisation
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent because OnInitialise reads controls such as
        ' LayCtrlSubGroup, grVwFirmDetails and chkCboEditFirmNo that only exist once the designer
        ' code has run.
        OnInitialise()
    End Sub

    'Form Initialisation for  from Management Tree
    Public Overloads Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional pFirmNo As String = Nothing)
        ' An empty navigation list means there is nothing to show, and it also keeps Rows(Lnstr)
        ' below from failing.
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim lsSql = GetDisplayQuery()

        If moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled so a code containing an apostrophe stays inside the SQL
            ' string literal.
            lsSql &= "  where  ccategorycode = '" & moDataTable.Rows(Lnstr)("CategoryCode").ToString.Replace("'", "''") & "' and " &
                    "  csubcategorycode = '" & moDataTable.Rows(Lnstr)("SubCategoryCode").ToString.Replace("'", "''") & "' and " &
                    "  cscheme = '" & moDataTable.Rows(Lnstr)("SchemeCode").ToString.Replace("'", "''") & "'"
        End If

        Dim loDt As DataTable = GetDataTable(lsSql)
        ' With no matching rows the controls keep whatever they showed before.
        If loDt.Rows.Count = 0 Then
            Exit Sub
        End If

        Try
            ' Clears before filling so values from the previously shown record do not linger in
            ' fields this record leaves blank.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            ' Example: rows come back for firms 01, 02 and 03 and pFirmNo is "02", so maxpos
            ' becomes 1; with pFirmNo Nothing or unmatched it stays 0.
            Dim maxpos As Integer = 0
            If pFirmNo IsNot Nothing Then
                Dim listindex As List(Of Object) = loDt.Rows.Cast(Of Object)() _
                                        .Where(Function(dtrow) dtrow.item("FirmNumber") = pFirmNo) _
                                        .Select(Function(dtrow) dtrow) _
                                        .ToList
                If listindex.Count > 0 Then
                    maxpos = loDt.Rows.IndexOf(listindex.Item(0))
                End If
            End If
            ctxtCategoryCode.Text = CheckForNull(Of String)(loDt.Rows(maxpos)("CategoryCode"))
            ctxtSubCategoryCode.Text = CheckForNull(Of String)(loDt.Rows(maxpos)("SubCategoryCode"))
            ctxtSchemeCode.Text = CheckForNull(Of String)(loDt.Rows(maxpos)("SchemeCode"))
            ctxtDescp.Text = CheckForNull(Of String)(loDt.Rows(maxpos)("CategoryDesc"))

            ' Only the chosen row's firm number, trimmed, is passed here.
            Call FillAndSetFirmDetails(loDt.Rows(maxpos)("FirmNumber").ToString.Trim)

            ' Gets every row returned for the key, not just the chosen one, so all firms holding
            ' this category are available to the grid.
            SetSelect(loDt, grVwFirmDetails)

            If pFirmNo IsNot Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If


            ' Focuses the matching row in the all-data grid and sets the navigator to Lnstr, so
            ' the next and previous moves continue from this record.
            FocusProperRow_GrvAlldata("CategoryCode", ctxtCategoryCode.Text, pFirmNo, "SubCategoryCode", ctxtSubCategoryCode.Text)
            mnuBarAutomate.DNFillDisplay.Position = Lnstr

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs on success or error, so the lookup table is always released.
            loDt.Dispose()
            loDt = Nothing
        End Try


    End Sub

#Region " Form Common Procedures - Related Form only"

    ''' <summary>
    ''' The parent menu item is set first, then controls are wired, and the navigation list is
    ''' loaded last.
    ''' </summary>
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuLdCategoryMaster
        OnInitialiseChild()
        FillDNFillDisplay()
    End Sub

    Private Sub OnInitialiseChild()
        AssignForEventHandler()

        LayCtrlSubGroup.StyleController = StyleController

        SetGridFeatures(grVwFirmDetails)
        ControlInfo.AssignControlInfo(Of LDCategoryMaster)(Me)
    End Sub

    Private Sub AssignForEventHandler()
        ' Points the shared fields at this form's controls, so code that works through TxtCode,
        ' TxtName and RepChkEdit acts on the category code, the description and the select check
        ' editor.
        TxtCode = ctxtCategoryCode
        TxtName = ctxtDescp

        RepChkEdit = RepChkSelect
    End Sub

    Private Sub OnLoad_Category()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        ' The firm grid starts read-only; only OnEdit makes it editable.
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim al As New ArrayList
        With al
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" + Firms)
            .Add("iccategorycode¥I¥C¥" + ctxtCategoryCode.Text)
            .Add("icsubcategorycode¥I¥C¥" + ctxtSubCategoryCode.Text)
            .Add("icscheme¥I¥C¥" + ctxtSchemeCode.Text)
            .Add("iccategorydescription¥I¥C¥" + ctxtDescp.Text.Trim)
            .Add("infinancialyear¥I¥C¥" + gcFinancialYear.Trim.Substring(0, 4))
            ' The mode code is passed as a parameter, so one procedure call serves every operation
            ' and the mode set before the call decides what it does.
            .Add("icuact¥I¥C¥" + mCucat)
        End With

        Dim lsReturn = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_LdCategoryMast", al, gcUserId, gcUserPass, gcDataString(0), 1L)
        Dim larr() As String = Split(lsReturn, "~")
        ' On a "99" reply, the text after the first "~" becomes the success message. Any other
        ' reply is shown whole as the error, and the method returns False.
        If lsReturn.Substring(0, 2) <> "99" Then
            ZensatroShowMessage(lsReturn, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            lcReturnMsg = larr(1).Trim
            Return True
        End If

    End Function

    ''' <summary>
    ''' lcTxt is late-bound, so any control with a Text property works. A blank or whitespace-only
    ''' value shows the message as a tooltip on that control and fails.
    ''' </summary>
    Private Function ValidateOnSave_Common(lcTxt As Object, lcMsg As String) As Boolean
        If lcTxt.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(lcTxt, lcMsg, SystemIcons.Exclamation.ToBitmap, CType(8, ToolTipLocation), True)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Stops at the first failure, checking the firm selection and the fields in screen order; the
    ''' database duplicate check runs only after all fields are filled.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Firm To Save.") Then Return False
        If Not ValidateOnSave_Common(ctxtCategoryCode, "Category Code cannot be blank. ") Then Return False
        If Not ValidateOnSave_Common(ctxtSubCategoryCode, "SubCategory Code cannot be blank.") Then Return False
        If Not ValidateOnSave_Common(ctxtSchemeCode, "Scheme Code cannot be blank.") Then Return False
        If Not ValidateOnSave_Common(ctxtDescp, "Category Description Code cannot be blank.") Then Return False
        If Not CheckCodeExist_Category() Then Return False
        Return True
    End Function

    ''' <summary>
    ''' In update mode the key already exists, so the duplicate check is skipped. Otherwise any row
    ''' with the same key in any selected firm blocks the save.
    ''' </summary>
    Private Function CheckCodeExist_Category() As Boolean
        'Check Code for add only
        If mCucat = "U" Then Return True

        Dim lsSql = " select count(*)    from tblcategorymaster@cmldlink " +
                    " where ccategorycode = '" + ctxtCategoryCode.Text.Replace("'", "''") + "'" +
                    "    and csubcategorycode = '" + ctxtSubCategoryCode.Text.Replace("'", "''") + "'" +
                    "    and cscheme = '" + ctxtSchemeCode.Text.Replace("'", "''") + "'" +
                    "    and cfirmnumber in " + " ('" + GetFirmNumber("','") + "') "

        Dim loDt As DataTable = GetDataTable(lsSql)
        If loDt IsNot Nothing And loDt.Rows.Count > 0 Then
            If loDt.Rows(0)(0) > 0 Then
                moCcmTooltip.ShowToolTip(ctxtCategoryCode, " CategoryCode, SubCategory Code & Schemecode already exits.", SystemIcons.Exclamation.ToBitmap, CType(8, ToolTipLocation), True)
                Return False
            End If
        End If
        Return True
    End Function

#End Region

#Region "Form overrides - Related Form only"

    ''' <summary>
    ''' Returns the same text whatever lnQuerySeq is, and has no where or order by, so callers
    ''' append their own. The double-quoted aliases keep the mixed-case column names that the
    ''' DataRow lookups use.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return " select cfirmnumber                 as ""FirmNumber""," +
               "        ccategorycode              as ""CategoryCode""," +
               "        csubcategorycode           as ""SubCategoryCode""," +
               "        cscheme                    as ""SchemeCode""," +
               "        trim(ccategorydescription) as ""CategoryDesc""  from tblcategorymaster@cmldlink "
    End Function

    Public Overrides Function GetOrderBy() As String
        Return " order by CCATEGORYCODE  "
    End Function

    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)

        ' Takes the key and firm from the focused row of the all-data grid and builds a filter
        ' expression with quotes doubled before handing it to FindIndex.
        Dim dRow = grVWAllData.GetFocusedDataRow
        Dim lsCatCode As String = dRow("CategoryCode").ToString
        Dim lsSubCatCode As String = dRow("SubCategoryCode").ToString
        Dim lsSchemeCode As String = dRow("SchemeCode").ToString
        Dim lsFirmNo As String = dRow("FirmNumber").ToString

        Dim lsWhereCon As String = String.Format("CategoryCode ='{0}' AND SubCategoryCode ='{1}' AND SchemeCode ='{2}'", lsCatCode.Replace("'", "''"), lsSubCatCode.Replace("'", "''"), lsSchemeCode.Replace("'", "''"))
        FindIndex(lsWhereCon, lsFirmNo, True, True)
    End Sub

    Public Overrides Sub FillDNFillDisplay()
        ' Grouping gives one navigation entry per key even when several firms share it; the firm
        ' choice is made later in DisplayRecord.
        Dim psDNSql As String = " select CCATEGORYCODE    as ""CategoryCode""," +
                                "         CSUBCATEGORYCODE as ""SubCategoryCode""," +
                                "         CSCHEME          as ""SchemeCode""  from tblcategorymaster@cmldlink " +
                                " group by CCATEGORYCODE,CSUBCATEGORYCODE,CSCHEME " +
                                GetOrderBy()

        Dim strDispFilter() As String = {"CategoryCode", "SubCategoryCode", "SchemeCode"}
        FillDNFillDisplay(psDNSql, strDispFilter, chkCboEditFirmNo)

    End Sub

#End Region

#Region " Form Events"

    Private Sub frmLDBankMaster_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub

    Private Sub frmLdBankmaster_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The Try with an empty Finally does not catch anything, so errors from OnLoad_Category
        ' still reach the caller.
        Me.TopMost = True

        Try
            OnLoad_Category()
        Finally
        End Try
    End Sub

    Private Sub grVwFirmDetailss_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are not data rows, such as group rows, and are ignored.
        If e.RowHandle < 0 Then
            Exit Sub
        End If

        ' Unselected firms, and any click while adding or updating, leave the display alone;
        ' otherwise the click jumps to that firm's copy of the current key.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then
            Exit Sub
        ElseIf mCucat = "I" Or mCucat = "U" Then
            Exit Sub
        Else
            Dim lcFirmNumber As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
            Dim lcCategoryCode As String = ctxtCategoryCode.Text
            Dim lscSubCategoryCode As String = ctxtSubCategoryCode.Text
            Dim lcSchemeCode As String = ctxtSchemeCode.Text

            Dim lsWhereCon As String = String.Format("CategoryCode ='{0}' AND SubCategoryCode ='{1}' AND SchemeCode ='{2}'", lcCategoryCode.Replace("'", "''"), lscSubCategoryCode.Replace("'", "''"), lcSchemeCode.Replace("'", "''"))
            FindIndex(lsWhereCon, lcFirmNumber, False, True)


        End If
    End Sub

#End Region

#Region "Add/Edit Buttons Operation - Related Form Specific"


    ''' <summary>
    ''' msgBoxResult is read, not set, here. Yes validates and saves, then resets the form; No
    ''' resets without saving; Cancel leaves the form as it is so editing can continue.
    ''' </summary>
    Private Sub OnSave()
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not ValidateOnSave() Then Exit Sub
            Dim lsMsg As String = String.Empty
            If Not CallProcedure(lsMsg) Then Exit Sub
            ZensatroShowMessage(lsMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            'Do not perform operation
        End If
    End Sub

    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtCategoryCode.Enabled = True
        ' The old firm grid data is dropped and the firm picker enabled, so firms are chosen
        ' afresh for the new record.
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub OnDelete()
        Dim lsMsg As String = String.Empty
        ' If CallProcedure fails it has already shown the error and lsMsg stays empty, so the
        ' message below appears only on success.
        If CallProcedure(lsMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If

        If Not lsMsg.Equals(String.Empty) Then ZensatroShowMessage(lsMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
    End Sub

    Private Sub OnEdit()
        ' The three key fields identify the record and are locked; only the description and the
        ' firm grid selections can change.
        ctxtCategoryCode.Enabled = False
        ctxtSubCategoryCode.Enabled = False
        ctxtSchemeCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtDescp.Focus()
    End Sub

    Private Sub OnBrowse()
        Dim loFrmBrowse As FrmCommonBrowse
        Dim lcViewString() As String

        Dim psBrowSql = GetDisplayQuery() + GetOrderBy()
        loFrmBrowse = New FrmCommonBrowse
        With loFrmBrowse
            .pcBrowFormCap = "Browse : " + Me.Text
            .pcColWidth = "100,100,100,100,200"
            .pcBrowQuery = psBrowSql
            .pcBrowseInputString = "FirmNumber,CategoryCode,SubCategoryCode,SchemeCode,CategoryDesc"
            .mbmultivalue = True
            .ShowDialog(Me)

            ' A Nothing return means the dialog closed without a choice.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With

        ' The first comma-separated value is used as the firm number, matching FirmNumber being
        ' the first browse column.
        lcViewString = Split(loFrmBrowse.pcBrowRetString, ",")
        If lcViewString.Count > 0 Then
            Dim lcFirmNumber As Object = loFrmBrowse.grvwBrowse.GetRowCellValue(loFrmBrowse.grvwBrowse.FocusedRowHandle, "FirmNumber")
            Dim lcCode = loFrmBrowse.grvwBrowse.GetRowCellValue(loFrmBrowse.grvwBrowse.FocusedRowHandle, "CategoryCode")
            Dim lcSubCategoryCode As Object = loFrmBrowse.grvwBrowse.GetRowCellValue(loFrmBrowse.grvwBrowse.FocusedRowHandle, "SubCategoryCode")
            Dim lcSchemeCode As Object = loFrmBrowse.grvwBrowse.GetRowCellValue(loFrmBrowse.grvwBrowse.FocusedRowHandle, "SchemeCode")

            Dim lsWhereCon As String = String.Format("CategoryCode ='{0}' and SubCategoryCode ='{1}' and SchemeCode ='{2}'", lcCode, lcSubCategoryCode, lcSchemeCode)
            FindIndex(lsWhereCon, lcViewString(0), True, False)

        End If
    End Sub

    Private Sub OnFind()
        Dim lcFindarr As String()
        Dim psSearchSql = GetDisplayQuery(3)
        Dim loFormFind As New frmCommonSearch()
        With loFormFind
            .pcSearchFormCap = "Find : " + Me.Text
            .pcColWidth = "100,100,100,100,200"
            .Height = 348
            .SearchSQL = psSearchSql
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "LD-FirmNumber§FIRMNUMBER¥" +
                                "LD-CategoryCode§ccategorycode¥" +
                                "LD-Sub CategoryCode§csubcategorycode¥" +
                                "LD-Scheme Code§cscheme "
            .ShowDialog(Me)
        End With

        ' The result is split on ¥ into firm, category, subcategory and scheme in that order, so
        ' indexes 0 to 3 are read and at least four parts are needed.
        lcFindarr = Split(loFormFind.pcSearchRetString, "¥")

        If lcFindarr.Count > 1 Then
            Dim lcCode = lcFindarr(1)
            Dim lcSubCategoryCode = lcFindarr(2)
            Dim lcSchemeCode = lcFindarr(3)

            Dim lsFindString As String = String.Format("CategoryCode ='{0}' and SubCategoryCode ='{1}' and SchemeCode ='{2}'", lcCode, lcSubCategoryCode, lcSchemeCode)
            FindIndex(lsFindString, lcFindarr(0), True, False)

        End If

    End Sub

#End Region

#Region "Implemented Interface Functions/Procedures"

    Private Sub IZensatroOperation_frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Private Sub IZensatroOperation_frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Private Sub IZensatroOperation_frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Private Sub IZensatroOperation_frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Private Sub IZensatroOperation_frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Private Sub IZensatroOperation_frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    Private Sub IZensatroOperation_frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit

    End Sub

#End Region

#Region "Implemented Interface Functions/Procedures - IOperationRole"

    ''' <summary>
    ''' Names the add, edit and delete permissions for this screen and ties them to this form
    ''' instance.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("LDCategoryMasterAdd",
                           "LDCategoryMasterEdit",
                           "LDCategoryMasterDel",
                           Me)
    End Function

#End Region

End Class
