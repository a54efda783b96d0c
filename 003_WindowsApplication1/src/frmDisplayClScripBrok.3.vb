' Drives a master-detail maintenance form in which the toolbar commands arrive through
' IZensatroOperation and are forwarded to private Add, Edit, Delete, Save, Find and Browse
' routines. Find and Browse fetch SQL from objclLdmasterdetails, open a common search or browse
' dialog, split its "||"-delimited result and pass a ClScripBrok criteria string to FindIndex.
' Save and Delete both persist through SaveOrUpdateDeatilMaster and then reset the form with
' CommonAfterOperation. A slab-grid event keeps each row's cas_from just above the previous row's
' cas_to. Option Compare Text makes string comparisons case-insensitive, so the "CLMAP" test in
' FindOperation matches any casing.
Option Compare Text

Imports CCMService.User
Imports DevExpress.XtraBars
Imports TORVEDOR
Imports DevExpress.Utils

Partial Public Class frmDisplayClScripBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Supplies the SQL text used by FindOperation and BrowseOperation.
    ''' </summary>
    Private objclLdmasterdetails As clsLdmasterdetails

    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit


#Region "Button Operations"
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        AddOperation()
    End Sub
    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        EditOperation()
    End Sub
    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteOperation()
    End Sub
    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseOperation()
    End Sub
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
        Try
            ' Exports the slab grid; any export failure goes to HandleError instead of propagating
            ' to the toolbar.
            ExportGridToExcel(grVwclscripbrokslab, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub
    Public Sub frmSave() Implements IZensatroOperation.frmSave
        SaveOperation()
    End Sub
    Public Sub frmFind() Implements IZensatroOperation.frmFind
        FindOperation()
    End Sub
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub
    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub
#End Region

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' The role carries three empty strings plus this form instance.
        Return New CCMRole("", "", "", Me)
    End Function


#Region "Save,Find,Non-Query,Delete and Browse Operation Function"

#Region "New Button Options"
    ''' <summary>
    ''' Puts the form in new-record state: the firm grid is emptied, the firm checklist is cleared
    ''' and enabled for a fresh selection, and the slab grid becomes editable.
    ''' </summary>
    Private Sub AddOperation()
        moLdcommFunc.LD_EnableChange(Me, True)
        CommonEnableControls(True, False, True, False, False, False, False)
        grconFirmDetails.DataSource = Nothing
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        RefreshFirmSelection(Nothing, Nothing, Nothing)
        grVwclscripbrokslab.OptionsBehavior.Editable = True
    End Sub
#End Region
#Region "Edit Button Options"
    Private Sub EditOperation()
        CommonEnableControls(False, False, False, False, False, False, False)
        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwclscripbrokslab.OptionsBehavior.Editable = True
        ' Firm selection stays locked while editing; only the two grids and the other fields
        ' change.
        chkCboEditFirmNo.Enabled = False
        ctxtDescription.Focus()
    End Sub
#End Region
#Region "Delete Button Options"
    Private Sub DeleteOperation()
        Dim pcCondition As String = String.Empty
        ' The message text is filled by SaveOrUpdateDeatilMaster and shown whenever it is
        ' non-empty, whether or not the call returned True.
        If SaveOrUpdateDeatilMaster(pcCondition) Then CommonAfterOperation(grVwFirmDetails)
        If Not pcCondition.Equals(String.Empty) Then
            Dim msgres As DialogResult = ShowLdMessage(pcCondition, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub
#End Region
#Region "Save SEction"
    Private Sub SaveOperation()
        ' msgBoxResult is not set here; Yes saves, No discards through CommonAfterOperation,
        ' Cancel leaves the form untouched in its current mode.
        If msgBoxResult = Windows.Forms.DialogResult.Yes Then
            ' Commits the slab grid's open cell editor so the value being typed is included in
            ' validation and saving.
            grVwclscripbrokslab.PostEditor()
            If Not Validate_Save() Then Exit Sub
            Dim pcMsg As String = String.Empty
            If SaveOrUpdateDeatilMaster(pcMsg) Then
                ' A non-empty message returned by the save replaces the default success text.
                ShowLdMessage(IIf(pcMsg.Equals(String.Empty), "Data saved successfully", pcMsg), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                CommonAfterOperation(grVwFirmDetails)
            End If
        ElseIf msgBoxResult = Windows.Forms.DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf msgBoxResult = Windows.Forms.DialogResult.Cancel Then
        End If
    End Sub
#End Region
#Region "Find Button Options"
    Private Sub FindOperation()

        Dim pcSql As String = objclLdmasterdetails.getClScripBrok(LD_Company, 1, "", "", CONS_APP_CHARGESLAB, "", "ClScripBrok.cod_entity_num")
        Dim frmCSearchfrmCSearch As New frmCommonSearch
        With frmCSearchfrmCSearch
            .pcSearchFormCap = "Trade Detail"
            .pcColWidth = "5000"
            .Height = 348
            .SearchSQL = pcSql
            ' With "CLMAP" the search dialog also lists the Scrip/Brok column.
            If CONS_APP_CHARGESLAB = "CLMAP" Then
                .SearchFiledsList = "EntryContract Code,Scrip/Brok,Tag/Lead,Description"
            Else
                .SearchFiledsList = "EntryContract Code,Tag/Lead,Description"
            End If
            .ShowDialog(Me)
        End With
        ' The result fields are used as position 0 for FindIndex, position 1 for cod_entity_num
        ' and position 3 for code_type.
        Dim facList() As String = Split(frmCSearchfrmCSearch.pcSearchRetString, "||")
        frmCSearchfrmCSearch.Dispose()
        ' A search closed without a pick splits into a single element, so no lookup is made.
        If facList.Count > 1 Then
            FindIndex(String.Format("<ClScripBrok.cod_entity_num>='{0}' and <ClScripBrok.code_type>='{1}'", facList(1), facList(3)), facList(0), True, False)
        End If
    End Sub
#End Region
#Region "Browse Button Options"
    Private Sub BrowseOperation()
        Dim frmBrow As New FrmCommonBrowse
        Dim pcSql As String = objclLdmasterdetails.getClScripBrok(LD_Company, 1, "", "", CONS_APP_CHARGESLAB, "", psBrow)
        With frmBrow
            .pcBrowFormCap = "Detail Master View"
            .pcColWidth = "5000"
            .pcBrowQuery = pcSql
            .pcBrowseInputString = ""
            .mbmultivalue = True
            .ShowDialog(Me)
            ' Nothing means the browse was dismissed; the dialog is disposed before leaving.
            If .pcBrowRetString Is Nothing Then
                .Dispose()
                Exit Sub
            End If
        End With
        Dim browList() As String = Split(frmBrow.pcBrowRetString, "||")
        If browList.Count > 0 Then
            ' The code type is read from the browse grid's focused row, so this must run before
            ' frmBrow.Dispose.
            Dim pcAccessCriterea As Object = "<ClScripBrok.cod_entity_num>='" & browList(1) & "' and <ClScripBrok.code_type>='" & frmBrow.grvwBrowse.GetRowCellValue(frmBrow.grvwBrowse.FocusedRowHandle, frmBrow.grvwBrowse.Columns("Code Type")) & "'"
            FindIndex(pcAccessCriterea, browList(0), True, False)
        End If
        frmBrow.Dispose()
    End Sub
#End Region


    Private Sub frmDisplayClScripBrok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            formLoadEvents()
        Finally
        End Try
    End Sub
    Private Sub frmDisplayClScripBrok_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Shared key handling runs first; F1 then opens the common help topic.
        CommonFormKeyDown(e)
        If e.KeyCode = Keys.F1 Then Help.ShowHelp(Me, Application.StartupPath + CONS_LDCCMCOMMONHELPFILE, HelpNavigator.TopicId, CONS_LDCCMCOMMONHELPFILETOPICID)
    End Sub
    Private Sub chkCboEditFirmNo_Leave(sender As Object, e As EventArgs)
        CheckComboEditBoxClose()
    End Sub
    Private Sub chkCboEditFirmNo_CloseUp(sender As System.Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs)
        Dim tmpCom As Boolean
        ' The results of both calls are ignored; after the list closes, the firm grid is reloaded
        ' and focus moves to the client code.
        tmpCom = CheckComboEditBoxClose()
        tmpCom = grconFirmdataload()
        ctxtClientCode.Focus()
    End Sub

    Private Sub chkCboEditFirmNo_EditValueChanged(sender As Object, e As EventArgs)
        Dim tmpCom As Boolean
        ' Reloads the firm grid on every change to the checked firms.
        tmpCom = grconFirmdataload()
    End Sub
#Region "Data Grid events Define"
    Private Sub ExtendGrPay_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F1 Then
            ' GrfHelpTag is read late-bound from the sender; help opens only when it compares
            ' equal to True.
            Dim result As Object = sender.GrfHelpTag
            If result = True Then
                Help.ShowHelp(Me, Application.StartupPath + CONS_LDCCMCOMMONHELPFILE, HelpNavigator.TopicId, CONS_LDCCMCOMMONHELPFILETOPICID)
            ElseIf result = True Then
                Help.ShowHelp(Me, Application.StartupPath + CONS_LDCCMCOMMONHELPFILE, HelpNavigator.TopicId, CONS_LDCCMCOMMONHELPFILETOPICID)
            ElseIf result = True Then
                Help.ShowHelp(Me, Application.StartupPath + CONS_LDCCMCOMMONHELPFILE, HelpNavigator.TopicId, CONS_LDCCMCOMMONHELPFILETOPICID)
            ElseIf result = True Then
                Help.ShowHelp(Me, Application.StartupPath + CONS_LDCCMCOMMONHELPFILE, HelpNavigator.TopicId, CONS_LDCCMCOMMONHELPFILETOPICID)
            ElseIf result = True Then
                Help.ShowHelp(Me, Application.StartupPath + CONS_LDCCMCOMMONHELPFILE, HelpNavigator.TopicId, CONS_LDCCMCOMMONHELPFILETOPICID)
            ElseIf result = True Then
                Help.ShowHelp(Me, Application.StartupPath + CONS_LDCCMCOMMONHELPFILE, HelpNavigator.TopicId, CONS_LDCCMCOMMONHELPFILETOPICID)
            End If
        End If
    End Sub
    Private Sub grVwclscripbrokslab_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        ' Only edits to cas_to chain into the next row.
        If e.Column.FieldName = "cas_to" Then
            Dim grrowhnd = grVwclscripbrokslab.GetFocusedRow()
            ' Val turns non-numeric text into 0, so a blank cas_to gives the next row a cas_from
            ' of 0.0001.
            Dim cas_to As Decimal = Val(grrowhnd("cas_to")).ToString().Trim()
            Dim cas_from As Double = Convert.ToDouble(cas_to) + 0.0001
            ' Example: entering 500 as cas_to in row 2 sets row 3's cas_from to 500.0001, so
            ' consecutive slabs do not share a boundary.
            grVwclscripbrokslab.SetRowCellValue(e.RowHandle + 1, "cas_from", cas_from)
        End If
    End Sub
#End Region

#End Region

End Class
