' Fills in and checks the focused row of the multi-firm DP details grid each time the user moves
' to another column, acting on the column just left. Leaving dpCode checks its length. Leaving
' dpID validates the DP through objClientMaster, then copies Type, dpName and Primary from
' objClientMaster into the row and sets pool, source, mode and sequence defaults. Leaving
' offmarkgr, poolec or the "Sec Records" column adjusts Source, Primary or ModL. Option Compare
' Text makes every string test here, such as "POOL", "PQ" and "NEW", ignore case.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the value written into the poolec cell after this control's own ValidateEntry accepts
    ''' a POOLEC entry; nothing in this handler assigns it.
    ''' </summary>
    Dim strNewPo As String
    ''' <summary>
    ''' Works only on the focused row. Since only the column changed, FocusedRowHandle and
    ''' PrevRowInd name the same row throughout.
    ''' </summary>
    Private Sub grVwMFDpDetails_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grVwMFDpDetails.FocusedColumnChanged

        ' With an empty v_Flag the handler does nothing, not even the dpCode length check.
        If objClientMaster.v_Flag = "" Then Exit Sub

        Dim gr_Table As GridView
        Dim PrevRowInd As Integer

        PrevRowInd = grVwMFDpDetails.FocusedRowHandle

        Try

            ' Negative handles, such as group rows or the new-item row, are skipped, so every cell
            ' access below targets a real data row.
            If PrevRowInd < 0 Then Exit Sub
            ' There is no previous column when focus first enters the grid, so there is nothing to
            ' react to.
            If e.PrevFocusedColumn Is Nothing Then Exit Sub

            If Not grVwMFDpDetails.DataSource Is Nothing Then
                gr_Table = grVwMFDpDetails


                ' A DBNull dpCode turns into "" through ToString, so an empty code skips the
                ' length check.
                If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "dpCode").ToString().Trim <> "" Then

                    If e.PrevFocusedColumn.FieldName = "dpCode" Then

                        ' Only the trimmed length is tested: "12345678" passes, while "1234567"
                        ' shows the message and sends focus back to dpCode. Exit Sub also skips
                        ' the dpID handling for this move.
                        If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "dpCode").ToString.Trim.Length <> 8 Then
                            Dim msg As DialogResult
                            msg = XtraMessageBox.Show("Please enter 8 numeric digits.", "Multi Firm Dp Details", MessageBoxButtons.OK)
                            grVwMFDpDetails.FocusedColumn = grVwMFDpDetails.Columns("dpCode")
                            Exit Sub
                        End If
                    End If
                End If

                ' Both dpCode and dpID must be filled before any branch or the trailing defaults
                ' run. And evaluates both reads even when the first is empty.
                If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("dpCode")).ToString.Trim <> "" And grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("dpID")).ToString.Trim <> "" Then

                    If e.PrevFocusedColumn.FieldName = "dpID" Then

                        ' Type, dpName and Primary are read from objClientMaster only after
                        ' ValidateEntry and SetDPPoa have run, so this order must stay.
                        If objClientMaster.ValidateEntry("DPCODE", grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("dpID")).ToString.Trim, grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("POA")).ToString.Trim, "", "") Then

                            objClientMaster.SetDPPoa(grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("dpCode")).ToString.Trim, grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("dpID")).ToString.Trim, grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("POA")).ToString.Trim)

                            ' dpName is cleared first so that the fill below takes HDGP instead of
                            ' a name left from an earlier DP.
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("dpName"), "")
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Type"), objClientMaster.DP_Holder)
                            If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "dpName").ToString.Trim = "" Then
                                grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("dpName"), objClientMaster.HDGP)
                            End If
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Primary"), objClientMaster.DpTag)
                        Else

                            ' A rejected dpID is blanked and refocused. Exit Sub also skips every
                            ' default below, including offmarkType and prevRowSource.
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("dpID"), "")
                            grVwMFDpDetails.FocusedColumn = grVwMFDpDetails.Columns("dpID")

                            Exit Sub

                        End If

                        ' A POOL-type row copies poolec and Primary from the row above, for
                        ' example handle 3 from handle 2. On the first row (handle 0) the handler
                        ' exits, so that row gets none of the defaults that follow.
                        If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Type")).ToString.Trim = "POOL" Then

                            If grVwMFDpDetails.FocusedRowHandle > 0 Then
                                grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("poolec"), grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle - 1, grVwMFDpDetails.Columns("poolec")).ToString)
                                grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Primary"), grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle - 1, grVwMFDpDetails.Columns("Primary")).ToString)
                            Else
                                Exit Sub
                            End If
                        Else

                            ' This ValidateEntry is the control's own, not objClientMaster's. It
                            ' is passed DpTag and POA, and only on success does strNewPo go into
                            ' poolec.
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("offmarkgr"), "POOL")
                            If ValidateEntry("POOLEC", CStr(objClientMaster.DpTag), grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("POA")).ToString.Trim, "", "") Then
                                grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("poolec"), strNewPo)
                            End If
                        End If
                        ' The POOL-type branch never sets offmarkgr, so it is defaulted here
                        ' before Source copies it.
                        If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "offmarkgr").ToString.Trim = "" Then
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "offmarkgr", "POOL")
                        End If

                        ' fromPrevRow is inherited from the row above. The first row has no row
                        ' above and gets "POOL".
                        If grVwMFDpDetails.FocusedRowHandle > 0 Then
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("fromPrevRow"), grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle - 1, grVwMFDpDetails.Columns("fromPrevRow")).ToString)
                        Else
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("fromPrevRow"), "POOL")
                        End If

                        grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Source"), grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("offmarkgr")).ToString)
                        ' Each accepted dpID resets ecdrcr to 0 and ModL to "PQ". A later exit
                        ' from "Sec Records" with ecdrcr = 1 switches ModL to "POOL".
                        grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("ecdrcr"), 0)
                        grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("ModL"), "PQ")
                        ' In NEW mode Seq continues from the row above: a previous Seq of 4 gives
                        ' 5. Otherwise Seq is the row handle plus one, so handle 2 gives 3.
                        If objClientMaster.v_Flag = "NEW" Then
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Seq"), grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle - 1, grVwMFDpDetails.Columns("Seq")) + 1)
                        Else
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Seq"), grVwMFDpDetails.FocusedRowHandle() + 1)
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "offmarkgr" Then

                        ' AllowEdit applies to the whole Source column, so choosing PQ or not on
                        ' one row locks or unlocks Source for every row. prevRowSource is written
                        ' to the same row, because PrevRowInd is the focused row.
                        If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "offmarkgr").ToString.Trim = "PQ" Then
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Source"), "PQ")
                            grVwMFDpDetails.Columns("Source").OptionsColumn.AllowEdit = True
                            grVwMFDpDetails.SetRowCellValue(PrevRowInd, grVwMFDpDetails.Columns("prevRowSource"), "PQ")
                        Else
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Source"), "POOL")
                            grVwMFDpDetails.Columns("Source").OptionsColumn.AllowEdit = False
                            grVwMFDpDetails.SetRowCellValue(PrevRowInd, grVwMFDpDetails.Columns("prevRowSource"), "POOL")
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "poolec" Then

                        ' A DBNull poolec skips validation. A poolec that passes POOLEC validation
                        ' refreshes Primary from DpTag.
                        If Not IsDBNull(grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "poolec")) Then
                            If objClientMaster.ValidateEntry("POOLEC", CStr(grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "poolec")), "", "", "") Then
                                grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("Primary"), objClientMaster.DpTag)
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.Caption = "Sec Records" Then

                        ' This branch matches the column by its Caption, not its FieldName, so
                        ' renaming the caption disables it.
                        If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("ecdrcr")) = 1 Then
                            grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, grVwMFDpDetails.Columns("ModL"), "POOL")
                        End If


                    End If

                    ' These two defaults run after every branch above, unless an earlier Exit Sub
                    ' has ended the handler.
                    If grVwMFDpDetails.GetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "offmarkType").ToString.Trim = "" Then
                        grVwMFDpDetails.SetRowCellValue(grVwMFDpDetails.FocusedRowHandle, "offmarkType", "POOL")
                    End If

                    If grVwMFDpDetails.GetRowCellValue(PrevRowInd, "prevRowSource").ToString.Trim = "" Then
                        grVwMFDpDetails.SetRowCellValue(PrevRowInd, "prevRowSource", "POOL")
                    End If
                End If

                gr_Table = Nothing

            End If

        Catch ex As Exception
            ' Any exception from a cell read or a validation call ends the handler here. Cells
            ' already written to the row keep their new values.
            ErrorMsgs(ex, Nothing)
        End Try

    End Sub
End Class
