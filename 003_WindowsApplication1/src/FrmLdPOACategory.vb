' Maintains POA category master records (code, name and maximum benefit) for one or more firms,
' driven by the menu bar's add, edit, save, find, browse and delete operations. The constructor
' maps the form's controls onto base-class fields, sets the code-existence lookup and fills the
' navigation list. DisplayRecord then loads every row of the selected category and fills the
' fields from one firm's row. When gcWorksOn is "Y", query text from clsLdmasterdetails is
' decrypted, extended, tagged with a random reference number and re-encrypted before it runs.
' Option Compare Text makes the = and <> string comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports ccm.A
Public Class FrmLdPOACategory
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole
    ''' <summary>
    ''' One query builder serves display, navigation, find and browse; selector 1 gives the category
    ''' detail query and selector 2 the navigation list query.
    ''' </summary>
    Dim clsLdmaster As New clsLdmasterdetails

    Public Sub New()
        InitializeComponent()
        ' InitializeObjects must follow InitializeComponent because it assigns designer controls
        ' to base fields and fills the navigation list.
        InitializeObjects()
    End Sub

    ''' <summary>
    ''' Lnstr indexes moDataTable, whose CATEGORY_CODE picks the category; pFirmNo picks which
    ''' firm's row fills the fields, e.g. a category with rows for firms 01 and 02 and pFirmNo "02"
    ''' gives lnSeq 1, while no match or no pFirmNo gives row 0.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = 0, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim lcQuery As String = GetDisplayQuery()
        Dim rsTmp As DataTable
        If CommonAppFunctions.gcWorksOn = "Y" Then
            ' In encrypted mode only the text before the first '|' is kept as SQL, so the WHERE
            ' clause can be appended to it.
            lcQuery = CommonCryptoEngine.DecryptSql(lcQuery, "<SQL_DECRYPT_KEY>")
            Dim sPart() As String = Split(lcQuery, "|")
            lcQuery = sPart(0)
        End If
        If moDataTable.Rows.Count > 0 Then
            ' Single quotes are doubled, so a code O'K becomes 'O''K' inside the literal.
            lcQuery = lcQuery & vbCrLf & "WHERE CATEGORY_CODE='" & moDataTable.Rows(Lnstr)("CATEGORY_CODE").ToString().Replace("'", "''") & "' "
        End If
        If CommonAppFunctions.gcWorksOn = "Y" Then
            ' A new Rnd() value in [0,1) is appended after '|' and kept in gcRefNo, restoring the
            ' suffix form that was stripped above before the text is encrypted again.
            CommonAppFunctions.gcRefNo = Rnd()
            lcQuery = lcQuery & "|" & CommonAppFunctions.gcRefNo

            Logger.WriteLog(LogCategory.Info, " Displayrecord >> " & lcQuery)

            lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "<SQL_ENCRYPT_KEY>")

            Logger.WriteLog(LogCategory.Info, " Display Query >> " & lcQuery)

        End If
        ' The gcWorksOn flag goes along so GetRecordSet knows whether lcQuery is encrypted.
        rsTmp = GetRecordSet(lcQuery, CommonAppFunctions.gcWorksOn)
        ' Clearing happens only inside the Try, so an empty result leaves the currently shown
        ' record untouched.
        If rsTmp.Rows.Count = 0 Then
            Exit Sub
        End If
        Try
            ' Controls and the firm checklist are cleared first so no value from the previous
            ' category survives.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)
            Dim lnSeq As Integer = 0
            Dim lcFoundRows As List(Of Object)
            If Not pFirmNo Is Nothing Then
                ' Rows are compared late-bound; under Option Compare Text the FIRM_NO match
                ' ignores case, and lnSeq stays 0 when nothing matches.
                lcFoundRows = rsTmp.Rows.Cast(Of Object)().Where(Function(di) di.Item("FIRM_NO") = pFirmNo).Select(Function(di) di).ToList()
                If lcFoundRows.Count > 0 Then
                    lnSeq = rsTmp.Rows.IndexOf(lcFoundRows(0))
                End If
            End If
            ctxtCategoryCode.Text = InvariantToString(Of String)(rsTmp.Rows(lnSeq)("CATEGORY_CODE"))
            ctxtCategoryName.Text = InvariantToString(Of String)(rsTmp.Rows(lnSeq)("CATEGORY_NAME"))
            dtxtMaxPoaBenefit.Text = InvariantToString(Of String)(rsTmp.Rows(lnSeq)("MAX_BENEFIT"))
            FillAndSetFirmDetails(rsTmp.Rows(lnSeq)("FIRM_NO").ToString.Trim)
            ' SetSelect receives the whole result set, while the text fields above come only from
            ' row lnSeq.
            SetSelect(rsTmp, grVwFirmDetails)
            If Not pFirmNo Is Nothing Then
                FocusProperRow(pFirmNo, grVwFirmDetails)
            End If
            FocusProperRow_GrvAlldata("CATEGORY_CODE", ctxtCategoryCode.Text, pFirmNo, Nothing, Nothing)
            ' The navigator position is set last; an exception earlier leaves it unchanged and is
            ' reported through LD_MsgBox.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            LD_MsgBox(ex, Me)
        Finally
            ' The recordset is disposed whether or not filling succeeded.
            rsTmp.Dispose()
            rsTmp = Nothing
        End Try
    End Sub

    Private Sub FrmLdPOACategory_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
    End Sub
    'Sub for inisitializing form objects 
    Private Sub InitializeObjects()
        ' Links the menu bar to this form's entry in the group authorisation menu of the main MDI
        ' form.
        mnuBarAutomate.mnuParentFrm = My.Forms.MDIPrimeHRM.PUserAutho.GroupAutho.mnuLdPoaCategoryMaster

        'form level object initialization
        InitializeFormObjects()

        FillDNFillDisplay()

    End Sub
    'Sub for initializing form level Object
    Private Sub InitializeFormObjects()
        ' Must run before the code checks, since CheckAllEntry's CheckCodeExist relies on TxtCode
        ' and moCodeExistStruct being set here.
        InitCommonControls()
        InitConstControls()
        'Form Object initialization
        LayCtrlSubGroup.StyleController = StyleController
        LD_InitializeGridView(grVwFirmDetails)
        FillFirmDetails(Nothing, Nothing)
        SetUserAutho(Of LDPoaCategoryMaster)(Me)
    End Sub
    'Sub for Initializing Common Control 
    Private Sub InitCommonControls()
        TxtCode = ctxtCategoryCode
        TxtName = ctxtCategoryName
        RepChkEdit = RepChkSelect
    End Sub
    'Sub for Initializing Code exist Const
    Private Sub InitConstControls()
        ' CheckCodeExist looks up CATEGORY_CODE in ld_poa_category, with NameShown used as the
        ' label text.
        moCodeExistStruct.CodeColumnName = "CATEGORY_CODE"
        moCodeExistStruct.TableName = "ld_poa_category"
        moCodeExistStruct.NameShown = "Category "

    End Sub
    Private Sub SetOtherProperty()
        mnuBarAutomate.moFormLayCtrl = LayCtrlSubGroup
        ' The firm grid starts read-only and only frmEdit makes it editable.
        grVwFirmDetails.OptionsBehavior.Editable = False
    End Sub

    Private Sub FrmLdPOACategory_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetOtherProperty()
    End Sub
    ''' <summary>
    ''' Builds a positional parameter list (status, firms, then each field prefixed by crcomma, then
    ''' mCucat) shared by save and delete; which operation runs depends on gcStatus, not on anything
    ''' here. Success is judged by the result's first two characters matching msgSuccess, and only
    ''' then is the trimmed second crSLAsh part returned through pcinsertedvalue.
    ''' </summary>
    Private Function GetRowData(ByRef pcinsertedvalue As String) As Boolean
        Dim sqlPara As New ArrayList
        Dim oRetObject As Object
        With sqlPara
            .Add(gcStatus)
            ' Concatenating with "" turns Firms into a string, so Nothing becomes an empty string.
            .Add("" & Firms)
            .Add(CommonStringConst.crcomma & ctxtCategoryCode.Text)
            .Add(CommonStringConst.crcomma & ctxtCategoryName.Text)
            .Add(CommonStringConst.crcomma & dtxtMaxPoaBenefit.Text)
            .Add(CommonStringConst.crcomma & mCucat)
        End With
        oRetObject = SaveMultiFirmData("LD_POA_CATEGORY", sqlPara, CommonAppFunctions.gcUserCode, CommonAppFunctions.gcMachineName, CommonAppFunctions.gaFinYear(0), 1L)
        Dim arrvalues() As String = Split(oRetObject, CommonStringConst.crSLAsh)
        If oRetObject.Substring(0, 2) <> msgSuccess Then
            LD_MsgBox(oRetObject, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        Else
            pcinsertedvalue = arrvalues(1).Trim()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Only checks that the late-bound control's Text is non-empty; on empty it shows an
    ''' exclamation tooltip with the caption above that control.
    ''' </summary>
    Private Function CheckFirmExist(ByVal lcfrmname As Object, ByVal lcFrmLblCaption As String) As Boolean
        If lcfrmname.Text.ToString().Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(lcfrmname, lcFrmLblCaption, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.TopCenter, True)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Checks run in order and stop at the first failure, so only one tooltip shows, and the
    ''' duplicate-code check runs only once the code is non-empty.
    ''' </summary>
    Private Function CheckAllEntry() As Boolean
        If CheckFirmExist(chkCboEditFirmNo, "Firms") = False Then
            Return False
        End If

        If CheckFirmExist(ctxtCategoryCode, "Category Code") = False Then
            Return False
        End If

        If CheckCodeExist(Nothing) = False Then
            Return False
        End If

        If CheckFirmExist(ctxtCategoryName, "Category Name") = False Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' lnQuerySeq is ignored; the detail query (selector 1) is always returned.
    ''' </summary>
    Public Overrides Function GetDisplayQuery(Optional ByVal lnQuerySeq As Int32 = 2) As String
        Dim lcQuery As String
        lcQuery = clsLdmaster.getLdPOACategory(gnAddQryParaOpr, 1, "", "", CommonAppFunctions.gcWorksOn)
        Return lcQuery
    End Function
    Public Overrides Function GetOrderBy() As String
        Return " ORDER BY CATEGORY_CODE"
    End Function
    ''' <summary>
    ''' Jumps to the focused all-data row's category and firm; FindIndex gets True,True here,
    ''' False,True from the firm grid and True,False from find and browse.
    ''' </summary>
    Public Overrides Sub FocusRowChanged(e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        Dim dataRow As DataRow

        ' Get the selected database row (DataRow).
        dataRow = grVWAllData.GetFocusedDataRow()

        Dim lcGrvText As String = dataRow("CATEGORY_CODE").ToString()
        Dim lcGrvtext1 As String = dataRow("FIRM_NO").ToString
        Dim lcGridFilter As String = String.Format("CATEGORY_CODE='{0}'", lcGrvText.Replace("'", "''"))
        FindIndex(lcGridFilter, lcGrvtext1, True, True)
    End Sub

    ''' <summary>
    ''' Navigation is keyed on CATEGORY_CODE and tied to the firm checklist.
    ''' </summary>
    Public Overrides Sub FillDNFillDisplay()
        Dim lcQuery As String = clsLdmaster.getLdPOACategory(gnAddQryParaOpr, 2, "", "", CommonAppFunctions.gcWorksOn)
        FillDNFillDisplay(lcQuery, {"CATEGORY_CODE"}, chkCboEditFirmNo, CommonAppFunctions.gcWorksOn)
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        ' Negative handles are group or header rows with no firm to navigate to.
        If e.RowHandle < 0 Then
            Exit Sub
        End If
        ' Object.Equals is not affected by Option Compare Text, so only an exact "N" counts as
        ' unchecked.
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "EXIST_FLAG").Equals("N") Then           'If Unchecked
            Exit Sub
        End If
        ' In either benefit mode a firm row click does not navigate.
        If mCucat = PoaBenefit Or mCucat = PoaBenefitBook Then
            Exit Sub
        End If
        Dim lcGrvtext1 As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FIRM_NO")
        Dim lcGrvText As String = ctxtCategoryCode.Text
        Dim lcGridFilter As String = String.Format("CATEGORY_CODE='{0}'", lcGrvText.Replace("'", "''"))
        FindIndex(lcGridFilter, lcGrvtext1, False, True)
    End Sub
    Private Sub IZensatroOperation_frmSave() Implements IZensatroOperation.frmSave
        ' Yes validates and saves, No drops the changes through CommonAfterOperation, and Cancel
        ' does nothing so entered values remain.
        If mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Yes Then            'If msgBox yes
            If CheckAllEntry() = False Then
                Exit Sub
            End If

            Dim lcinsertvalue As String = String.Empty
            ' On failure GetRowData has already shown the returned message.
            If GetRowData(lcinsertvalue) = False Then
                Exit Sub
            End If
            LD_MsgBox(lcinsertvalue, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = Windows.Forms.DialogResult.Cancel Then

        End If
    End Sub

    Private Sub IZensatroOperation_frmInsert() Implements IZensatroOperation.frmAdd
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtCategoryCode.Enabled = True
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        ' Firms are selected first, matching CheckAllEntry, which checks the firm list before
        ' anything else.
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub IZensatroOperation_frmFind() Implements IZensatroOperation.frmFind
        Dim sqlSt As String = clsLdmaster.getLdPOACategory(gnAddQryParaOpr, 1, "", "", CommonAppFunctions.gcWorksOn)
        If CommonAppFunctions.gcWorksOn = "Y" Then
            ' The search dialog receives only the plain SQL part, stripped the same way as in
            ' DisplayRecord.
            sqlSt = CommonCryptoEngine.DecryptSql(sqlSt, "<SQL_DECRYPT_KEY>")
            Dim sPart() As String = Split(sqlSt, "|")
            sqlSt = sPart(0)
        End If
        Dim lccommonbrow As New frmCommonSearch

        With lccommonbrow
            .pcSearchFormCap = gcFindCaption & Text
            .pcColWidth = gnBrowWidth
            .Height = 348
            .SearchSQL = sqlSt
            .OrderBy = GetOrderBy()
            .SearchFiledsList = "CATEGORY_CODE|CATEGORY_NAME|MAXIMUM_AMOUNT"
            .ShowDialog(Me)

        End With
        'Find pcSearchRetString in grid
        Dim sRetPart() As String = Split(lccommonbrow.pcSearchRetString, CommonStringConst.crDash)
        If sRetPart.Count > 1 Then
            Dim lcGrvText As String = sRetPart(1)
            Dim lcGridFilter As String = String.Format("CATEGORY_CODE='{0}'", lcGrvText.Replace("'", "''"))
            FindIndex(lcGridFilter, sRetPart(0), True, False)
        End If
    End Sub

    Private Sub IZensatroOperation_frmDelete() Implements IZensatroOperation.frmDelete
        Dim lcinsertvalue As String = String.Empty
        ' lcinsertvalue is set only when GetRowData succeeds, so the message below appears only
        ' after a successful delete.
        If GetRowData(lcinsertvalue) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcinsertvalue.Equals(String.Empty) Then
            LD_MsgBox(lcinsertvalue, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    Private Sub IZensatroOperation_frmBrowse() Implements IZensatroOperation.frmBrowse
        Dim sqlSt As String = clsLdmaster.getLdPOACategory(gnAddQryParaOpr, 1, "", "", CommonAppFunctions.gcWorksOn)
        Dim lccommonbrow As New FrmCommonBrowse
        With lccommonbrow
            .pcBrowFormCap = gcBrowseCaption & Text
            .pcColWidth = gnBrowWidth
            .pcBrowQuery = sqlSt
            .pcBrowseInputString = "SELECT COUNT(*) FROM " & tableName
            .mbmultivalue = True
            .ShowDialog(Me)
        End With
        If lccommonbrow.pcBrowRetString IsNot Nothing Then
            'Find pcBrowRetString in grid
            Dim sPart() As String = Split(lccommonbrow.pcBrowRetString, CommonStringConst.crNewrfLn)
            ' Split of a non-Nothing string always yields at least one element, so this passes
            ' whenever a return string exists.
            If sPart.Count > 0 Then
                Dim lcGrvText As Object = lccommonbrow.grvwBrowse.GetRowCellValue(lccommonbrow.grvwBrowse.FocusedRowHandle, "FIRM_NO")
                Dim lcGrvtext1 As Object = lccommonbrow.grvwBrowse.GetRowCellValue(lccommonbrow.grvwBrowse.FocusedRowHandle, "CATEGORY_CODE")
                Dim lcGridFilter As String = String.Format("CATEGORY_CODE='{0}'", Convert.ToString(lcGrvtext1).Replace("'", "''"))
                FindIndex(lcGridFilter, sPart(0), True, False)
            End If
        End If
    End Sub

    Private Sub IZensatroOperation_frmEdit() Implements IZensatroOperation.frmEdit
        ' The category code and firm selection are locked while editing, leaving only the name,
        ' maximum benefit and firm grid editable.
        ctxtCategoryCode.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtCategoryName.Focus()
    End Sub

#Region "LD Interface Methods which are include in common Interface method but currenly not in use "
    ''' <summary>
    ''' Empty handlers exist only to satisfy the interface.
    ''' </summary>
    Private Sub IZensatroOperation_frmExit() Implements IZensatroOperation.frmExit
    End Sub
    Private Sub IZensatroOperation_frmExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Private Sub IZensatroOperation_frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
#End Region

    Public Function GetOperationRole() As WindowsApplication1.CCMRole Implements ccm.IOperationRole.GetOperationRole
        ' Role descriptor: form name, caption, a comma-separated code list and this form instance.
        Return New CCMRole("FrmLdPOACategory", "POA category", "Ld900,LD901,LD902,LD903,LD904,LD905,LD906,LD907", Me)
    End Function
End Class
