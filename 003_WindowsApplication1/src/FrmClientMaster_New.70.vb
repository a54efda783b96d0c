' Copies up to three DP code and id pairs from the first row of dtClientData into the DP details
' grid on loUsrLDDetails. ShowCDSLBenId first scans the grid to learn whether any row already has
' a code, then handles the three pairs in a fixed order, each the same way. A pair is skipped when
' its code is blank or when IsDPDetailExists reports it. Otherwise it either fills the entry text
' boxes or becomes a new grid row whose POA cell comes from SetDPPoa through the strDPPoa field.
' The form-level fields dpRowIndex and strDPPoa carry state between these steps, and Option
' Compare Text makes every string comparison here ignore case.
Option Compare Text

Imports System.ServiceModel
Imports CCMService.Entity
Imports CCMService.Entity.ClientOnBoarding
Imports DevExpress.XtraEditors.DXErrorProvider
Imports TORVEDOR
Imports A.ccdeda7cb7de18ad0e3a33e70934b377d


Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Works only from dtClientData.Rows(0), so the table needs at least one row. With no rows, the
    ''' index fails, and the Catch below logs the exception without adding anything to the grid.
    ''' </summary>
    Public Sub ShowCDSLBenId()
        ' The grid is made editable before the Try and stays editable afterwards, even when an
        ' exception is caught. Nothing in this method switches it back.
        loUsrLDDetails.grVwdpdetails.OptionsBehavior.Editable = True
        Try
            ' This leaves dpRowIndex one past the last row whose code cell is non-blank. For
            ' example, if rows 0 and 2 have codes, it becomes 3. If no row has a code, it stays 0.
            ' It is then moved to the position the next added row takes.
            dpRowIndex = 0
            For i As Integer = 0 To loUsrLDDetails.grVwdpdetails.RowCount - 1
                ' The Nothing test guards the ToString call below. A DBNull cell passes this test,
                ' but its ToString gives an empty string, so such a row counts as blank.
                If loUsrLDDetails.grVwdpdetails.GetRowCellValue(i, cda349dbc7c82f72eec74e03f8d61da9b(1542136)) IsNot Nothing Then
                    If loUsrLDDetails.grVwdpdetails.GetRowCellValue(i, cda349dbc7c82f72eec74e03f8d61da9b(1542136)).ToString().Trim() <> "" Then
                        dpRowIndex = i + 1
                    End If
                End If

            Next
            ' This is True only when no existing grid row has a non-blank code. It must be taken
            ' before the next line overwrites dpRowIndex, because after that the scan result is
            ' lost.
            Dim fillEntryBoxes As Boolean = (dpRowIndex = 0)
            dpRowIndex = loUsrLDDetails.grVwdpdetails.RowCount
            ' The first pair is handled here. A blank or DBNull code leaves this pair out
            ' entirely: no entry box is filled and no row is added.
            If dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636293)).ToString().Trim() <> "" Then
                ' Only pairs that IsDPDetailExists does not report go further. The code and id are
                ' passed untrimmed here, even though the grid cells below get trimmed values in
                ' this first block.
                If Not IsDPDetailExists(dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636293)).ToString(), dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636322)).ToString()) Then
                    ' With no coded grid rows, the first pair that reaches here goes into the entry
                    ' boxes. The check below then matches it, so no grid row is added for it.
                    If fillEntryBoxes Then
                        ' Cleared as soon as it is used, so that across all three blocks at most
                        ' one pair lands in the entry boxes. Every later qualifying pair becomes a
                        ' grid row.
                        fillEntryBoxes = False
                        loUsrLDDetails.ctxtdpcode.Text = dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636293)).ToString()
                        loUsrLDDetails.ctxtdpid.Text = dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636322)).ToString()
                    End If

                    ' Compares the trimmed entry-box text with this pair's values, ignoring case
                    ' because of Option Compare Text. For example, boxes holding "in300" and a
                    ' pair of "IN300" count as the same, so no row is added. Or evaluates both
                    ' sides, and a mismatch in either the code or the id is enough to add a row.
                    If loUsrLDDetails.ctxtdpcode.Text.Trim() <> dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636293)).ToString() Or loUsrLDDetails.ctxtdpid.Text.Trim() <> dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636322)).ToString() Then
                        With loUsrLDDetails.grVwdpdetails
                            ' Every cell for the new row is written at dpRowIndex. Each block must
                            ' therefore increment it after writing, so that the next pair does not
                            ' overwrite this row.
                            .AddNewRow()
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542136), dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636293)).ToString().Trim())
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542326), dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636322)).ToString().Trim())
                            ' From here on the row gets fixed default values. Only the column set
                            ' at the next line has a value that differs between the three blocks,
                            ' which marks which pair the row came from.
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542432), cda349dbc7c82f72eec74e03f8d61da9b(5403))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542531), cda349dbc7c82f72eec74e03f8d61da9b(1647751))
                            ' The code and id are read back from the cells just written rather
                            ' than from dtClientData. These reads depend on the two
                            ' SetRowCellValue calls above running first.
                            Dim dpCode As String = .GetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542136)).ToString().Trim()
                            Dim dpId As String = .GetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542326)).ToString().Trim()
                            ' The editor's current value is handed to SetDPPoa, and whatever
                            ' firmName holds after the call is written back to the editor on the
                            ' next line.
                            Dim firmName As String = loUsrLDDetails.leldfirmname.EditValue
                            SetDPPoa(dpCode, dpId, firmName)
                            loUsrLDDetails.leldfirmname.EditValue = firmName
                            ' strDPPoa is a form field that this code does not set itself. The
                            ' value used is whatever SetDPPoa left there, so this line must stay
                            ' after that call.
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542594), strDPPoa)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1538801), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1127259), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1530215), cda349dbc7c82f72eec74e03f8d61da9b(1647760))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542747), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542804), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1130443), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542877), cda349dbc7c82f72eec74e03f8d61da9b(2193))
                            ' The serial is one-based and follows dpRowIndex. For example, with
                            ' two rows already in the grid, dpRowIndex is 2, and the new row gets
                            ' serial 3.
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1539296), dpRowIndex + 1)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1539531), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543042), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543178), "")
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543314), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543385), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543435), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543500), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543575), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543644), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543707), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543796), cda349dbc7c82f72eec74e03f8d61da9b(2193))
                            ' In this first block the last column gets the same value as the
                            ' column before it. In the second and third blocks it gets a different
                            ' value.
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543862), cda349dbc7c82f72eec74e03f8d61da9b(2193))
                            ' Increments the index so that a row added by the second or third
                            ' block goes to the next position.
                            dpRowIndex += 1
                        End With

                    End If
                End If
            End If

            ' The second pair follows the same steps as the first. It differs in three ways: its
            ' code and id go into the cells untrimmed, its source column gets its own value, and
            ' its last column gets a different default.
            If dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636347)).ToString().Trim() <> "" Then
                If Not IsDPDetailExists(dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636347)).ToString(), dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636376)).ToString()) Then
                    ' Reaches this point with fillEntryBoxes still True only when the grid had no
                    ' coded rows and the first pair was blank or reported by IsDPDetailExists.
                    If fillEntryBoxes Then
                        fillEntryBoxes = False
                        loUsrLDDetails.ctxtdpcode.Text = dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636347)).ToString()
                        loUsrLDDetails.ctxtdpid.Text = dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636376)).ToString()
                    End If

                    ' Only the entry-box text is trimmed before this comparison, not the pair's
                    ' values. A pair value with leading or trailing spaces therefore does not
                    ' match the boxes, and a row is added for it.
                    If loUsrLDDetails.ctxtdpcode.Text.Trim() <> dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636347)).ToString() Or loUsrLDDetails.ctxtdpid.Text.Trim() <> dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636376)).ToString() Then
                        With loUsrLDDetails.grVwdpdetails
                            .AddNewRow()
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542136), dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636347)).ToString())
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542326), dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636376)).ToString())
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542432), cda349dbc7c82f72eec74e03f8d61da9b(5403))
                            ' This is the value that marks a row as coming from the second pair.
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542531), cda349dbc7c82f72eec74e03f8d61da9b(2636401))
                            Dim dpCode As String = .GetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542136)).ToString().Trim()
                            Dim dpId As String = .GetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542326)).ToString().Trim()
                            Dim firmName As String = loUsrLDDetails.leldfirmname.EditValue
                            ' Same order as in the first block: the code and id cells must be
                            ' filled before SetDPPoa runs, and strDPPoa is read only after it
                            ' returns.
                            SetDPPoa(dpCode, dpId, firmName)
                            loUsrLDDetails.leldfirmname.EditValue = firmName
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542594), strDPPoa)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1538801), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1127259), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1530215), cda349dbc7c82f72eec74e03f8d61da9b(1647760))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542747), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542804), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1130443), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542877), cda349dbc7c82f72eec74e03f8d61da9b(2193))
                            ' As before, the serial is dpRowIndex plus one. If the first block
                            ' also added a row during this call, this row's serial is one higher
                            ' than that row's.
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1539296), dpRowIndex + 1)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1539531), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543042), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543178), "")
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543314), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543385), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543435), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543500), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543575), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543644), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543707), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543796), cda349dbc7c82f72eec74e03f8d61da9b(2193))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543862), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                        End With
                        ' The increment sits after End With here, which has the same effect as the
                        ' one inside the With in the first block.
                        dpRowIndex += 1

                    End If
                End If
            End If


            ' The third and last pair is handled like the second, with untrimmed cell values. It
            ' becomes a row only if it differs from the entry boxes and IsDPDetailExists does not
            ' report it.
            If dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636410)).ToString().Trim() <> "" Then
                If Not IsDPDetailExists(dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636410)).ToString(), dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636441)).ToString()) Then
                    ' At this point fillEntryBoxes is True only if neither of the two earlier
                    ' pairs qualified. In that case this third pair fills the entry boxes.
                    If fillEntryBoxes Then
                        fillEntryBoxes = False
                        loUsrLDDetails.ctxtdpcode.Text = dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636410)).ToString()
                        loUsrLDDetails.ctxtdpid.Text = dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636441)).ToString()
                    End If

                    If loUsrLDDetails.ctxtdpcode.Text.Trim() <> dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636410)).ToString() Or loUsrLDDetails.ctxtdpid.Text.Trim() <> dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636441)).ToString() Then
                        With loUsrLDDetails.grVwdpdetails
                            .AddNewRow()
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542136), dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636410)).ToString())
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542326), dtClientData.Rows(0).Item(cda349dbc7c82f72eec74e03f8d61da9b(2636441)).ToString())
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542432), cda349dbc7c82f72eec74e03f8d61da9b(5403))
                            ' This is the value that marks a row as coming from the third pair.
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542531), cda349dbc7c82f72eec74e03f8d61da9b(1892479))
                            Dim dpCode As String = .GetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542136)).ToString().Trim()
                            Dim dpId As String = .GetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542326)).ToString().Trim()
                            Dim firmName As String = loUsrLDDetails.leldfirmname.EditValue
                            SetDPPoa(dpCode, dpId, firmName)
                            loUsrLDDetails.leldfirmname.EditValue = firmName
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542594), strDPPoa)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1538801), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1127259), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1530215), cda349dbc7c82f72eec74e03f8d61da9b(1647760))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542747), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542804), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1130443), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1542877), cda349dbc7c82f72eec74e03f8d61da9b(2193))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1539296), dpRowIndex + 1)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1539531), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543042), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543178), "")
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543314), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543385), 0)
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543435), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543500), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543575), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543644), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543707), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543796), cda349dbc7c82f72eec74e03f8d61da9b(2193))
                            .SetRowCellValue(dpRowIndex, cda349dbc7c82f72eec74e03f8d61da9b(1543862), cda349dbc7c82f72eec74e03f8d61da9b(2134))
                        End With
                        ' This is the last increment. After a full run, dpRowIndex equals the row
                        ' count when the method started, plus the number of rows added.
                        dpRowIndex += 1

                    End If
                End If
            End If
        Catch ex As Exception
            ' A failure partway through is logged and not rethrown. Any rows added before the
            ' failure stay in the grid, and any entry-box text already set stays in the boxes.
            ErrorHandler.LogError(ex, Nothing)
        End Try
    End Sub


End Class
