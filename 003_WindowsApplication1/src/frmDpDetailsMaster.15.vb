' Validates and fills in the focused row of the grVwdpdetails grid each time the user moves from
' one cell to another, acting on the column just left (e.PrevFocusedColumn). Leaving the interval
' id column sets up the row: a duplicate check, FetchLookupValues and LoadIntervalDetails calls,
' copying of the lFIN* and lPARAMVALUE results into cells, and YES/NO defaults. Leaving a flag
' column keeps colIntervalRange and the limit columns in step and locks or unlocks whole columns.
' Behaviour depends on the form-level strDPType and on gArrParams(16) ("VAT", "Accounts Minor" or
' anything else). Option Compare Text makes every string comparison here ignore case, including
' the YES/NO tests and those mode names.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ServiceModel
Imports CCMService.Entity
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub grVwdpdetails_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwdpdetails.FocusedColumnChanged

        Dim iCostDefineCol As Integer
        Dim grdpdetails As DevExpress.XtraGrid.Views.Grid.GridView

        Dim iChqRCnt As Integer
        Dim sShtName As String

        ' An empty strDPType means no DP type is set, so the grid is left untouched. A Nothing
        ' value also compares equal to "" here.
        If strDPType = "" Then Exit Sub
        ' Despite its name this holds a row handle, not a column. Negative handles, such as group
        ' or new-item rows, skip all the work below.
        iCostDefineCol = grVwdpdetails.FocusedRowHandle

        Try
            If iCostDefineCol >= 0 Then
                If grConDpDetails.DataSource Is Nothing Then Exit Sub
                grdpdetails = grVwdpdetails
                ' The 8-character rule is checked only when the user leaves a non-blank DP code
                ' cell. For example "ABC12345" passes, while "ABC123" shows the warning, sends
                ' focus back to the DP code column and stops, so none of the defaults below are
                ' applied.
                If Not grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, colDPCode).ToString.Trim = "" Then
                    If e.PrevFocusedColumn.FieldName = colDPCode Then
                        If Not grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, colDPCode).ToString.Trim.Length = 8 Then
                            Dim uss As DialogResult
                            uss = (XtraMessageBox.Show("SHORT NAME LENGTH SHOULD BE 8 CHARACTER", "VALIDATION", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))
                            grdpdetails.FocusedColumn = grdpdetails.Columns(colDPCode)
                            Exit Sub
                        End If
                    End If
                End If

                ' Everything below needs both the DP code and the cell in grid column index 1 to
                ' be filled. And evaluates both reads even when the first is blank. If either is
                ' blank, moving between cells changes nothing further.
                If Not grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colDPCode).ToString.Trim = "" And Not grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(1)).ToString.Trim = "" Then

                    If e.PrevFocusedColumn.FieldName = colDpId Then
                        ' Counts rows that share the focused row's DP code and interval id and
                        ' whose colChargeCode is not "YES". The focused row itself normally brings
                        ' the count to 1, so reaching 2 means another such row exists. Example:
                        ' rows 0 and 3 hold the same pair and row 3 is focused; row 0 makes 1, row
                        ' 3 makes 2 and the warning fires. A focused row whose own charge code is
                        ' "YES" is not counted, so two other matches are then needed.
                        For intrvlrow As Integer = 0 To grVwdpdetails.RowCount - 1
                            If grVwdpdetails.GetRowCellValue(intrvlrow, colDPCode).ToString.Trim() = grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, colDPCode).ToString.Trim And grVwdpdetails.GetRowCellValue(intrvlrow, colDpId).ToString.Trim() = grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, colDpId).ToString.Trim And grVwdpdetails.GetRowCellValue(intrvlrow, colChargeCode).ToString.Trim() <> "YES" Then
                                iChqRCnt += 1
                            End If
                            If iChqRCnt >= 2 Then
                                Dim uss As DialogResult
                                uss = (XtraMessageBox.Show("Interval already defined for " & grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, colDPCode).ToString.Trim & "-" & grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, colDpId).ToString.Trim & "", "Duplicate Record"))
                                ' On a duplicate only colShtname is blanked. The interval id stays
                                ' as typed and focus is not moved.
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colShtname, "")
                                Exit Sub
                            End If

                        Next

                        Dim StrSQl As String = "SELECT MAX(FINYR_MASTER.FINYRCODE),FINYR_MASTER.FINCODE FROM FINYR_MASTER GROUP BY FINYR_MASTER.FINCODE ORDER BY FINYR_MASTER.FINCODE DESC"

                        sShtName = ""

                        ' The query text and the typed interval id go to FetchLookupValues. A True
                        ' result lets the row be filled from the lFIN* values; a False result
                        ' clears the id.
                        If FetchLookupValues(StrSQl, grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colDpId).ToString.Trim, sShtName, "", "") = True Then
                            Dim hChrgCode As String = grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colDPCode).ToString.Trim
                            Dim hGLIntrvlCode As String = grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colDpId).ToString.Trim
                            ' The firm selection is captured before LoadIntervalDetails and
                            ' written back to leFirm afterwards, so the editor ends holding the
                            ' firm value it had on entry.
                            Dim hFirmCode As String = leFirm.EditValue

                            LoadIntervalDetails(hChrgCode, hGLIntrvlCode, hFirmCode)

                            leFirm.EditValue = hFirmCode

                            ' After the lookup, colChargeCode takes lFINCODE and colShtname takes
                            ' lFINSHORTCODE only if the user left it blank. colGLIntrvl always
                            ' takes lFINDESC.
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colChargeCode, lFINCODE)

                            If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colShtname).ToString.Trim = "" Then
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colShtname), lFINSHORTCODE)
                            End If

                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colGLIntrvl), lFINDESC)
                        Else
                            ' A failed lookup empties the interval id and returns focus to that
                            ' column for re-entry.
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colDpId, "")
                            grdpdetails.FocusedColumn = grdpdetails.Columns(colDpId)
                            Exit Sub
                        End If

                        ' Tests the value just copied from lFINCODE. "NO" means the row inherits
                        ' colIntervalId and colGLIntrvl from the row above, overwriting the
                        ' lFINDESC just written. On row handle 0 there is no row above, so the
                        ' handler returns here and none of the defaults further down are set.
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colChargeCode).ToString.Trim = "NO" Then

                            If grdpdetails.FocusedRowHandle > 0 Then
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colIntervalId, grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle - 1, colIntervalId).ToString)
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colGLIntrvl, grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle - 1, colGLIntrvl).ToString)
                            Else
                                Exit Sub
                            End If
                        Else
                            ' Otherwise colChrgtypes is forced to "NO", and a second
                            ' FetchLookupValues call keyed by "PARAM15" and lFINDESC supplies
                            ' colIntervalId through lPARAMVALUE. If that lookup fails,
                            ' colIntervalId keeps its old value.
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colChrgtypes, "NO")
                            Dim hrcol1 As String = "PARAM15"
                            Dim hrcolW As String = lFINDESC
                            If FetchLookupValues(hrcol1, hrcolW, "", "", "") = True Then
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colIntervalId), lPARAMVALUE)
                            End If
                        End If

                        ' Blank flag columns get "NO". Cells that already hold a value, including
                        ' one the user typed, are left as they are.
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colChrgtypes).ToString.Trim = "" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colChrgtypes, "NO")
                        End If
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colChrgGllCode).ToString.Trim = "" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colChrgGllCode), "NO")
                        End If
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colNotDPLimit).ToString.Trim = "" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colNotDPLimit, "NO")
                        End If

                        ' In Accounts Minor mode, a range that is already "NO" is rewritten with
                        ' the same value. In every other case colIntervalRange is set twice and
                        ' the second write wins: for example, colChrgtypes "NO" and colNotDPLimit
                        ' "YES" leave it at "YES".
                        If gArrParams(16) = "Accounts Minor" And grdpdetails.GetRowCellValue(iCostDefineCol, colIntervalRange).ToString.Trim = "NO" Then
                            grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "NO")
                        Else
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colIntervalRange), grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colChrgtypes).ToString)
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colIntervalRange), grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colNotDPLimit).ToString)
                        End If

                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colAdminType).ToString.Trim = "" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colAdminType, "NO")
                        End If
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colAdminChrgText).ToString.Trim = "" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colAdminChrgText, "NO")
                        End If
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colGtedWithLimit).ToString.Trim = "" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colGtedWithLimit, "NO")
                        End If
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colGrntrClubLimit).ToString.Trim = "" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colGrntrClubLimit, "NO")
                        End If
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colMemberLimitReqd).ToString.Trim = "" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colMemberLimitReqd, "NO")
                        End If
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colIncludeWorkingDayMortTD).ToString.Trim = "" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colIncludeWorkingDayMortTD, "NO")
                        End If

                        ' A newly set-up row starts with colOpSlno 0 and colReadOnlyAmount "YES".
                        ' Leaving the "Charge Value" column later flips the amount to "NO" only
                        ' once colOpSlno holds 1.
                        grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colOpSlno), 0)
                        grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colReadOnlyAmount), "YES")

                        ' For "DP-Accounts", colBankOrLoanNo continues from the row above, so a
                        ' previous value of 7 gives 8. Other DP types use the 1-based row
                        ' position, so row handle 4 gets 5. The number is recomputed each time the
                        ' interval id column is left.
                        If strDPType = "DP-Accounts" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colBankOrLoanNo), grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle - 1, grdpdetails.Columns(colBankOrLoanNo)) + 1)
                        Else
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colBankOrLoanNo), grdpdetails.FocusedRowHandle + 1)
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = colShtname Then
                        ' Leaving the short name passes an SQL prefix plus the DP code, interval
                        ' id and short name to checkDuplicateRecord. A False result returns at
                        ' once, skipping the trailing defaults at the end of the method.
                        If checkDuplicateRecord("SELECT COUNT(detls.SR_YEARID)CNTR FROM SR_YEAR detls where detls.SR_YEARID='", grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colDPCode).ToString.Trim, grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colDpId).ToString.Trim, grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colShtname).ToString.Trim) = False Then
                            Exit Sub
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = colChrgtypes Then
                        ' Leaving colChrgtypes re-derives colIntervalRange by rules set by
                        ' gArrParams(16). In "VAT" mode the range becomes "YES" only for a "YRLY"
                        ' interval id with charge type "YES"; either way the column stays
                        ' editable.
                        If gArrParams(16) = "VAT" Then
                            If grVwdpdetails.GetRowCellValue(iCostDefineCol, colDpId) = "YRLY" And grdpdetails.GetRowCellValue(iCostDefineCol, colChrgtypes).ToString.Trim = "YES" Then
                                grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "YES")
                                grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                            Else
                                grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "NO")
                                grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                            End If
                        ElseIf gArrParams(16) = "Accounts Minor" Then
                            ' If IsIntervalUsed reports the interval as used for this DP code and
                            ' ctxtLdCode, the range value is kept and the column locked. Otherwise
                            ' the range follows colChrgtypes and the column is unlocked.
                            ' OptionsColumn.AllowEdit belongs to the column, not the row, so
                            ' locking here locks colIntervalRange on every row until a later
                            ' branch unlocks it.
                            If grdpdetails.GetRowCellValue(iCostDefineCol, colChrgtypes).ToString.Trim = "YES" Then
                                If IsIntervalUsed(grVwdpdetails.GetRowCellValue(iCostDefineCol, colDpId).ToString, grVwdpdetails.GetRowCellValue(iCostDefineCol, colDPCode).ToString, ctxtLdCode.Text.ToString) Then
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = False
                                Else
                                    grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "YES")
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                                End If
                            Else
                                If IsIntervalUsed(grVwdpdetails.GetRowCellValue(iCostDefineCol, colDpId).ToString, grVwdpdetails.GetRowCellValue(iCostDefineCol, colDPCode).ToString, ctxtLdCode.Text.ToString) Then
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = False
                                Else
                                    grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "NO")
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                                End If
                            End If
                        Else
                            ' Any other mode copies the charge type straight into the range. A
                            ' "NO" charge type also resets colChnlColl to "NO".
                            If grdpdetails.GetRowCellValue(iCostDefineCol, colChrgtypes).ToString.Trim = "YES" Then
                                grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "YES")
                                grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                            Else
                                grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "NO")
                                grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                                grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colChnlColl), "NO")
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = colIntervalId Then
                        ' Only a DBNull interval id is refused; an empty string passes this check.
                        ' Focus goes back to the column just left.
                        If IsDBNull(grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colIntervalId)) Then
                            XtraMessageBox.Show("Short Name can't be Empty", "Validate")
                            grdpdetails.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        End If

                    ElseIf e.PrevFocusedColumn.Caption = "Charge Value" Then
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colOpSlno)) = 1 Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colReadOnlyAmount), "NO")
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = colChnlColl Then
                        ' colChnlColl "NO" clears colInstChrgTxt to DBNull and locks that column
                        ' for all rows. Any other value unlocks the column but keeps the existing
                        ' text.
                        If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colChnlColl)) = "NO" Then
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, grdpdetails.Columns(colInstChrgTxt), System.DBNull.Value)
                            grdpdetails.Columns(colInstChrgTxt).OptionsColumn.AllowEdit = False
                        Else
                            grdpdetails.Columns(colInstChrgTxt).OptionsColumn.AllowEdit = True
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = colNotDPLimit Then
                        ' colNotDPLimit "YES" sets colGtedWithLimit, colGrntrClubLimit,
                        ' colMemberLimitReqd and colIncludeWorkingDayMortTD to "YES". Any other
                        ' value sets those four, colIntervalRange and colChnlColl to "NO" and
                        ' unlocks the range column.
                        If grdpdetails.GetRowCellValue(iCostDefineCol, colNotDPLimit).ToString.Trim = "YES" Then
                            If gArrParams(16) = "Accounts Minor" Then
                                If IsIntervalUsed(grVwdpdetails.GetRowCellValue(iCostDefineCol, colDpId).ToString, grVwdpdetails.GetRowCellValue(iCostDefineCol, colDPCode).ToString, ctxtLdCode.Text.ToString) Then
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = False
                                Else
                                    grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "YES")
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                                End If
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colGtedWithLimit, "YES")
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colGrntrClubLimit, "YES")
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colMemberLimitReqd, "YES")
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colIncludeWorkingDayMortTD, "YES")
                                ' This runs after the IsIntervalUsed test, so in Accounts Minor
                                ' mode colIntervalRange always ends locked here, whichever way
                                ' that test went.
                                grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = False
                            Else
                                ' Other modes force the range to "YES" without a usage check and
                                ' leave it editable.
                                grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "YES")
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colGtedWithLimit, "YES")
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colGrntrClubLimit, "YES")
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colMemberLimitReqd, "YES")
                                grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colIncludeWorkingDayMortTD, "YES")
                                grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                            End If
                        Else
                            grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "NO")
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colGtedWithLimit, "NO")
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colGrntrClubLimit, "NO")
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colMemberLimitReqd, "NO")
                            grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colIncludeWorkingDayMortTD, "NO")
                            grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                            grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colChnlColl), "NO")
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = colIntervalRange Then
                        ' In Accounts Minor mode, leaving colIntervalRange resets it from
                        ' colChrgtypes unless the interval is used, so a typed range that
                        ' disagrees is overwritten. For example, charge type "YES" with a typed
                        ' "NO" ends as "YES". Other modes keep what was typed.
                        If gArrParams(16) = "Accounts Minor" Then
                            If grdpdetails.GetRowCellValue(iCostDefineCol, colChrgtypes).ToString.Trim = "YES" Then
                                If IsIntervalUsed(grVwdpdetails.GetRowCellValue(iCostDefineCol, colDpId).ToString, grVwdpdetails.GetRowCellValue(iCostDefineCol, colDPCode).ToString, ctxtLdCode.Text.ToString) Then
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = False
                                Else
                                    grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "YES")
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                                End If
                            Else
                                If IsIntervalUsed(grVwdpdetails.GetRowCellValue(iCostDefineCol, colDpId).ToString, grVwdpdetails.GetRowCellValue(iCostDefineCol, colDPCode).ToString, ctxtLdCode.Text.ToString) Then
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = False
                                Else
                                    grdpdetails.SetRowCellValue(iCostDefineCol, grdpdetails.Columns(colIntervalRange), "NO")
                                    grdpdetails.Columns(colIntervalRange).OptionsColumn.AllowEdit = True
                                End If
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = colDfltChrging Then
                        With grVwdpdetails
                            iCostDefineCol = .FocusedRowHandle
                            ' Resets colDfltChrging from 1 to 0 on every other row, so the focused
                            ' row ends as the only row holding 1. DBNull cells and values other
                            ' than 1 are skipped, and the focused row's own value is never
                            ' changed.
                            For iDfltRow As Integer = 0 To .RowCount - 1
                                If Not iDfltRow = iCostDefineCol Then
                                    If IsDBNull(grVwdpdetails.GetRowCellValue(iDfltRow, colDfltChrging)) = False Then
                                        If .GetRowCellValue(iDfltRow, colDfltChrging) = 1 Then
                                            .SetRowCellValue(iDfltRow, colDfltChrging, 0)
                                        End If
                                    End If
                                End If
                            Next
                        End With
                    End If

                    ' Entering an admin column fills a blank cell with "NO", whichever column was left.
                    If e.FocusedColumn.FieldName = colAdminType AndAlso grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colAdminType).ToString.Trim = "" Then
                        grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colAdminType, "NO")
                    ElseIf e.FocusedColumn.FieldName = colAdminChrgText AndAlso grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colAdminChrgText).ToString.Trim = "" Then
                        grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colAdminChrgText, "NO")
                    End If

                    ' These defaults run after any branch that did not return early, whichever
                    ' column was left.
                    If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colCustomization).ToString.Trim = "" Then
                        grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colCustomization, "NO")
                    End If
                    If grdpdetails.GetRowCellValue(grdpdetails.FocusedRowHandle, colChnlColl).ToString.Trim = "" Then
                        grdpdetails.SetRowCellValue(grdpdetails.FocusedRowHandle, colChnlColl, "NO")
                    End If
                    ' colCstRecoveredDebitAccYN is the one blank flag here that defaults to "YES".
                    If grdpdetails.GetRowCellValue(iCostDefineCol, colCstRecoveredDebitAccYN).ToString.Trim = "" Then
                        grdpdetails.SetRowCellValue(iCostDefineCol, colCstRecoveredDebitAccYN, "YES")
                    End If
                    If grdpdetails.GetRowCellValue(iCostDefineCol, colCstReleaseOnDayEndBasis).ToString.Trim = "" Then
                        grdpdetails.SetRowCellValue(iCostDefineCol, colCstReleaseOnDayEndBasis, "NO")
                    End If
                End If
                grdpdetails = Nothing
            End If
        Catch ex As Exception
            ' Any exception goes to GlobalErrorHandler, including the NullReferenceException
            ' raised by calling ToString on a Nothing cell value. Cells already written before the
            ' failure keep their new values.
            GlobalErrorHandler(ex, Nothing)
        End Try
    End Sub

End Class
