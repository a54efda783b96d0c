' Maintains POA categories per firm (code, name and maximum POA benefit) stored in tblpoacategory
' over a database link, where one category code can exist for several firms. Toolbar actions
' arrive through the IZensatroOperation methods, which forward to the On* routines. Save and
' delete both go through CallProcedure, which sends the form fields and the mCucat action code to
' a stored procedure. Browse, Find, row clicks and focus changes all locate a record by calling
' FindIndex with a CategoryCode filter plus a firm number. DisplayRecord then loads every firm row
' for that code and shows one of them. Option Compare Text makes the string comparisons here
' case-insensitive, including the FirmNumber match and the mCucat checks.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Authentication

Public Class FrmLdPOACategory
    Implements IZensatroOperation, IOperationRole
    ''' <summary>
    ''' Lnstr is a row index into moDataTable (an omitted Integer defaults to 0). The query returns
    ''' one row per firm holding the category code, and row 0 is shown unless pFirmNo matches a
    ''' later row.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = Nothing, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lcsql = GetDisplayQuery()
        If moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled so the code stays inside the SQL literal, e.g. O'K becomes
            ' 'O''K'.
            lcsql = lcsql & "  where  ccategorycode = '" & moDataTable.Rows(Lnstr)("CategoryCode").ToString.Replace("'", "''") & "' "
        End If

        Dim loDt = GetDataTable(lcsql)

        If loDt.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            ' Controls and the firm checklist are cleared first so values from the previously
            ' shown record do not survive into this one.
            moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim recordPosition As Integer = 0

            'Code added to search for record of that particular firm since Category code is common for multiple firms
            If Not pFirmNo Is Nothing Then
                ' Only the first matching row is used; under Option Compare Text the match ignores
                ' case.
                Dim lodt1 = (From rw In loDt.Rows Where rw.item("FirmNumber") = pFirmNo Select rw).ToList
                If lodt1.Count > 0 Then
                    recordPosition = loDt.Rows.IndexOf(lodt1(0))
                End If
            End If


            ctxtCategoryCode.Text = CheckForNull(Of String)(loDt.Rows(recordPosition)("CategoryCode"))
            ctxtCategoryName.Text = CheckForNull(Of String)(loDt.Rows(recordPosition)("CategoryName"))
            dtxtMaxPoaBenefit.Text = CheckForNull(Of String)(loDt.Rows(recordPosition)("MaxPoaBenefit"))

            FillAndSetFirmDetails(loDt.Rows(recordPosition)("FirmNumber").ToString.Trim)
            ' SetSelect receives all rows for the code, not just the displayed one.
            Call SetSelect(loDt, grVwFirmDetails)

            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata("CategoryCode", ctxtCategoryCode.Text, pFirmNo, Nothing, Nothing)
            ' Moves the navigator to the same index that was used to read the code, keeping the
            ' two in step.
            DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' Runs even after CatchOperations has handled an exception, so the lookup table is
            ' always released.
            loDt.Dispose()
            loDt = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Called from the constructor after InitializeComponent; the navigator is filled last, after
    ''' the child setup has wired up the controls and the code-exists lookup.
    ''' </summary>
    Private Sub OnInitialise()
        mnuBarAutomate.mnuParentFrm = frmMenu.mnuLdPoaCategoryMaster
        OnInitialiseChild()
        FillDNFillDisplay()
    End Sub
    Private Sub OnInitialiseChild()
        AssignForEventHandler()
        AssignForCodeExists()
        LayCtrlSubGroup.StyleController = StyleController
        SetGridFeatures(grVwFirmDetails)
        FillFirmDetails(Nothing, Nothing)
        ControlInfo.AssignControlInfo(Of LDPoaCategoryMaster)(Me)
    End Sub
    Private Sub AssignForEventHandler()
        ' Hands the form's own controls to the shared fields so common handlers operate on them.
        TxtCode = ctxtCategoryCode
        TxtName = ctxtCategoryName
        RepChkEdit = RepChkSelect
    End Sub
    Private Sub AssignForCodeExists()
        'Assiging table name and column in moCodeExistStruct
        moCodeExistStruct.CodeColumnName = "CCATEGORYCODE "
        moCodeExistStruct.TableName = "tblpoacategory@CMLDLINK"
        moCodeExistStruct.NameShown = "Poa Category"
    End Sub
    Private Sub OnLoad_Category()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub
    ''' <summary>
    ''' Each parameter is written as name¥direction¥type¥value, with oresult as the only output. If
    ''' the reply does not start with "99", the whole reply is shown and False is returned.
    ''' Otherwise the text after the first "~" is returned through lcReturnMsg, e.g. "99~Saved"
    ''' yields "Saved".
    ''' </summary>
    Private Function CallProcedure(ByRef lcReturnMsg As String) As Boolean
        Dim laParam As New ArrayList
        With laParam
            .Add("oresult¥O¥C¥")
            .Add("icfirmnumber¥I¥C¥" & Firms)
            .Add("iccategorycode¥I¥C¥" & ctxtCategoryCode.Text)
            .Add("iccategoryname¥I¥C¥" & ctxtCategoryName.Text)
            .Add("inmaxpoabenefit¥I¥N¥" & dtxtMaxPoaBenefit.Text)
            .Add("icuact¥I¥C¥" & mCucat)
        End With
        Dim lcres = LD_ExecProcedure("ZENSATRO.sp_LdPoaCategory", laParam, gcUserId, gcUserPass, gcDataString(0), 1)
        Dim lcArrResult = Split(lcres, "~")
        If lcres.Substring(0, 2) <> "99" Then
            ZensatroShowMessage(lcres, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            lcReturnMsg = lcArrResult(1).Trim
            Return True
        End If
    End Function
    ''' <summary>
    ''' lcTxt is late-bound so any control with a Text property can be checked; the tooltip is
    ''' anchored to that control.
    ''' </summary>
    Private Function ValidateOnSave_Common(ByVal lcTxt As Object, ByVal lcMsg As String) As Boolean
        If lcTxt.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(lcTxt, lcMsg, SystemIcons.Exclamation.ToBitmap, CType(8, DevExpress.Utils.ToolTipLocation), True)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Checks run in a fixed order (firm, code, code existence, name) and stop at the first
    ''' failure, so only one tooltip appears at a time.
    ''' </summary>
    Private Function ValidateOnSave() As Boolean
        If Not ValidateOnSave_Common(chkCboEditFirmNo, "Select Firm To Save.") Then
            Return False
        End If
        If Not ValidateOnSave_Common(ctxtCategoryCode, "Category Code cannot be blank. ") Then
            Return False
        End If
        If Not CheckCodeExist(Nothing) Then
            Return False
        End If
        If Not ValidateOnSave_Common(ctxtCategoryName, "Category name cannot be blank.") Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' The result does not depend on lnQuerySeq. The quoted aliases keep the mixed-case column
    ''' names that DisplayRecord, FocusRowChanged and the browse grid read. No WHERE clause is
    ''' included, so callers can append their own.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Integer = 2) As String
        Return " select cfirmnumber   as ""FirmNumber"", " & _
               "       ccategorycode  as ""CategoryCode"", " & _
               "       trim(ccategoryname)  as ""CategoryName"", " & _
               "       nmaxpoabenefit as ""MaxPoaBenefit"" " & _
               " from tblpoacategory@cmldlink "
    End Function
    Public Overrides Function GetOrderBy() As String
        Return " order by CCATEGORYCODE  "
    End Function
    Public Overrides Sub FocusRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        ' This overriden function call inside FocusedRowChanged event
        Dim drFocusedItem As DataRow = grVWAllData.GetFocusedDataRow
        ' Both the code and the firm are passed on, because the code alone does not identify a row
        ' when several firms share it.
        Dim categoryCode As String = drFocusedItem.Item("CategoryCode").ToString
        Dim firmNumber As String = drFocusedItem.Item("FirmNumber").ToString
        Dim findexpression = String.Format("CategoryCode ='{0}'", categoryCode.Replace("'", "''"))
        FindIndex(findexpression, firmNumber, True, True)
    End Sub
    Public Overrides Sub FillDNFillDisplay()
        ' Grouping gives one navigator entry per category code, however many firms share that
        ' code.
        Dim lcsql = " select CCATEGORYCODE as ""CategoryCode""  from tblpoacategory@cmldlink  group by CCATEGORYCODE " + GetOrderBy()
        Dim strCol(0) As String
        strCol(0) = "CategoryCode"
        FillDNFillDisplay(lcsql, strCol, chkCboEditFirmNo)
    End Sub
#Region "FormEvents"
    Private Sub frmLDBankMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub
    Private Sub frmLdBankmaster_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        OnLoad_Category()
    End Sub
#End Region
    Private Sub grVwFirmDetailss_RowClick(sender As Object, e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are not data rows. Clicks on unselected firms, or any click while
        ' inserting or updating, are ignored so navigation cannot replace the record being edited.
        If e.RowHandle < 0 Then Return
        If Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "Select").Equals("0") Then Return
        If mCucat = "I" Or mCucat = "U" Then Return
        Dim lcVal = Me.grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNumber")
        Dim categoryCode As String = ctxtCategoryCode.Text
        Dim findexpression = String.Format("CategoryCode ='{0}'", categoryCode.Replace("'", "''"))
        FindIndex(findexpression, lcVal, False, True)
    End Sub
    ''' <summary>
    ''' msgBoxResult holds the menu bar's confirmation. Yes validates and saves, No discards through
    ''' CommonAfterOperation, and Cancel leaves the form as it is.
    ''' </summary>
    Private Sub OnSave()
        Dim lcReturnMesage As String
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            If Not ValidateOnSave() Then
                Exit Sub
            End If
            lcReturnMesage = String.Empty
            If Not CallProcedure(lcReturnMesage) Then
                Exit Sub
            End If
            ZensatroShowMessage(lcReturnMesage, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If
    End Sub
    ''' <summary>
    ''' Clearing the firm grid's data source and the firm checklist starts the new record with no
    ''' firms attached; the code field is unlocked for entry.
    ''' </summary>
    Private Sub OnAdd()
        moLdcommFunc.LD_EnableChange(Me, True)
        ctxtCategoryCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub
    ''' <summary>
    ''' No validation runs here. The message is shown only on success, because a failed call has
    ''' already shown its own reply and left lcReturnMesage empty.
    ''' </summary>
    Private Sub OnDelete()
        Dim lcReturnMesage As String = String.Empty
        If CallProcedure(lcReturnMesage) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcReturnMesage.Equals(String.Empty) Then
            ZensatroShowMessage(lcReturnMesage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub
    ''' <summary>
    ''' Category code and firm selection are locked because they identify the record; only the name,
    ''' benefit and firm grid stay editable.
    ''' </summary>
    Private Sub OnEdit()
        ctxtCategoryCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtCategoryName.Focus()
    End Sub
    Private Sub OnBrowse()
        Dim lcSql = GetDisplayQuery() + GetOrderBy()
        Using lcBrowsForm As New FrmCommonBrowse
        With lcBrowsForm
            .pcBrowFormCap = "Browse : " & Me.Text
            .pcColWidth = "100,100,100,100"
            .pcBrowQuery = lcSql
            .pcBrowseInputString = "FirmNumber,CategoryCode,CategoryName,MaxPoaBenefit"
            .mbmultivalue = True
            .ShowDialog(Me)
            ' Exiting inside Using still disposes the browse form.
            If lcBrowsForm.pcBrowRetString Is Nothing Then Exit Sub
        End With
        Dim strCol() As String
        ' The first comma-separated value is used as the firm number, matching FirmNumber's place
        ' as the first browse column.
        strCol = Split(lcBrowsForm.pcBrowRetString, ",")
        If strCol.Count > 0 Then
            Dim lcFirmNo = lcBrowsForm.grvwBrowse.GetRowCellValue(lcBrowsForm.grvwBrowse.FocusedRowHandle, "FirmNumber")
            Dim lcVal = lcBrowsForm.grvwBrowse.GetRowCellValue(lcBrowsForm.grvwBrowse.FocusedRowHandle, "CategoryCode")
            Dim findexpression = String.Format("CategoryCode ='{0}'", Convert.ToString(lcVal).Replace("'", "''"))
            FindIndex(findexpression, strCol(0), True, False)
        End If
        End Using
    End Sub
    Private Sub OnFind()
        Dim lcSql = GetDisplayQuery(lnQuerySeq:=3)
        Dim strcol() As String
        Using lcRowDetailId As New frmCommonSearch
        With lcRowDetailId
            .pcSearchFormCap = "Find : " & Me.Text
            .pcColWidth = "100,100,100,100"
            .Height = 348

            .SearchSQL = lcSql
            .OrderBy = GetOrderBy()
            ' Each entry pairs a display label with a column name using §, and entries are
            ' separated by ¥.
            .SearchFiledsList = "LD-FirmNumber§cfirmnumber¥LD-Category Code§ccategorycode¥LD-Category Name§ccategoryname¥LD-Max Poa Benefit§nmaxpoabenefit "
            .ShowDialog(Me)
        End With
        strcol = Split(lcRowDetailId.pcSearchRetString, "¥")
        ' The return string is split on ¥ into firm number then category code; at least two parts
        ' are needed before both can be used.
        If strcol.Count > 1 Then
            Dim lcVal = strcol(1)
            Dim findexpression = String.Format("CategoryCode ='{0}'", lcVal.Replace("'", "''"))
            FindIndex(findexpression, strcol(0), True, False)
        End If
        End Using
    End Sub
    Private Sub frmSave() Implements IZensatroOperation.frmSave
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
    ''' <summary>
    ''' Excel, Refresh and Exit are accepted from the toolbar but perform no action on this form.
    ''' </summary>
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Permission names checked for the add, edit and delete operations of this form.
        Return New CCMRole("LdPOACategoryAdd", "LdPOACategoryEdit",
                          "LdPOACategoryDel", Me)
    End Function
    Public Sub New()
        InitializeComponent()
        OnInitialise()
    End Sub
End Class
