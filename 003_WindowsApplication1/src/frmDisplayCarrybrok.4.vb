' Drives a form that shows, adds, edits, deletes and looks up carry-broker records. Each record
' has a code, a description, a minimum brokerage, a default flag, a set of firms and a grid of
' slab rows. Menu-bar operations come in through the interface methods at the end, which forward
' to the private record routines. Search and browse both turn the chosen row into a FindIndex call
' with a "BRCD=" filter and a firm number. DisplayRecord fills the controls from the detail query
' for the selected row, and SaveRecord calls ProcessRecord only after CheckAll passes. Option
' Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR

Partial Public Class frmDisplayCarrybrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Supplies the query strings used here: getCarryBrok is called with mode 1 for display and
    ''' browse, and with mode 3 for search.
    ''' </summary>
    Private cCarryBrokHandler As clsLdmasterdetails
    ''' <summary>
    ''' Slab-grid helper, used both to validate slab rows and to remove a row when Delete is
    ''' pressed.
    ''' </summary>
    Private mnuBarAuto As clsGridAuto

#Region " Check Function "
    ''' <summary>
    ''' Checks run in order and stop at the first failure, showing a tooltip beside the failing
    ''' control. CheckCodeExist runs only after the code is known to be non-blank, and the slab grid
    ''' is checked last.
    ''' </summary>
    Private Function CheckAll() As Boolean
        If chkCboEditFirmNo.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(chkCboEditFirmNo, "Firm cannot be blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If

        If ctxtBrokCode.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtBrokCode, "Carry Broker Code cannot be blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If CheckCodeExist(Nothing) = False Then
            Return False
        End If
        If ctxtBrokDesc.Text.Trim.Equals(String.Empty) Then
            moCcmTooltip.ShowToolTip(ctxtBrokDesc, "Carry Broker Description cannot be blank.", SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            Return False
        End If

        ' Each of the three slab-grid checks must return True; the first False aborts the save
        ' before ProcessRecord is reached.
        If mnuBarAuto.CheckGrid(True, "FromSlab", True) = False Then Return False
        If mnuBarAuto.CheckGrid(True, 99999, "FromSlab") = False Then Return False
        If mnuBarAuto.CheckGrid(True, True, "Minimum Brokerage", "From Slab") = False Then Return False
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Lnstr is a row index into moDataTable, and the default -1 is treated as row 0. pFirmNo
    ''' chooses which firm's row of the detail result fills the fields. The method does nothing when
    ''' moDataTable has no rows.
    ''' </summary>
    Public Overloads Sub DisplayRecord(Optional Lnstr As Integer = -1, Optional pFirmNo As String = Nothing)
        If moDataTable.Rows.Count = 0 Then Exit Sub

        Dim mcCarqryid = GetDisplayQuery(2)

        ' A pending broker code from LDCWELFARE is cleared before FindIndex runs, so the jump is
        ' taken once. Navigation is then handed to FindIndex instead of filling the controls here.
        If (FromLDCWELFARE = True) AndAlso (Not pcCarryBrok.Equals(String.Empty)) Then
            Dim pcTemp = pcCarryBrok
            pcCarryBrok = String.Empty
            FindIndex(String.Format("BRCD={0}", pcTemp), Nothing, True, True)
        Else

            If Lnstr.Equals(-1) Then Lnstr = 0
            If moDataTable.Rows.Count > 0 Then
                ' The BRCD of the chosen list row keys the detail query, which returns one row per
                ' firm for that broker.
                Dim mcBrCd As String = moDataTable.Rows(Lnstr)("BRCD")
                mcCarqryid = cCarryBrokHandler.getCarryBrok(pccmpid, 1, mcBrCd, "", pcMultiFirm, pcDbType)
            End If

            ' Controls are cleared first, so an empty detail result leaves the form blank rather
            ' than showing the previous broker.
            mnuBarAutomate.moLdcommFunc.LD_ClearControls(Me)
            ClearCheckedListBox(chkCboEditFirmNo)

            Dim moDisplayTable As DataTable = GetDataTable(mcCarqryid, pcDbType)
            With moDisplayTable
                If .Rows.Count = 0 Then Exit Sub
                Try
                    Dim nseqno As Integer = 0
                    If pFirmNo IsNot Nothing Then
                        ' Column 2 of each detail row is compared with pFirmNo, and the first
                        ' match sets nseqno. For example, a match in the third row gives nseqno =
                        ' 2; with no match, row 0 is used.
                        Dim dt = .Rows.Cast(Of Object)().Where(Function(p) p(2).ToString() = pFirmNo).Select(Function(p) p).ToList()
                        If dt.Count > 0 Then
                            nseqno = .Rows.IndexOf(dt(0))
                        End If
                    End If
                    ctxtBrokCode.Text = GetDbValue(Of String)(.Rows(nseqno)("BRCD"))
                    ctxtBrokDesc.Text = GetDbValue(Of String)(.Rows(nseqno)("BrokDesc"))
                    dtxtMinBrok.Text = GetDbValue(Of String)(.Rows(nseqno)("Minamt"))

                    ctxtMaker.Text = GetDbValue(Of String)(.Rows(nseqno)("Maker"))
                    ctxtChecker.Text = GetDbValue(Of String)(.Rows(nseqno)("Checker"))
                    ctxtStatus.Text = GetDbValue(Of String)(.Rows(nseqno)("Status"))
                    ' Because of Option Compare Text, both "Y" and "y" tick the box; any other
                    ' value leaves it unticked.
                    chkIsBrokDefault.Checked = IIf(.Rows(nseqno)("IsDefault").ToString() = "Y", CheckState.Checked, CheckState.Unchecked)
                    Dim securitynumber = .Rows(nseqno)("FirmNo").ToString().Trim()

                    ' The firm list is refilled before SetEditValue, so the firm numbers being
                    ' checked exist as items.
                    FillFirmDetails(Nothing, Nothing)
                    chkCboEditFirmNo.RefreshEditValue()

                    'Fill Firmno seprated by comma in chklistbox
                    If ChkContainFirm(securitynumber, chkCboEditFirmNo) Then chkCboEditFirmNo.SetEditValue(securitynumber)

                    OnEditFirmNoValueChanged(ctxtBrokCode.Text, chkCboEditFirmNo.EditValue)

                    SetSelect(moDisplayTable, grVwFirmDetails)

                    If pFirmNo IsNot Nothing Then
                        FocusProperRow(pFirmNo, grVwFirmDetails)
                    End If

                    ' Keeps the navigator position in step with the row that was displayed.
                    mnuBarAutomate.DNFillDisplay.Position = Lnstr
                Catch ex As Exception
                    ShowErrorMessage(ex, Me)
                Finally
                    ' Runs even when filling fails, so the detail table is released on every path.
                    moDisplayTable.Dispose()
                    moDisplayTable = Nothing
                End Try
            End With
        End If
    End Sub
    ''' <summary>
    ''' Tab and the left and right arrows set IsPreviewKeyDown before the last-cell and Delete-key
    ''' handling.
    ''' </summary>
    Private Sub grVwCarrybrokslab_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwCarrybrokslab.KeyDown
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            IsPreviewKeyDown = True
        End If

        If (mCucat.Equals("") = False) AndAlso (mCucat.Equals("") = False) Then Exit Sub

        CheckIfLastCell(e)
        mnuBarAuto.GV_RowDeleteAfterPressDeleteKey(e)
    End Sub

    Private Sub grVwCarrybrokslab_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grVwCarrybrokslab.FocusedColumnChanged
        FocusedColumnChanged(e)
    End Sub
    ''' <summary>
    ''' Clicking a firm row reloads the same broker code with that row's firm number. Negative
    ''' handles, which DevExpress uses for non-data rows, and rows with an empty FirmName are
    ''' ignored.
    ''' </summary>
    Private Sub grVwFirmDetails_RowClick(sender As Object, e As RowClickEventArgs) Handles grVwFirmDetails.RowClick
        If (mCucat = "") Or (mCucat = "") Then Exit Sub

        If e.RowHandle < 0 Then Exit Sub
        If grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmName").Equals("") Then Exit Sub
        Dim Firmno As Object = grVwFirmDetails.GetRowCellValue(e.RowHandle, "FirmNo")

        Dim brokcode = ctxtBrokCode.Text
        FindIndex(String.Format("BRCD={0}", brokcode), Firmno, False, True)
    End Sub

    Private Sub frmDisplayCarrybrok_Closed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Finalize()
    End Sub

    Private Sub frmDisplayCarrybrok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            OnLoadFunction()
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' F1 opens the help topic chosen by the control's Tag; a Tag with no match opens nothing.
    ''' </summary>
    Private Sub chkCboEditFirmNo_KeyDown(sender As Object, e As KeyEventArgs) Handles chkCboEditFirmNo.KeyDown
        If e.KeyCode = Keys.F1 Then

            Dim pctag As Object = sender.Tag
            If pctag = "52" Then
                Help.ShowHelp(Me, Application.StartupPath & "\Resources\Helpfiles.chm", HelpNavigator.TopicId, "452333")
            ElseIf pctag = "126" Then
                Help.ShowHelp(Me, Application.StartupPath & "\Resources\Helpfiles.chm", HelpNavigator.TopicId, "452344")
            ElseIf pctag = "127" Then
                Help.ShowHelp(Me, Application.StartupPath & "\Resources\Helpfiles.chm", HelpNavigator.TopicId, "452353")
            ElseIf pctag = "620800008" Then
                Help.ShowHelp(Me, Application.StartupPath & "\Resources\Helpfiles.chm", HelpNavigator.TopicId, "452362")
            ElseIf pctag = "620800012" Then
                Help.ShowHelp(Me, Application.StartupPath & "\Resources\Helpfiles.chm", HelpNavigator.TopicId, "452371")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Form-level F1 always opens the same topic, whatever control has focus.
    ''' </summary>
    Private Sub frmDisplayCarrybrok_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\Resources\Helpfiles.chm", HelpNavigator.TopicId, "452399")
        End If
    End Sub

    ''' <summary>
    ''' Editing FromSlab writes FromSlab + 1 into ToSlab of the row below. For example, FromSlab 100
    ''' gives the next row a ToSlab of 101, and a non-numeric entry reads as 0 through Val, giving
    ''' 1.
    ''' </summary>
    Private Sub grVwCarrybrokslab_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grVwCarrybrokslab.CellValueChanged
        If e.Column.FieldName <> "FromSlab" Then Exit Sub
        Const NoOfDay As Integer = 1

        Dim myRow As Object = grVwCarrybrokslab.GetFocusedRow

        Dim SlabPrev As Integer = CInt(Val(myRow("FromSlab")).ToString().Trim())
        Dim SlabNext As Integer = SlabPrev + NoOfDay
        grVwCarrybrokslab.SetRowCellValue(e.RowHandle + 1, "ToSlab", SlabNext)
    End Sub
#Region "MenuBar Automation"
    ''' <summary>
    ''' Clears the firm grid and default flag, and enables the firm checklist and slab grid, so a
    ''' new broker starts with no firms.
    ''' </summary>
    Private Sub AddRecord()
        mnuBarAutomate.moLdcommFunc.LD_EnableChange(Me, True)
        EnableSaveCancel(True, True, False, False, False)
        grconFirmDetails.DataSource = Nothing
        chkIsBrokDefault.Checked = False
        chkCboEditFirmNo.Enabled = True
        ClearCheckedListBox(chkCboEditFirmNo)
        chkCboEditFirmNo.Focus()
        OnEditFirmNoValueChanged(Nothing, Nothing)
        grVwCarrybrokslab.OptionsBehavior.Editable = True
    End Sub
    ''' <summary>
    ''' The firm checklist is disabled, so an edited broker keeps the firms it was loaded with while
    ''' its description, firm grid and slabs stay editable.
    ''' </summary>
    Private Sub EditRecord()
        EnableSaveCancel(False, True, False, False, False)
        grVwFirmDetails.OptionsBehavior.Editable = True
        grVwCarrybrokslab.OptionsBehavior.Editable = True
        chkCboEditFirmNo.Enabled = False
        ctxtBrokDesc.Focus()

    End Sub
    ''' <summary>
    ''' ProcessRecord reports problems through pcErrorMsg. The screen is refreshed only on success,
    ''' but any message is shown either way.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim pcErrorMsg As String = String.Empty
        If ProcessRecord(pcErrorMsg) Then
            CommonAfterOperation(grVwFirmDetails)
        End If

        If Not pcErrorMsg.Equals(String.Empty) Then
            Dim MsgBoxResult = ShowMessageBox(pcErrorMsg, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
        End If
    End Sub

    ''' <summary>
    ''' Acts on the answer held in mnuBarAutomate.msgBoxResult: Yes validates and processes, No
    ''' abandons the changes through CommonAfterOperation, and Cancel leaves the form in edit mode.
    ''' </summary>
    Private Sub SaveRecord()
        Dim pcErrorMsg As String
        If mnuBarAutomate.msgBoxResult = DialogResult.Yes Then
            ' Commits the cell being edited, so CheckAll sees its value.
            grVwCarrybrokslab.PostEditor()
            If Not CheckAll() Then Exit Sub
            pcErrorMsg = String.Empty
            If Not ProcessRecord(pcErrorMsg) Then Exit Sub
            ShowMessageBox(IIf(pcErrorMsg.Equals(String.Empty), "", pcErrorMsg), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.No Then
            CommonAfterOperation(grVwFirmDetails)
        ElseIf mnuBarAutomate.msgBoxResult = DialogResult.Cancel Then
        End If
    End Sub

    ''' <summary>
    ''' When pcDbType is empty, the search query is decrypted and only the first part of the split
    ''' result is passed to the search form. In the returned string, element 0 is the firm number
    ''' and element 1 is the broker code.
    ''' </summary>
    Private Sub SearchRecord()
        Dim mcQuery As String = cCarryBrokHandler.getCarryBrok(pccmpid, 3, "", "", pcMultiFirm, pcDbType)
        Dim frmSearch As frmCommonSearch
        Dim retValues(), sqlParts() As String
        If pcDbType = "" Then
            mcQuery = CommonCryptoEngine.DecryptSql(mcQuery, "SQL_DECRYPT_KEY_PLACEHOLDER")
            sqlParts = Split(mcQuery, "", -1, CompareMethod.Text)
            mcQuery = sqlParts(0)
        End If
        frmSearch = New frmCommonSearch()
        frmSearch.pcSearchFormCap = ""
        With frmSearch
            .pcColWidth = ""
            .Height = 348
            .SearchSQL = mcQuery
            If pcMultiFirm = "Y" Then
                .SearchFiledsList = ""
            Else
                .SearchFiledsList = ""
            End If
            .ShowDialog(Me)
        End With
        retValues = Split(frmSearch.pcSearchRetString, "", -1, CompareMethod.Text)
        ' Fewer than two returned parts means no selection is acted on.
        If retValues.Count > 1 Then FindIndex(String.Format("BRCD={0}", retValues(1)), retValues(0), True, False)
    End Sub

    ''' <summary>
    ''' A Nothing return from the browse form means it was closed without a choice, and nothing is
    ''' located.
    ''' </summary>
    Private Sub BrowseRecord()
        Dim mcQuery As String = cCarryBrokHandler.getCarryBrok(pccmpid, 1, "", "", pcMultiFirm, pcDbType)
        Dim frmBrowseForm As New FrmCommonBrowse()
        Dim retValues() As String
        With frmBrowseForm
            .pcBrowFormCap = ""
            .pcColWidth = ""
            .pcBrowQuery = mcQuery
            .pcBrowseInputString = ""
            .mbmultivalue = True
            .ShowDialog(Me)
            If .pcBrowRetString Is Nothing Then Exit Sub
        End With
        retValues = Split(frmBrowseForm.pcBrowRetString, "", -1, CompareMethod.Text)
        If retValues.Count > 1 Then
            Dim mcFind As String = "" & retValues(1) & ""
            FindIndex(mcFind, retValues(0), True, False)
        End If
    End Sub

    ''' <summary>
    ''' Menu-bar entry point; forwards straight to AddRecord.
    ''' </summary>
    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        AddRecord()
    End Sub

    Public Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        BrowseRecord()
    End Sub

    Public Sub frmDelete() Implements IZensatroOperation.frmDelete
        DeleteRecord()
    End Sub

    Public Sub frmEdit() Implements IZensatroOperation.frmEdit
        EditRecord()
    End Sub

#End Region

End Class
