' Option Compare Text makes every string "=" below case-insensitive, including the pcOperationMode
' checks. The code handles the prefix master form's toolbar and keyboard events: search, save,
' print, refresh, cancel and record navigation. pcOperationMode controls which handlers act: add
' or modify mode allows cancel and key filtering, blocks navigation and firm-grid reloads, and an
' empty mode disables the settlement lookup. Search results come back as one string split on
' gccINDEXSPACE, whose parts feed FillControle. The navigator position then drives the focused row
' of the prefix grid.
Option Compare Text

Imports System
Imports Microsoft.VisualBasic
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmLDPrefixMast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to True by the firm-grid row click just before FillControle reloads the controls from
    ''' that row.
    ''' </summary>
    Private pbResetGridFlag As Boolean
    ''' <summary>
    ''' Compared against gcADD, gcModify and the empty string, and set to "GRIDSAVE" by save, so it
    ''' decides which handlers act.
    ''' </summary>
    Private pcOperationMode As String

#Region "Search Option"
    Private Sub SearchOption_Click() Handles Me.SearchClick
        Try
            Dim ll_st_frmCommonSearch As New frmCommonSearch
            Dim lcCommonSearch As String = ""
            lcCommonSearch = ""
            ' The search SQL is the plain concatenation of gcCmpn and gcClientName, with nothing
            ' placed between them.
            lcCommonSearch = lcCommonSearch & goclsCommonFunctionality.goclsCommonStringdata.gcCmpn
            lcCommonSearch = lcCommonSearch & goclsCommonFunctionality.goclsCommonStringdata.gcClientName
            ' Cleared first so that a value left over from an earlier lookup is not read as this
            ' search's result.
            goclsCommonFunctionality.pcRetString = ""
            With ll_st_frmCommonSearch
                .pcSearchFormCap = goclsCommonFunctionality.goclsCommonStringdata.gcExchangeName & Me.Text
                .StartPosition = FormStartPosition.CenterParent
                .SearchSQL = lcCommonSearch
                .OrderBy = goclsCommonFunctionality.goclsCommonStringdata.gcCompanySrhColumn
                .SearchFiledsList = goclsCommonFunctionality.goclsCommonStringdata.gcPrefixSrhColumn
            End With

            ll_st_frmCommonSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            Dim result = ll_st_frmCommonSearch.ShowDialog(Me)

            ' An empty return string means nothing was picked. Otherwise the split must yield at
            ' least four parts, or indexing throws and the catch below reports it.
            If Not ll_st_frmCommonSearch.pcSearchRetString = "" Then
                Dim ln_st_rows() As String
                ln_st_rows = Split(ll_st_frmCommonSearch.pcSearchRetString, gccINDEXSPACE)
                FillControle(ln_st_rows(0).Trim, ln_st_rows(1).Trim, ln_st_rows(2).Trim, ln_st_rows(3).Trim)
                ' Setting the navigator position raises PositionChanged, which moves the prefix
                ' grid's focused row to the chosen record.
                dnFillDisplay.Position = ll_st_frmCommonSearch.pnNetPosition
            End If
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Calling General save while save button click"
    Private Sub btnSave_Click() Handles Me.SaveClick
        Try
            'Rights checking
            Dim pcEx_Code As String
            Dim pcCurrRef As String
            pcEx_Code = gcProgramCode
            pcCurrRef = ""

            ' If the rights check for gcProgramCode fails, the handler returns silently with no
            ' message.
            If goclsCommonFunctionality.RightsForPgms(pcEx_Code, pcCurrRef) = False Then Exit Sub

            ' A blank exchange stops the save before any confirmation is asked.
            If Not leexchange.Text.Trim = "" Then
                If XtraMessageBox.Show("Confirm Save?", "<" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ' The mode is set to GRIDSAVE before cROWCLICKV2 is entered, so it is already
                    ' in place during that call.
                    pcOperationMode = "GRIDSAVE"
                    cROWCLICKV2()
                End If
            Else
                Dim ll_ds_nfoDialog As DialogResult = XtraMessageBox.Show("Exchange cannot be blank.", "<" & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Calling General Print while Print_ItemClick click event"
    Private Sub PrinttoItem_ItemClick() Handles Me.PrintClick
        Dim fn_rowcnt As String
        Dim lcFileName As String
        Dim pdDtTime As DateTime = Now()
        fn_rowcnt = gcPREFIXPRINT
        ' The name is gcPREFIXPRINT, then the current time in gcClientDateTimeFormat, then
        ' gcExcelFileExt, so each print's file name follows the clock.
        lcFileName = fn_rowcnt & pdDtTime.ToString(gcClientDateTimeFormat) & gcExcelFileExt

        Try
            ' The grid is written to the file first, and DMLForPrint then receives the same path
            ' with the grid's column and row counts.
            grvwPrefixNumber.ExportToXlsx(goclsCommonFunctionality.gcdestpath & gccDEPARTMENT_CODESLASH & lcFileName)
            goclsCommonFunctionality.DMLForPrint(goclsCommonFunctionality.gcdestpath & gccDEPARTMENT_CODESLASH & lcFileName, Reportheader, Reportfooter, grvwPrefixNumber.Columns.Count, grvwPrefixNumber.RowCount, "")
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Call Form Close On Escape"
    Private Sub frmPrefixMast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' Escape only asks for confirmation while adding or modifying. Choosing Yes
                ' discards the edit through FormClearfun.
                If pcOperationMode = gcADD Or pcOperationMode = gcModify Then
                    If XtraMessageBox.Show("Confirm Cancel?", "<" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then FormClearfun()
                End If
            End If
            'Shortcut keys for previous and next record
            If Not pcOperationMode = gcADD And Not pcOperationMode = gcModify Then
                ' P and N move between records only outside add or modify, so typing those letters
                ' into fields during an edit does not change the record.
                If e.KeyCode = Keys.P Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    dnFillDisplay.Buttons.DoClick(dnFillDisplay.Buttons.Next)
                End If
            End If
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        End Try
    End Sub
#End Region

#Region "RefreshForm While FormLoad and PerformClick of FormButtonClick"
    Private Sub RefreshForm_Click() Handles Me.RefreshClick
        Try
            FormClearfun()
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        End Try
    End Sub
#End Region

#Region "OnSizeChangeEvent"
    Private Sub frmLDPrefixMast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' When maximized, the menu form's logo and motto controls are pushed behind other
            ' controls.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Search option for settlement"
    Private Sub ctxtSettlement_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtSettlement.KeyDown
        Dim llCommonSearch As frmCommonSearch = Nothing
        Dim lcCommonSearch As String = ""
        Try
            ' With no operation mode active, F2 does not open the settlement lookup.
            If pcOperationMode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                llCommonSearch = New frmCommonSearch
                goclsCommonFunctionality.pcRetString = ""
                lcCommonSearch = ""

                lcCommonSearch = lcCommonSearch & goclsCommonFunctionality.goclsCommonStringdata.gcSettlementSQL
                With llCommonSearch
                    .pcSearchFormCap = goclsCommonFunctionality.goclsCommonStringdata.gcOptonSettlement
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchSQL = lcCommonSearch
                    .SearchFiledsList = goclsCommonFunctionality.goclsCommonStringdata.gcSettlementarray
                    .OrderBy = goclsCommonFunctionality.goclsCommonStringdata.gcSettlementSrhColumn
                End With
                llCommonSearch.ShowDialog(Me)
                If Not llCommonSearch.pcSearchRetString = "" Then
                    Dim st_rows() As String
                    st_rows = Split(llCommonSearch.pcSearchRetString, gccINDEXSPACE)
                    ' Only the fourth field (index 3) of the selected row is copied into the
                    ' settlement box.
                    ctxtSettlement.Text = st_rows(3).ToString

                End If
            End If
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        Finally
            ' Disposed in Finally so the dialog is released even when an exception occurs. The
            ' Nothing check covers keys other than F2, where no dialog was created.
            If llCommonSearch IsNot Nothing Then llCommonSearch.Dispose()
        End Try
    End Sub
#End Region

#Region "Allow only alphabet for settlement"

    Private Sub ctxtSettlement_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtSettlement.KeyPress
        Try
            If pcOperationMode = gcADD Or pcOperationMode = gcModify Then
                Dim cls As New clsValidate.CustomValidationRule
                ' Keys are checked against gcAlphabet and gcTabSpace. A rejected key is replaced
                ' with Chr(0), which stops it from reaching the box.
                Dim pbValidate As Boolean = cls.Validate(sender, e.KeyChar, gcAlphabet, gcTabSpace, False)
                If Not pbValidate Then
                    e.KeyChar = Chr(0)
                End If
            End If
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        End Try
    End Sub

#End Region

#Region "On Click Firm"

    Private Sub ccboFirmnumber_KeyDown(sender As Object, e As KeyEventArgs) Handles ccboFirmnumber.KeyDown
        'Drop down arrow in checklistinboxit - keydown
        If e.KeyCode = Keys.Space Then
            ' Space opens the firm checklist popup from the keyboard.
            ccboFirmnumber.ShowPopup()
        End If
    End Sub

#End Region

#Region "Refresh Grid On Firm Number"

    Private Sub grvwFirmDetail_RowCellClick(sender As System.Object, e As RowCellClickEventArgs) Handles grvwFirmDetail.RowCellClick
        Try
            ' Ignored during add or modify so a click cannot overwrite controls that are being
            ' edited.
            If pcOperationMode = gcADD Or pcOperationMode = gcModify Then Exit Sub
            pbResetGridFlag = True
            ' Reloads using the focused row's firm number, combined with the exchange, book type
            ' and settlement currently on screen.
            FillControle(grvwFirmDetail.GetRowCellValue(grvwFirmDetail.FocusedRowHandle, gcFirmnumber), leexchange.Text.Trim, leBookType.EditValue, ctxtSettlement.Text.Trim)
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        End Try
    End Sub

#End Region

#Region "GridShiftKeyShortCut"
    Private Sub dnFillDisplay_PositionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dnFillDisplay.PositionChanged
        Try
            ' A negative position, meaning the navigator has no record, is skipped. Otherwise the
            ' position becomes the row handle directly, so position 2 focuses row handle 2.
            If Not dnFillDisplay.Position < 0 Then grvwPrefixNumber.FocusedRowHandle = dnFillDisplay.Position
        Catch ex As Exception
            goclsCommonFunctionality.ShowException(ex, Me)
        End Try
    End Sub
#End Region

End Class
