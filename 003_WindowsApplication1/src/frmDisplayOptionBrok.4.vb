' Displays and maintains option brokerage records, with one code able to hold a row per firm, in a
' form driven by toolbar operations. The IZensatroOperation methods route add, edit, save, delete,
' find and browse to private helpers. Those helpers switch control states, persist through
' ProcessRecord, or open search and browse dialogs whose picked code and firm go to FindIndex.
' DisplayRecord takes a position in moDataTable, reruns the detail query for that code, and fills
' the header fields, firm combo, product details and firm grid. The user's grant category in
' mCucat decides whether grid keys and row clicks act, and Option Compare Text makes = and Select
' Case string tests ignore case.
Option Compare Text

Imports Microsoft.VisualBasic
Imports DevExpress.Xpo
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraRichEdit
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.text
Imports System.Windows.Forms
Imports TORVEDOR.clsCommonFunctions
Imports TORVEDOR
Imports TORVEDOR.CommonFunctions
Imports System.Linq

Partial Public Class frmDisplayOptionBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Builds the brokerage SQL through getDisplayOptionBrok: mode 1 for the detail and browse
    ''' lists, mode 4 for the search dialog.
    ''' </summary>
    Dim mObjMasDet As clsLdmasterdetails
    ''' <summary>
    ''' Supplies configurable display text through GetProperValue, with a fallback default.
    ''' </summary>
    Dim mObjDisplayOptionBrok_Helper As LanbeDexOptionBrok_Helper
    ''' <summary>
    ''' Handles lookup keys pressed in the brokerage grid.
    ''' </summary>
    Dim mObjSearchAssignHelper As SearchAssignHelper


#Region "Overrides function and procedure"

    Private Function BindColumnData(ByVal RowIndex As Integer) As String

        ' Pads the configured "FNDaysDisplay" text (default " {0} Days") and the row's OPTBROK_ID
        ' with spaces; no String.Format is applied here.
        Return "          " & mObjDisplayOptionBrok_Helper.GetProperValue("FNDaysDisplay", " {0} Days").ToString() & " " & moDataTable.Rows(RowIndex)("OPTBROK_ID") & "         "

    End Function

#End Region

#Region "Functions and Procedures"
    ''' <summary>
    ''' Lnstr is a row position in moDataTable, with -1 meaning the first row; pFirmNo picks which
    ''' firm's row of the result to show.
    ''' </summary>
    Public Sub DisplayRecord(Optional ByVal Lnstr As Integer = -1, Optional ByVal pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub
        Dim srecset As DataTable
        Dim lstrSql As String
        ' A pending pcOptionBrok code is cleared before FindIndex runs, so it is used once, and
        ' the current position is not shown.
        If ConfigSdat AndAlso Not pcOptionBrok.Equals(String.Empty) Then
            Dim pcCompCode As String = pcOptionBrok
            pcOptionBrok = String.Empty
            FindIndex(String.Format("OPTBROK_ID= '{0}'", pcCompCode), Nothing, True, True)
            Exit Sub
        End If
        If Lnstr.Equals(-1) Then Lnstr = 0
        If moDataTable.Rows.Count > 0 Then
            ' Lnstr must be a valid row index; a bad value throws here, outside the Try block.
            Dim lcCode As String = moDataTable.Rows(Lnstr)("OPTBROK_ID").ToString
            lstrSql = mObjMasDet.getDisplayOptionBrok(mcSearchStr, 1, lcCode, "", msFormCaption, cCnStr)
        End If

        ' Clearing before the query means an empty result leaves a blank form rather than the
        ' previous record's values.
        mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
        ClearCheckedListBox(chkCboEditFirmNo)
        srecset = PopRecordset(lstrSql, cCnStr)
        If srecset.Rows.Count = 0 Then Exit Sub
        Try
            Dim lintIndx = 0

            ' The query can return one row per firm for the same code; the row whose OPTBROK_ID
            ' equals pFirmNo is chosen, else row 0. Example: if rows 0 and 1 match only at row 1,
            ' lintIndx becomes 1.
            If pFirmNo IsNot Nothing Then

                Dim TempList As List(Of Object) = srecset.Rows.Cast(Of Object)().Where(Function(m) m("OPTBROK_ID").ToString = pFirmNo).Select(Function(n) n).ToList()

                If TempList.Count > 0 Then lintIndx = srecset.Rows.IndexOf(TempList(0))

            End If

            ctxtBrokCode.Text = CheckDBNull(Of String)(srecset.Rows(lintIndx)("OPTBROK_ID"))
            ctxtBrokDesc.Text = CheckDBNull(Of String)(srecset.Rows(lintIndx)("OPTBROK_DESCP"))
            dtxtMinBrok.Text = CheckDBNull(Of String)(srecset.Rows(lintIndx)("OPTBROK_MINBROK"))
            ctxtMaker.Text = CheckDBNull(Of String)(srecset.Rows(lintIndx)("EBA_MAKER"))
            ctxtChecker.Text = CheckDBNull(Of String)(srecset.Rows(lintIndx)("EBA_CHECKER"))
            ctxtStatus.Text = CheckDBNull(Of String)(srecset.Rows(lintIndx)("EBA_CHECKER_STATUS"))
            ' The stored flag text is converted with CType, so "True", "False" or numeric text
            ' work; other text throws and ends in the Catch block.
            IsDefault = CheckDBNull(Of String)(srecset.Rows(lintIndx)("OPTBROK_DFLT"))
            chkIsBrokDefault.Checked = CType(IsDefault, Boolean)

            Dim lstrFirmNo As String = srecset.Rows(lintIndx)("OPTBROK_FIRMS").ToString().Trim()

            Dim lcb As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
            ' The firm combo is refilled before the saved firm list is applied, and that list is
            ' set only when ChkContainFirm finds it among the items.
            FillFirmDetails(lcb, Nothing)
            chkCboEditFirmNo.RefreshEditValue()
            If CBool(ChkContainFirm(lstrFirmNo, chkCboEditFirmNo)) Then
                chkCboEditFirmNo.SetEditValue(lstrFirmNo)
            End If

            ' Product details depend on both the code and the firms now selected in the combo.
            FillProductDetails(ctxtBrokCode.Text, CStr(chkCboEditFirmNo.EditValue))

            SetSelect(srecset, grVwFirmDetails)

            If pFirmNo IsNot Nothing Then FocusProperRow(pFirmNo, grVwFirmDetails)
            ' Keeps the navigator position in step with the row that was loaded.
            mnuBarAutomate.DNFillDisplay.Position = Lnstr
        Catch ex As Exception
            ErrorExceptionHandling(ex, Me)
        Finally
            ' Runs even after an error, so the result table is always disposed.
            srecset.Dispose()
            srecset = Nothing
        End Try

    End Sub

    Private Sub EnableControlForAdd()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        SetControlState(True, True, False, False, False)
        ' Unbinding the firm grid stops the previous record's firm rows from showing during the
        ' new entry.
        grconFirmDetails.DataSource = Nothing
        grVwOptionbrok.OptionsBehavior.Editable = True
        chkIsBrokDefault.Checked = False
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        FillProductDetails(Nothing, Nothing)
    End Sub

    Private Sub EnableControlForEdit()
        SetControlState(False, True, False, False, False)
        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwOptionbrok.OptionsBehavior.Editable = True
        ' Unlike add mode, the firm selection is locked while editing an existing record.
        chkCboEditFirmNo.Enabled = False
        ctxtBrokDesc.Focus()
    End Sub

    Private Sub DeleteRecord()
        Dim lcMsg As String = String.Empty
        ' ProcessRecord can fill lcMsg on success or failure, and any message is shown in either
        ' case.
        If ProcessRecord(lcMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If
        If Not lcMsg.Equals(String.Empty) Then
            ShowMessageBox(lcMsg, Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    Private Sub SaveRecord()
        Dim lcMsg As String
        ' The toolbar's prompt result decides the path: Yes validates and saves, No resets through
        ' CommonAfterOperation without saving, and Cancel leaves the form as it is.
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            ' Commits the cell being edited so that ValidateRecord sees its value.
            grVwOptionbrok.PostEditor()
            If Not ValidateRecord() Then Exit Sub
            lcMsg = String.Empty
            If Not ProcessRecord(lcMsg) Then Exit Sub
            ShowMessageBox(CStr(IIf(lcMsg.Equals(String.Empty), "Record saved successfully.", lcMsg)), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If
    End Sub

    Private Sub PopSearchResults()
        Dim lcSql As String = mObjMasDet.getDisplayOptionBrok(mcSearchStr, 4, "", "", msFormCaption, cCnStr)
        Dim lfrmSearch As frmCommonSearch
        Dim lcRet() As String, lcParts() As String
        ' When cCnStr is "Y" the query text comes back encrypted; it is decrypted, and only the
        ' part before the first "|" is used as SQL.
        If cCnStr = "Y" Then
            lcSql = CCMService.Common.CommonCryptoEngine.DecryptSql(lcSql, "<SQL_DECRYPT_KEY>")
            lcParts = Split(lcSql, "|")
            lcSql = lcParts(0)
        End If
        lfrmSearch = New frmCommonSearch()
        lfrmSearch.pcSearchFormCap = "Option Brokerage Search"
        With lfrmSearch
            .pcColWidth = "100,300"
            .Height = 348
            .SearchSQL = lcSql
            ' Under the "FN" caption the search also offers the firm column.
            If msFormCaption = "FN" Then
                .SearchFiledsList = "OPTBROK_FIRMS,OPTBROK_ID,OPTBROK_DESCP"
            Else
                .SearchFiledsList = "OPTBROK_ID,OPTBROK_DESCP"
            End If
            .ShowDialog()
        End With
        ' The dialog returns "firm~code"; a cancel or any reply with fewer than two parts leaves
        ' the form unchanged.
        lcRet = Split(lfrmSearch.pcSearchRetString, "~")
        If lcRet.Count() > 1 Then FindIndex(String.Format("OPTBROK_ID= '{0}'", lcRet(1)), lcRet(0), True, False)
    End Sub

    Private Sub PopCommonBrowse()
        Dim lcSql As String = mObjMasDet.getDisplayOptionBrok(mcSearchStr, 1, "", "", msFormCaption, cCnStr)
        Dim lfrmBrowse As FrmCommonBrowse = New FrmCommonBrowse()
        Dim lcRet() As String
        With lfrmBrowse
            .pcBrowFormCap = "Option Brokerage"
            .pcColWidth = "100,300"
            .pcBrowQuery = lcSql
            .pcBrowseInputString = "OPTBROK_ID"
            .mbmultivalue = True
            .ShowDialog(Me)
            ' Nothing means the browse closed without a pick.
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        lcRet = Split(lfrmBrowse.pcBrowRetString, "~")
        If lcRet.Count() > 1 Then
            Dim lcFilter As String = "OPTBROK_ID = '" & lcRet(1) & "'"
            FindIndex(lcFilter, lcRet(0), True, False)
        End If
    End Sub

#End Region


    Private Sub grVwOptionbrok_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwOptionbrok.KeyDown
        '' Detect a Tab Or Arrow key press & store
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            ' Marks that a Tab, Right or Left key was pressed so other handlers can tell key
            ' movement apart.
            Me.IsPreviewKeyDown = True
        End If

        ''''TO AVOID CHECKING ON THE GRID FOR THE USER WHOSE DISPLAY ONLY SELECTED

        If Not mCucat.Equals(C_GRANT_DISP) AndAlso Not mCucat.Equals(C_GRANT_DEL_DISP) Then Exit Sub

        ' Only users with one of the two display grants get here; all others have already left the
        ' handler.
        KeyHandler(e)

        mObjSearchAssignHelper.LookupSearch(e)

    End Sub

    Private Sub grVwOptionbrok_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwOptionbrok.FocusedColumnChanged

        ' Moving to another column in the brokerage grid refreshes the firm-level details for it.
        FillFirmleveGridDetails(e)
    End Sub

    Private Sub grVwFirmDetails_RowClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwFirmDetails.RowClick

        ' Display-only grants, negative handles such as group rows, and rows with an empty
        ' EBA_MAINKEY never start navigation.
        If mCucat = C_GRANT_DISP Or mCucat = C_GRANT_DEL_DISP Then Exit Sub
        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "EBA_MAINKEY").Equals(String.Empty) Then Exit Sub

        Dim fcall As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "OPTBROK_FIRMS")
        Dim pcKey As String = ctxtBrokCode.Text
        ' Reloads the same brokerage code, but positioned on the clicked row's firm.
        FindIndex(String.Format("OPTBROK_ID= '{0}'", (pcKey)), CStr(fcall), False, True)
    End Sub

    Private Sub frmDisplayOptionBrok_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub frmDisplayOptionBrok_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            display_add_form_header()
        Finally
        End Try

    End Sub

    Private Sub frmDisplayOptionBrok_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 on the form opens its help topic from the CHM beside the executable.
            Help.ShowHelp(Me, Application.StartupPath & C_CHM_FILE_NAME, HelpNavigator.TopicId, C_FN_DISPLAYOPTBROK)
            Exit Sub
        End If
    End Sub

    Private Sub commonkey_down(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtxtMinBrok.KeyDown, chkCboEditFirmNo.KeyDown, ctxtBrokDesc.KeyDown, ctxtBrokCode.KeyDown, chkIsBrokDefault.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' The help topic is chosen by the control's Tag, and any other tag shows nothing.
            Select Case sender.Tag
                Case "BROKERAGE_CODE"
                    Help.ShowHelp(Me, Application.StartupPath & C_CHM_FILE_NAME, HelpNavigator.TopicId, C_ID_OPTIONGEN_BR)
                Case "BROKERAGE_DESCR"
                    Help.ShowHelp(Me, Application.StartupPath & C_CHM_FILE_NAME, HelpNavigator.TopicId, C_ID_OPTIONGEN_BR_DES)
                Case "CBO_FIRM_NUMBER"
                    Help.ShowHelp(Me, Application.StartupPath & C_CHM_FILE_NAME, HelpNavigator.TopicId, C_FN_OPTIONGEN_FIRMS)
                Case "DFLT_BROK_RT"
                    Help.ShowHelp(Me, Application.StartupPath & C_CHM_FILE_NAME, HelpNavigator.TopicId, C_BROK_MINBROK)
                Case "OPTBROK_DFLT"
                    Help.ShowHelp(Me, Application.StartupPath & C_CHM_FILE_NAME, HelpNavigator.TopicId, C_FN_OPTBROK_DFLT)
            End Select
        End If
    End Sub

    Private Sub grVwOptionbrok_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwOptionbrok.CellValueChanged
        ' Only edits to BrokAmount carry over to the next slab.
        If Not e.Column.FieldName = "BrokAmount" Then Exit Sub
        Dim row As Object = grVwOptionbrok.GetFocusedRow()
        If row("BrokAmount").ToString.Trim.Equals(String.Empty) Then Exit Sub
        ' Val reads the leading number of the text, so "500abc" gives 500.
        Dim Price As Decimal = Val(row("BrokAmount")).ToString.Trim
        Dim num As Double = Convert.ToDouble(Price) + 0.01
        ' The next row starts 0.01 above this row's amount, so the ranges stay contiguous: 500
        ' gives 500.01 as the next OPTBROK_AMT_FROM.
        grVwOptionbrok.SetRowCellValue(e.RowHandle + 1, "OPTBROK_AMT_FROM", num)
    End Sub

    Private Sub MainPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MainPanel.Paint
    End Sub

#Region "IZensatroOperation Function"


    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        EnableControlForAdd()
    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        PopCommonBrowse()
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteRecord()
    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        EnableControlForEdit()
    End Sub

    Public Sub frmExcel() Implements IZensatroOperation.frmExcel
        'nothing to do
    End Sub

    Public Sub frmExit() Implements IZensatroOperation.frmExit
    End Sub

    Public Sub frmFind() Implements IZensatroOperation.frmFind
        PopSearchResults()
    End Sub

    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Public Sub frmSave() Implements IZensatroOperation.frmSave
        SaveRecord()
    End Sub

#End Region

#Region "IOperationRole Members"

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        ' Builds the role from the form's module and menu constants together with this form
        ' instance.
        Return New CCMRole(FM_FN, MN_FN, SM_MF_FN_DISPLAYOPTIONBRKS, Me)
    End Function

#End Region

End Class
