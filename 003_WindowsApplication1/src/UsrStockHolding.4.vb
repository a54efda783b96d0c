' Loads one account's charges and brokerage setup into several grids by running a series of
' queries built from ResString fragments, with pAcNo, pBranch and other inputs spliced in as text.
' The first values returned go into fixed rows of GrVwBankChgDet and into the acopeningcharges and
' stampdutycharges fields. Four brokerage result sets are bound to grids on
' gMainForm.loUsrLDDetails. Some steps read that control's first grVwdpdetails row and its branch
' code text, so it must be filled before this runs. Option Compare Text makes this file's string
' comparisons, such as the lvBrokType check, case-insensitive.
Option Compare Text

Imports AppGlobals

Partial Public Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs its steps in a fixed order: opening charge, conditional stamp duty, brokerage type,
    ''' then four brokerage grids. Any exception is logged and swallowed. The steps after the
    ''' failing one are then skipped, but fields and cells already set keep their new values.
    ''' </summary>
    Private Sub AccountChargesFill(ByVal pBranch As String, ByVal pAcNo As String)
        Dim lvSql As String = ""
        Dim lvErrMsg As String = ""
        Dim lvKey As String = ""
        Dim lvBrokType As String = ""
        Dim lvi As Integer = 0
        Dim lvj As Integer = 0
        Dim lvlTable As New DataTable
        Try
            lvSql = ""
            lvSql &= ResString(3577566) & pAcNo & ResString(14452)
            ' Doubling quotes keeps a scheme code such as O'Brien inside one SQL literal as
            ' O''Brien. Only this input is escaped here.
            lvSql &= ResString(2656812) & cTxtSchemeCode.Text.Trim.Replace("'", "''") & ResString(4414)
            lvlTable = GetData(lvSql, gConString, gDbProvider, gSchemas(0), lvErrMsg, Nothing)
            If lvlTable.Rows.Count > 0 Then
                If GrVwBankChgDet.RowCount > 0 Then
                    ' Row 0 of GrVwBankChgDet holds the opening charge and row 3 the stamp duty,
                    ' so that grid's row order must stay fixed. The check only ensures at least
                    ' one row exists.
                    GrVwBankChgDet.SetRowCellValue(0, ResString(1438061), lvlTable.Rows(0)(ResString(3577716)).ToString.Trim)
                    ' Locks the charge column against edits once a value has been loaded.
                    GrVwBankChgDet.Columns(ResString(1438061)).OptionsColumn.AllowEdit = False
                    ' The cell gets the raw text, but the field gets CLng of it. 12.5 becomes 12
                    ' under banker's rounding, and non-numeric text throws and ends the method in
                    ' the Catch.
                    acopeningcharges = CLng(lvlTable.Rows(0)(ResString(3577716)).ToString.Trim)
                End If
            End If

            If gMainForm.loUsrLDDetails.grVwdpdetails.RowCount > 0 Then
                ' Both cells of the first grVwdpdetails row must be non-blank before the
                ' stamp-duty lookup runs. And (not AndAlso) evaluates both sides even when the
                ' first is blank.
                If gMainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, ResString(1542136)).ToString.Trim <> "" And
                gMainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, ResString(1542326)).ToString.Trim <> "" Then
                    lvSql = ""
                    lvSql &= ResString(3577741)
                    lvSql &= ResString(3577830) & gMainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, ResString(1542136)).ToString.Trim & ResString(14452)
                    lvSql &= ResString(3577867) & gMainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, ResString(1542326)).ToString.Trim & ResString(14452)
                    lvSql &= ResString(3577896)

                    lvlTable = GetData(lvSql, gConString, gDbProvider, gSchemas(0), lvErrMsg, Nothing)
                    ' Stamp duty is fetched when the lookup above finds any row, or when the third
                    ' cell of that same grid row equals ResString(2193). Or also evaluates both
                    ' sides.
                    If lvlTable.Rows.Count > 0 Or gMainForm.loUsrLDDetails.grVwdpdetails.GetRowCellValue(0, ResString(1538801)).ToString.Trim = ResString(2193) Then
                        lvSql = ""
                        lvSql &= ResString(2658677)
                        lvSql &= ResString(2658845)
                        ' The branch used here comes from loUsrLDDetails.ctxtldbranchcode, not
                        ' from pBranch.
                        lvSql &= ResString(2658966) & gMainForm.loUsrLDDetails.ctxtldbranchcode.Text.Trim & ResString(2659007) & pAcNo & ResString(969985)
                        lvSql &= ResString(2659048) & pAcNo & ResString(14452)

                        lvlTable = GetData(lvSql, gConString, gDbProvider, gSchemas(0), lvErrMsg, Nothing)

                        If lvlTable.Rows.Count > 0 Then
                            If GrVwBankChgDet.RowCount > 0 Then
                                ' Writes row 3 while only checking RowCount > 0, so the grid must
                                ' already contain its full set of charge rows.
                                GrVwBankChgDet.SetRowCellValue(3, ResString(1438061), lvlTable.Rows(0)(ResString(2659089)).ToString.Trim)
                                stampdutycharges = CLng(lvlTable.Rows(0)(ResString(2659089)).ToString.Trim)
                            End If
                        End If
                    End If
                End If
            End If

            lvSql = ""
            lvSql &= ResString(1638399)
            lvSql &= ResString(2471882) & pAcNo & ResString(14452)
            lvlTable = GetData(lvSql, gConString, gDbProvider, gSchemas(0), lvErrMsg, Nothing)
            If lvlTable.Rows.Count > 0 Then
                ' When no row is found, lvBrokType stays "". The optional fragment
                ' ResString(1639746) is then left out of all four brokerage queries below.
                lvBrokType = lvlTable.Rows(0)(ResString(1638630)).ToString.Trim
            End If
            lvlTable = Nothing

            ' Each of the four brokerage blocks follows one pattern: build the query, fetch, and
            ' bind only when rows come back. An empty or Nothing result leaves whatever the target
            ' grid showed before.
            lvSql = ""
            lvSql &= ResString(3577939)
            lvSql &= ResString(3578189)
            lvSql &= ResString(3578491)
            lvSql &= ResString(3578608)
            lvSql &= ResString(2472908) & pAcNo & ResString(14452)
            lvSql &= ResString(3578760) & pAcNo & ResString(14452)
            lvSql &= ResString(3578829) & pBranch & ResString(14452)
            lvSql &= ResString(2473173)
            lvSql &= ResString(1640201)
            lvSql &= ResString(1639173)
            lvSql &= ResString(1639399)
            lvSql &= ResString(1639531) & pAcNo & ResString(14452)
            lvSql &= ResString(1639602)
            lvSql &= ResString(2473431)
            lvSql &= ResString(3578902)
            lvSql &= ResString(3579074) & pAcNo & ResString(14452)
            lvSql &= ResString(3578829) & pBranch & ResString(3579147)
            ' The same brokerage-type test is repeated in each block, so the four queries gain or
            ' lose this clause together.
            If lvBrokType = ResString(2134) Then lvSql &= ResString(1639746)
            lvSql &= ResString(1639837)

            lvlTable = GetData(lvSql, gConString, gDbProvider, gSchemas(0), lvErrMsg, Nothing)

            If lvlTable IsNot Nothing Then
                If lvlTable.Rows.Count > 0 Then
                    ' Binding the DefaultView shows the rows in the LD-details grid.
                    ' BestFitColumns then sizes the columns to the loaded content.
                    gMainForm.loUsrLDDetails.grconldjobbingbrokerage.DataSource = lvlTable.DefaultView
                    gMainForm.loUsrLDDetails.grvwldjobbingbrokerage.BestFitColumns()
                End If
            End If
            lvlTable = Nothing

            ' Same pattern as the block above, with its own fragments and pBranch, filling the
            ' delivery brokerage grid.
            lvSql = ""
            lvSql &= ResString(3579154)
            lvSql &= ResString(3579406)
            lvSql &= ResString(3579708)
            lvSql &= ResString(3579825)
            lvSql &= ResString(2472908) & pAcNo & ResString(14452)
            lvSql &= ResString(3579977) & pAcNo & ResString(14452)
            lvSql &= ResString(3580046) & pBranch & ResString(14452)
            lvSql &= ResString(2475017)
            lvSql &= ResString(1640201)
            lvSql &= ResString(2475277)
            lvSql &= ResString(1639399)
            lvSql &= ResString(1639531) & pAcNo & ResString(14452)
            lvSql &= ResString(1639602)
            lvSql &= ResString(2473431)
            lvSql &= ResString(3580119)
            lvSql &= ResString(3580291) & pAcNo & ResString(14452)
            lvSql &= ResString(3580046) & pBranch & ResString(3579147)
            If lvBrokType = ResString(2134) Then lvSql &= ResString(1639746)
            lvSql &= ResString(1639837)

            lvlTable = GetData(lvSql, gConString, gDbProvider, gSchemas(0), lvErrMsg, Nothing)

            If lvlTable IsNot Nothing Then
                If lvlTable.Rows.Count > 0 Then
                    gMainForm.loUsrLDDetails.grconlddeliverybrokerage.DataSource = lvlTable.DefaultView
                    gMainForm.loUsrLDDetails.grvwlddeliverybrokerage.BestFitColumns()
                End If
            End If
            lvlTable = Nothing

            ' Same pattern again. Here pBranch is spliced before the second pAcNo, and the result
            ' goes to the turnover brokerage grid.
            lvSql = ""
            lvSql &= ResString(3580364)
            lvSql &= ResString(3580624)
            lvSql &= ResString(3580934)
            lvSql &= ResString(3581053)
            lvSql &= ResString(2472908) & pAcNo & ResString(14452)
            lvSql &= ResString(3581211) & pBranch & ResString(14452)
            lvSql &= ResString(3581286) & pAcNo & ResString(14452)
            lvSql &= ResString(2476803)
            lvSql &= ResString(1640201)
            lvSql &= ResString(1640453)
            lvSql &= ResString(1639399)
            lvSql &= ResString(1639531) & pAcNo & ResString(14452)
            lvSql &= ResString(1639602)
            lvSql &= ResString(2473431)
            lvSql &= ResString(3581357)
            lvSql &= ResString(3581531) & pAcNo & ResString(14452)
            lvSql &= ResString(3581211) & pBranch & ResString(3579147)
            If lvBrokType = ResString(2134) Then lvSql &= ResString(1639746)
            lvSql &= ResString(1639837)

            lvlTable = GetData(lvSql, gConString, gDbProvider, gSchemas(0), lvErrMsg, Nothing)

            If lvlTable IsNot Nothing Then
                If lvlTable.Rows.Count > 0 Then
                    gMainForm.loUsrLDDetails.grconldturnoverbrokerage.DataSource = lvlTable.DefaultView
                    gMainForm.loUsrLDDetails.grvwldturnoverbrokerage.BestFitColumns()
                End If
            End If
            lvlTable = Nothing

            ' The last block fills the extra brokerage grid. Its results are fitted through
            ' grvwextrabrokerage, which has no "ld" prefix, unlike the other three views.
            lvSql = ""
            lvSql &= ResString(3581606)
            lvSql &= ResString(3581872)
            lvSql &= ResString(3582188)
            lvSql &= ResString(3582309)
            lvSql &= ResString(2478248) & pAcNo & ResString(14452)
            lvSql &= ResString(3582465) & pBranch & ResString(14452)
            lvSql &= ResString(3582542) & pAcNo & ResString(14452)
            lvSql &= ResString(2478517)
            lvSql &= ResString(1640201)
            lvSql &= ResString(2475277)
            lvSql &= ResString(1639399)
            lvSql &= ResString(1639531) & pAcNo & ResString(14452)
            lvSql &= ResString(1639602)
            lvSql &= ResString(2473431)
            lvSql &= ResString(3582615)
            lvSql &= ResString(3582791) & pAcNo & ResString(14452)
            lvSql &= ResString(3582868) & pBranch & ResString(3579147)
            If lvBrokType = ResString(2134) Then lvSql &= ResString(1639746)
            lvSql &= ResString(1639837)

            lvlTable = GetData(lvSql, gConString, gDbProvider, gSchemas(0), lvErrMsg, Nothing)

            If lvlTable IsNot Nothing Then
                If lvlTable.Rows.Count > 0 Then
                    gMainForm.loUsrLDDetails.grconldextrabrokerage.DataSource = lvlTable.DefaultView
                    gMainForm.loUsrLDDetails.grvwextrabrokerage.BestFitColumns()
                End If
            End If
            lvlTable = Nothing

        Catch ex As Exception
            ' Errors are only logged here and never reach the caller, so callers cannot tell a
            ' failed load from an empty one.
            ExceptionLog(ex, Nothing)
        End Try
    End Sub
End Class
