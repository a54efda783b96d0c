' Option Compare Text makes string comparisons in this partial form case-insensitive, so the
' toolbar item names and the empty-string checks below match regardless of case. The four Fill
' methods ask objclsModification.getFatcaModification for a query using a numeric selector, then
' bind the resulting DataView to a lookup editor on UsrFATCADet1. LD_Search and LD_Browse each
' open a modal picker, turn its return string into a record key and reload the form through the
' Fill routines. brMainMenu_ItemClick raises one of the five events so that subscribers handle the
' actual work.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR

Partial Public Class FrmFatcaModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used by LD_Search to clear every control before a selected record is reloaded.
    ''' </summary>
    Dim CommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Holds the numeric value parsed from the fifth field of the search return string, and is
    ''' passed to FillMaRKDetail and FillFatcaModification.
    ''' </summary>
    Dim PbLd As Double
    ''' <summary>
    ''' Builds the query text for every lookup and dialog in this file; the methods differ mainly in
    ''' the selector number and arguments they pass.
    ''' </summary>
    Dim objclsModification As New clsModification

    ''' <summary>
    ''' Raised only from brMainMenu_ItemClick; the form does no saving or navigation here itself.
    ''' </summary>
    Public Event FunSave As FunSaveEventHandler
    Public Event FunOk As FunOkEventHandler
    Public Event FunNext As FunNextEventHandler
    Public Event FunCancel As FunCancelEventHandler
    Public Event FunPrevious As FunPreviousEventHandler

    ''' <summary>
    ''' Binds leFatcaEntityCategory using selector 9. FillFatcaNonEntityCategoryNFFI binds the same
    ''' editor with selector 10, so whichever runs last decides the list. Display and value both use
    ''' XHFatcaCatid_ffi, so EditValue is the visible text rather than the hidden code column.
    ''' </summary>
    Public Sub FillFatcaNonEntityCategoryFFI()
        Dim lcQuery As String = ""
        Dim lcNofRecord As String = ""
        Try

            lcQuery = objclsModification.getFatcaModification(PbAppId, 9, "", "", "", "", "", "", "", PbFinYear)
            With UsrFATCADet1.leFatcaEntityCategory
                .Properties.DataSource = LD_CreateDataTable(lcQuery, PbConn, gblDbParamDC, gblDbParamV(0), lcNofRecord, PbFinYear).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                ' With automatic dropdown turned off, Space becomes the key that opens and closes
                ' the popup.
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                ' Columns are added only on the first call, so repeated fills reuse the same two
                ' columns instead of duplicating them.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("XHFactaECcode", 50, "XHFactaECcode"))
                    .Properties.Columns.Add(New LookUpColumnInfo("XHFatcaCatid_ffi", 50, "XHFatcaCatid_ffi"))
                End If
                .Properties.DisplayMember = "XHFatcaCatid_ffi"
                .Properties.ValueMember = "XHFatcaCatid_ffi"
                ' Runs on every call, so the code column stays hidden even when the columns were
                ' created earlier.
                .Properties.Columns("XHFactaECcode").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            ' Errors go to LW_FatalErrors with no owner form, unlike the toolbar handler, which
            ' passes Me.
            LW_FatalErrors(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same binding as FillFatcaNonEntityCategoryFFI, but the data source comes from selector 10
    ''' and replaces any list that selector 9 loaded.
    ''' </summary>
    Public Sub FillFatcaNonEntityCategoryNFFI()
        Dim lcQuery As String = ""
        Dim lcNofRecord As String = ""
        Try

            lcQuery = objclsModification.getFatcaModification(PbAppId, 10, "", "", "", "", "", "", "", PbFinYear)
            With UsrFATCADet1.leFatcaEntityCategory
                .Properties.DataSource = LD_CreateDataTable(lcQuery, PbConn, gblDbParamDC, gblDbParamV(0), lcNofRecord, PbFinYear).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("XHFactaECcode", 50, "XHFactaECcode"))
                    .Properties.Columns.Add(New LookUpColumnInfo("XHFatcaCatid_ffi", 50, "XHFatcaCatid_ffi"))
                End If
                .Properties.DisplayMember = "XHFatcaCatid_ffi"
                .Properties.ValueMember = "XHFatcaCatid_ffi"
                .Properties.Columns("XHFactaECcode").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            LW_FatalErrors(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Binds leFatcaFFiCategory using selector 11. XHFatcaCatcodeFFI is hidden, and the description
    ''' serves as both display text and value. FillFatcaNonffiCategoryNFI shares this editor.
    ''' </summary>
    Public Sub FillFatcaNonffiCategoryFI()
        Dim lcQuery As String = ""
        Dim lcNofRecord As String = ""
        Try

            lcQuery = objclsModification.getFatcaModification(PbAppId, 11, "", "", "", "", "", "", "", PbFinYear)
            With UsrFATCADet1.leFatcaFFiCategory
                .Properties.DataSource = LD_CreateDataTable(lcQuery, PbConn, gblDbParamDC, gblDbParamV(0), lcNofRecord, PbFinYear).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("XHFatcaCatcodeFFI", 20, "XHFatcaCatcodeFFI"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Xhfatcacatdescffi", 20, "Xhfatcacatdescffi"))
                End If
                .Properties.DisplayMember = "Xhfatcacatdescffi"
                .Properties.ValueMember = "Xhfatcacatdescffi"
                .Properties.Columns("XHFatcaCatcodeFFI").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            LW_FatalErrors(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same setup as FillFatcaNonffiCategoryFI with selector 12, and it replaces the editor's
    ''' current list.
    ''' </summary>
    Public Sub FillFatcaNonffiCategoryNFI()
        Dim lcQuery As String = ""
        Dim lcNofRecord As String = ""
        Try

            lcQuery = objclsModification.getFatcaModification(PbAppId, 12, "", "", "", "", "", "", "", PbFinYear)
            With UsrFATCADet1.leFatcaFFiCategory
                .Properties.DataSource = LD_CreateDataTable(lcQuery, PbConn, gblDbParamDC, gblDbParamV(0), lcNofRecord, PbFinYear).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("XHFatcaCatcodeFFI", 20, "XHFatcaCatcodeFFI"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Xhfatcacatdescffi", 20, "Xhfatcacatdescffi"))
                End If
                .Properties.DisplayMember = "Xhfatcacatdescffi"
                .Properties.ValueMember = "Xhfatcacatdescffi"
                .Properties.Columns("XHFatcaCatcodeFFI").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            LW_FatalErrors(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Matches the clicked item's Name against five captions, case-insensitively because of Option
    ''' Compare Text. For example, an item named "next" raises FunNext, and any unmatched name does
    ''' nothing.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try

            Select Case e.Item.Name
                Case "Save"
                    RaiseEvent FunSave()
                    Exit Sub
                Case "Ok"
                    RaiseEvent FunOk()
                    Exit Sub
                Case "Next"
                    RaiseEvent FunNext()
                    Exit Sub
                Case "Previous"
                    RaiseEvent FunPrevious()
                    Exit Sub
                Case "Cancel"
                    RaiseEvent FunCancel()
                    Exit Sub
            End Select

        Catch ex As Exception
            LW_FatalErrors(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the shared PbCommonSearchString before showing the dialog. An empty return string means
    ''' nothing was chosen and the form is left as it is.
    ''' </summary>
    Private Sub LD_Search() Handles Me.FunSearch
        Dim UserSearchForm As New frmCommonSearch
        Dim RetString As System.Windows.Forms.DialogResult
        Try

            '----------------------
            PbCommonSearchString = "ApplyBranch"
            RetString = UserSearchForm.ShowDialog(Me)
            If UserSearchForm.pcSearchRetString <> "" Then
                Dim RetStrArr As String()
                ' The return string is comma-separated. For "A1,b,c,d,42", PbAppId becomes "A1"
                ' and PbLd becomes 42. Fewer than five fields, or a non-numeric fifth field,
                ' throws, and the exception goes to LW_FatalErrors.
                RetStrArr = Split(UserSearchForm.pcSearchRetString, ",")
                PbAppId = RetStrArr(0).ToString
                PbLd = CDbl(RetStrArr(4).ToString)
                ' Clearing first means fields the fill routines leave unset do not keep values
                ' from the previous record.
                CommFunc.LD_ClearControls(Me)
                FillMaRKDetail(PbLd)
                FillFatcaModification(PbLd)
                FillUccCategoryLookup(UsrFATCADet1.leFatcaUccCategory)
                FillUccCategoryLookup(UsrFATCADet1.leFatcaSHUccCategory)
                FillUccCategoryLookup(UsrFATCADet1.leFatcaTHUccCategory)
                Me.DnFillDisplay.Position = UserSearchForm.pnNetPosition
            End If
            ' Runs whether or not a record was picked, so transmitting stays disabled after any
            ' search.
            Me.cmdTransmit.Enabled = False

        Catch ex As Exception
            LW_FatalErrors(ex, Nothing)
        Finally
            ' The dialog is disposed in Finally, so it is released even when parsing or filling
            ' throws.
            UserSearchForm.Dispose()
        End Try
    End Sub

    Private Sub LD_Browse() Handles Me.FunBrowse
        Dim UserController As FrmCommonBrowse = Nothing
        Try
            UserController = New FrmCommonBrowse

            ' Selector 4 builds the browse list limited by PbBranchId and a link condition on
            ' XBLinkId.
            Dim lcQuery As String = objclsModification.getFatcaModification(PbAppId, 4, "", "", "", PbBranchId, 1, LD_GetLinkCondition("AND XBLinkId", ""), "" _
                                , PbFinYear)

            With UserController
                .pcBrowFormCap = "Browse of Form " + Me.Text
                .Width = 500
                .pcBrowQuery = lcQuery
                ' Comma-separated column headings for the browse grid.
                .pcBrowseInputString = "Branchood Code,Branch Name,Type"
            End With
            Dim DiagRes As DialogResult = UserController.ShowDialog(Me)
            ' Exit Sub still runs the Finally block, but on this path cmdTransmit is not disabled
            ' and the navigator position is not changed.
            If UserController.pcBrowRetString = String.Empty Then Exit Sub
            Dim objclserror_FunBrowse As New clsValidate
            ' Selector 13 turns the browsed row's return string into a record key through
            ' clsValidate.GetRecord. An empty key skips reloading, though the position and
            ' transmit steps below still run.
            Dim lcQueryBro As String = objclsModification.getFatcaModification(PbAppId, 13, "", UserController.pcBrowRetString, "", "", "", "", "" _
                            , PbFinYear)
            Dim lcBrowRetString As String = objclserror_FunBrowse.GetRecord(lcQueryBro, PbFinYear)
            If lcBrowRetString <> "" Then
                FillMaRKDetail(lcBrowRetString)
                FillFatcaModification(lcBrowRetString)
                FillUccCategoryLookup(UsrFATCADet1.leFatcaUccCategory)
                FillUccCategoryLookup(UsrFATCADet1.leFatcaSHUccCategory)
                FillUccCategoryLookup(UsrFATCADet1.leFatcaTHUccCategory)
                ' Unlike LD_Search, browsing also refills all twelve ID-proof lookups across the
                ' three holder groups.
                FillFatcaIDproof(UsrFATCADet1.leFatcaIDProof1)
                FillFatcaIDproof(UsrFATCADet1.leFatcaIDProof2)
                FillFatcaIDproof(UsrFATCADet1.leFatcaIDProof3)
                FillFatcaIDproof(UsrFATCADet1.leFatcaIDProof4)
                FillFatcaIDproof(UsrFATCADet1.leFatcaSHIDProof1)
                FillFatcaIDproof(UsrFATCADet1.leFatcaSHIDProof2)
                FillFatcaIDproof(UsrFATCADet1.leFatcaSHIDProof3)
                FillFatcaIDproof(UsrFATCADet1.leFatcaSHIDProof4)
                FillFatcaIDproof(UsrFATCADet1.leFatcaTHIDProof1)
                FillFatcaIDproof(UsrFATCADet1.leFatcaTHIDProof2)
                FillFatcaIDproof(UsrFATCADet1.leFatcaTHIDProof3)
                FillFatcaIDproof(UsrFATCADet1.leFatcaTHIDProof4)
            End If
            Me.DnFillDisplay.Position = UserController.pnNetPosition
            Me.cmdTransmit.Enabled = False
        Catch ex As Exception
            LW_FatalErrors(ex, Me)
        Finally
            ' UserController stays Nothing if its constructor threw, so the check keeps Dispose
            ' from being called on Nothing.
            If UserController IsNot Nothing Then UserController.Dispose()
        End Try
    End Sub
End Class
