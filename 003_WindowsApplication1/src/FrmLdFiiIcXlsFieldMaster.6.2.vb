' Handles the toolbar operations of a Windows Forms master screen by routing each
' IZensatroOperation call to a private handler that changes which controls and grids can be
' edited, saves or deletes through CallProcedure, or moves to a record by calling FindIndex with a
' client-code filter and a firm number. Saving runs its steps in a fixed order (post grid edits,
' validate, create the file, call the procedure) and stops at the first one that fails. Key
' handlers add a Tab-driven client code lookup and a Space-driven popup on the mail body. Option
' Compare Text makes = and Like string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.Pdf.Native
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Entity.Common.Common
Imports CCMService.Entity.ZensatroService
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports CCMService.Entity.Authentication.User
Imports DevExpress.XtraGrid

Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Only Tab triggers the lookup. The first value of the firm-number checked list becomes the
    ''' firm, so an EditValue of "101,102" searches firm "101" for the upper-cased typed code.
    ''' </summary>
    Private Sub ctxtProfileClientCode_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ctxtProfileClientCode.PreviewKeyDown
        If e.KeyCode.Equals(Keys.Tab) = False Then Exit Sub
        If CheckClientCodeExits(sender, Nothing) Then
            Dim aryClientCode() As String
            aryClientCode = chkCboEditFirmNo.EditValue.ToString.Split(CChar(","))
            ' mbAssignClientCode is False only while FindIndex runs and is set back to True right
            ' after.
            mbAssignClientCode = False
            FindIndex(String.Format("ClientCode ='{0}'", sender.Text.ToString.ToUpper), aryClientCode(0), False, True)
            mbAssignClientCode = True
            ' The input box is emptied in both branches, whether or not the code was found.
            sender.text = String.Empty
        Else
            sender.Text = String.Empty
        End If
    End Sub

    Private Sub meMailBody_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles meMailBody.KeyDown
        ' Any key other than Space is ignored.
        If e.KeyCode.Equals(Keys.Space) = False Then Exit Sub
        meMailBody.ShowPopup()

    End Sub

    Private Sub OnSave()
        ' Save the added or inserted record from XTraGrid
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            Call PostGridViewChanges()
            ' Code to save the records and stored result from msgbox
            If Not ValidateOnSave() Then Exit Sub
            Dim pcErrMsg As String = String.Empty
            If Not CreateFile() Then Exit Sub
            ' On success, CallProcedure's message comes back in pcErrMsg and is shown as
            ' information.
            If Not CallProcedure(pcErrMsg) Then Exit Sub
            ZensatroShowMessage(pcErrMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Call CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            Call CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
            Exit Sub
        End If
    End Sub
    Private Sub OnAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        ctxtClientName.Enabled = False
        grconFirmDetails.DataSource = Nothing
        ' Unlike the other grids, this one stays bound to its DataView and only its table rows are
        ' removed.
        TryCast(grConSelectionCriteria.DataSource, DataView).Table.Rows.Clear()
        grConDefaultValue_Exch.DataSource = Nothing
        FillHeaderFoot_Tab(Nothing)
        Call SetGridView_Editable(True)
        TabCtrlSelection.SelectedTabPage = tabpgselection
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
    End Sub

    Private Sub OnEdit()
        ' Key fields stay locked in edit mode, so only the grid values can change.
        ctxtClientCode.Enabled = False
        ctxtClientName.Enabled = False
        cboEditSegment.Enabled = False
        grVwFirmDetails.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        Call SetGridView_Editable(True)
    End Sub
    ' Code for positioning the cursor to given record. Passing Where Condition
    Private Sub OnBrowse()
        Dim pcQuery As String = GetDisplayQuery(2) + GetOrderBy()
        Dim pcBrowseForm As New FrmCommonBrowse
        With pcBrowseForm
            .pcBrowFormCap = "Browse : " & Text
            .pcColWidth = "80,80,80,80,80,80,80,80,80,80,80,80,80,80"
            .pcBrowQuery = pcQuery
            ' These fourteen columns line up one to one with the fourteen widths in pcColWidth.
            .pcBrowseInputString = "firmnumber,cclientcode,fibsacct,csegment,cfieldname,nordernumber,cheadervalue,cprefixvalue,csuffixvalue,cformatvalue,cretrivefield,cgroupfieldname,nformatnumber,nexcelcolumn"
            .mbmultivalue = True
            .ShowDialog(Me)
            ' A Nothing return means the browse was closed without a choice.
            If .pcBrowRetString Is Nothing Then .Dispose() : Exit Sub
        End With
        ' The returned row is comma-split with firm number first and client code second, so
        ' "101,ABC" calls FindIndex(" ClientCode = 'ABC'", "101", True, False).
        Dim strSplit() As String = Split(pcBrowseForm.pcBrowRetString, ",")
        If strSplit.Count > 0 Then
            Dim pcReplaceString As String = " ClientCode = '" + strSplit(1) + "'"
            FindIndex(pcReplaceString, strSplit(0), True, False)
        End If
        pcBrowseForm.Dispose()
    End Sub
    ' Code for positioning the cursor to given record. Passing condition Where
    Private Sub OnFind()
        Dim pcQuery As String = GetDisplayQuery(3)
        Dim pcSearchForm As New frmCommonSearch()
        pcSearchForm.pcSearchFormCap = "Find : " & Text
        With pcSearchForm
            .pcColWidth = "80,80,80,80,80,80,80,80,80,80"
            .Height = 348
            .SearchSQL = pcQuery
            .OrderBy = GetOrderBy()
            ' Entries are separated by ¥, and each gives a caption and its column joined by §.
            ' There are ten entries, matching the ten widths.
            .SearchFiledsList = "LD-FirmNumber§tblemployer.cfirmnumber¥LD-Client Code§tblfiixls.cclientcode¥LD-Client Name§ldfibs.fibsacct¥LD-Segment§tblfiixls.csegment¥LD-Selection§tblfiixls.cfieldname¥LD-Order No§tblfiixls.nordernumber¥LD-Prefix§tblfiixls.cprefixvalue¥LD-Suffix§tblfiixls.csuffixvalue¥LD-Format No§tblfiixls.cformatvalue¥LD-Caption§tblfiixls.cheadervalue "
            .ShowDialog(Me)
        End With
        Dim strSplit() As String = Split(pcSearchForm.pcSearchRetString, "¥")
        ' At least two parts are needed, because both index 0 (firm) and index 1 (client code) are
        ' read.
        If strSplit.Count > 1 Then
            Dim pcReplaceString As String = " ClientCode = '" + strSplit(1) + "'"
            FindIndex(pcReplaceString, strSplit(0), True, False)
        End If
        pcSearchForm.Dispose()
    End Sub
    Private Sub OnDelete()
        Dim pcErrMsg As String = String.Empty
        ' The grid is refreshed only when the procedure succeeds, but any message it returns is
        ' shown either way.
        If CallProcedure(pcErrMsg) Then Call CommonAfterOperation(grVwFirmDetails)
        If Not pcErrMsg.Equals(String.Empty) Then ZensatroShowMessage(pcErrMsg, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me) : Exit Sub

    End Sub
    ' Makes the values in the grid editable based on Add, Edit and Browse Mode
    Private Sub SetGridView_Editable(ByVal pbEditable As Boolean)
        grVwSelectionCriteria.OptionsBehavior.Editable = pbEditable
        grVwDefaultValue_Exch.OptionsBehavior.Editable = pbEditable
        grVwHeaderFooter.OptionsBehavior.Editable = pbEditable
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
    ''' The Excel, refresh and exit operations are accepted but do nothing on this form.
    ''' </summary>
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel
    End Sub
    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh
    End Sub
    Private Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    ''' <summary>
    ''' The three role names set the add, edit and delete permissions for this form.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("LdFiiIcXlsFieldMasterAdd", "LdFiiIcXlsFieldMasterEdit", _
               "LdFiiIcXlsFieldMasterDel", Me)
    End Function
End Class
