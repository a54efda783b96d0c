' Adds up to three automatic charge rows to the details grid, using the first row of dtsic. Each
' row comes from a code and id pair: SICCODE with dpid, CRROUTslno with DPIDRTGS, and RTGSTTSslno
' with dpidttr. A pair is used only when its code is not blank and IsNumericCode returns False for
' it. autopaydaysmm_app first finds the slot after the last filled grid row; each block then
' writes its row at that slot and advances the shared field iRow1, so the added rows come one
' after another. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Implements IMenuDetails

    ''' <summary>
    ''' Handles the three pairs in a fixed order: autopay day, then CRR outstanding, then RTGS
    ''' charge. A pair that is skipped does not use up a slot, so the next accepted pair takes its
    ''' place.
    ''' </summary>
    Private Sub autopaydaysmm_app()
        Try
            ' Sets iRow1 to one past the last row whose Fourteen1 cell holds non-blank text. For
            ' example, if Fourteen1 holds "A", "", "B" and Nothing in rows 0 to 3, iRow1 ends at
            ' 3. If no row qualifies, iRow1 keeps its earlier value, because the loop only assigns
            ' it and never resets it.
            For iRow As Integer = 0 To grVwdpdetails.RowCount - 1
                If grVwdpdetails.GetRowCellValue(iRow, Fourteen1) IsNot Nothing Then
                    If grVwdpdetails.GetRowCellValue(iRow, Fourteen1).ToString().Trim() = "" Then

                    Else
                        iRow1 = iRow + 1
                    End If
                End If
            Next

            ' rowHandleGroup is only a local alias for grVwdpdetails, so every write below goes
            ' straight to the visible grid view.
            Dim rowHandleGroup = grVwdpdetails
            ' Rows(0) assumes dtsic has at least one row; otherwise the exception is caught below
            ' and no rows are added. A DBNull field converts to "", so it counts as blank here.
            If dtsic.Rows(0)("SICCODE").ToString().Trim() = "" Then
            Else
                If Not IsNumericCode(dtsic.Rows(0)("SICCODE").ToString(), dtsic.Rows(0)("dpid").ToString()) Then
                    ' When iRow1 is 0, the pair goes into ctxtdpcode and ctxtdpid instead. Those
                    ' boxes then equal the pair, so the comparison that follows adds no grid row
                    ' for it.
                    If iRow1 = 0 Then
                        ctxtdpcode.Text = dtsic.Rows(0)("SICCODE").ToString()
                        ctxtdpid.Text = dtsic.Rows(0)("dpid").ToString()
                    End If
                    ' The text boxes are trimmed but the dtsic values are not. A value with
                    ' surrounding spaces therefore never matches and always adds a row. Or
                    ' evaluates both sides, and either mismatch is enough.
                    If ctxtdpcode.Text.Trim() <> dtsic.Rows(0)("SICCODE").ToString() Or ctxtdpid.Text.Trim() <> dtsic.Rows(0)("dpid").ToString() Then
                        ' Each SetRowCellValue call below uses iRow1 as the row handle, so this
                        ' assumes iRow1 is the position of the row just added.
                        rowHandleGroup.AddNewRow()
                        rowHandleGroup.SetRowCellValue(iRow1, Fourteen1, dtsic.Rows(0)("SICCODE").ToString())
                        rowHandleGroup.SetRowCellValue(iRow1, Twelve3, dtsic.Rows(0)("dpid").ToString())
                        rowHandleGroup.SetRowCellValue(iRow1, five2, "M")
                        rowHandleGroup.SetRowCellValue(iRow1, nine0, "AUTOPAY DAY")
                        ' Reads the code and id back from the grid, trimmed, so Getfirmid gets the
                        ' cleaned values rather than the raw dtsic text.
                        Dim vsic = rowHandleGroup.GetRowCellValue(iRow1, Fourteen1).ToString().Trim()
                        Dim vdpcode = rowHandleGroup.GetRowCellValue(iRow1, Twelve3).ToString().Trim()
                        ' firmid starts as the firm currently chosen in leFirm. After Getfirmid,
                        ' that variable is written back to leFirm, so the choice moves along with
                        ' each added row.
                        Dim firmid = CStr(leFirm.EditValue)
                        Getfirmid(vsic, vdpcode, firmid)
                        leFirm.EditValue = firmid
                        rowHandleGroup.SetRowCellValue(iRow1, Thirteen0, custid)
                        rowHandleGroup.SetRowCellValue(iRow1, Sixteen3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, nine3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, seven3, "0")
                        rowHandleGroup.SetRowCellValue(iRow1, Fourteen0, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, four0, 0)
                        rowHandleGroup.SetRowCellValue(iRow1, four1, 0)
                        rowHandleGroup.SetRowCellValue(iRow1, Ten1, "2004")
                        ' Eleven2 holds a 1-based serial number; a row written at handle 3 gets 4.
                        rowHandleGroup.SetRowCellValue(iRow1, Eleven2, iRow1 + 1)
                        rowHandleGroup.SetRowCellValue(iRow1, fo8, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, Nineteen4, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, Twenty3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, fo3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, fo7, "2004")
                        rowHandleGroup.SetRowCellValue(iRow1, nineteen9, "1")
                        ' Advancing the shared counter puts the next block's row directly after
                        ' this one.
                        iRow1 = iRow1 + 1
                    End If
                End If
            End If
            If dtsic.Rows(0)("CRROUTslno").ToString().Trim() = "" Then
            Else
                ' Same steps as the autopay block, using CRROUTslno and DPIDRTGS and the label
                ' "CRR Outstanding".
                If Not IsNumericCode(dtsic.Rows(0)("CRROUTslno").ToString(), dtsic.Rows(0)("DPIDRTGS").ToString()) Then
                    If iRow1 = 0 Then
                        ctxtdpcode.Text = dtsic.Rows(0)("CRROUTslno").ToString()
                        ctxtdpid.Text = dtsic.Rows(0)("DPIDRTGS").ToString()
                    End If
                    If ctxtdpcode.Text.Trim() <> dtsic.Rows(0)("CRROUTslno").ToString() Or ctxtdpid.Text.Trim() <> dtsic.Rows(0)("DPIDRTGS").ToString() Then
                        rowHandleGroup.AddNewRow()
                        rowHandleGroup.SetRowCellValue(iRow1, Fourteen1, dtsic.Rows(0)("CRROUTslno").ToString())
                        rowHandleGroup.SetRowCellValue(iRow1, Twelve3, dtsic.Rows(0)("DPIDRTGS").ToString())
                        rowHandleGroup.SetRowCellValue(iRow1, five2, "M")
                        rowHandleGroup.SetRowCellValue(iRow1, nine0, "CRR Outstanding")
                        Dim vdpcode = rowHandleGroup.GetRowCellValue(iRow1, Fourteen1).ToString().Trim()
                        Dim vdpid = rowHandleGroup.GetRowCellValue(iRow1, Twelve3).ToString().Trim()
                        Dim firmid = CStr(leFirm.EditValue)
                        Getfirmid(vdpcode, vdpid, firmid)
                        leFirm.EditValue = firmid
                        rowHandleGroup.SetRowCellValue(iRow1, Thirteen0, custid)
                        rowHandleGroup.SetRowCellValue(iRow1, Sixteen3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, nine3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, seven3, "0")
                        rowHandleGroup.SetRowCellValue(iRow1, Fourteen0, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, four0, 0)
                        rowHandleGroup.SetRowCellValue(iRow1, four1, 0)
                        rowHandleGroup.SetRowCellValue(iRow1, Ten1, "2004")
                        rowHandleGroup.SetRowCellValue(iRow1, Eleven2, iRow1 + 1)
                        rowHandleGroup.SetRowCellValue(iRow1, fo8, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, Nineteen4, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, Twenty3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, fo3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, fo7, "2004")
                        rowHandleGroup.SetRowCellValue(iRow1, nineteen9, "1")
                        iRow1 = iRow1 + 1
                    End If
                End If
            End If
            If dtsic.Rows(0)("RTGSTTSslno").ToString().Trim() = "" Then
            Else
                ' Same steps again, using RTGSTTSslno and dpidttr and the label "RTGS Chage".
                If Not IsNumericCode(dtsic.Rows(0)("RTGSTTSslno").ToString(), dtsic.Rows(0)("dpidttr").ToString()) Then
                    If iRow1 = 0 Then
                        ctxtdpcode.Text = dtsic.Rows(0)("RTGSTTSslno").ToString()
                        ctxtdpid.Text = dtsic.Rows(0)("dpidttr").ToString()
                    End If
                    If ctxtdpcode.Text.Trim() <> dtsic.Rows(0)("RTGSTTSslno").ToString() Or ctxtdpid.Text.Trim() <> dtsic.Rows(0)("dpidttr").ToString() Then
                        rowHandleGroup.AddNewRow()
                        rowHandleGroup.SetRowCellValue(iRow1, Fourteen1, dtsic.Rows(0)("RTGSTTSslno").ToString())
                        rowHandleGroup.SetRowCellValue(iRow1, Twelve3, dtsic.Rows(0)("dpidttr").ToString())
                        rowHandleGroup.SetRowCellValue(iRow1, five2, "M")
                        rowHandleGroup.SetRowCellValue(iRow1, nine0, "RTGS Chage")
                        Dim vdpcode = rowHandleGroup.GetRowCellValue(iRow1, Fourteen1).ToString().Trim()
                        Dim vdpid = rowHandleGroup.GetRowCellValue(iRow1, Twelve3).ToString().Trim()
                        Dim firmid = CStr(leFirm.EditValue)
                        Getfirmid(vdpcode, vdpid, firmid)
                        leFirm.EditValue = firmid
                        rowHandleGroup.SetRowCellValue(iRow1, Thirteen0, custid)
                        rowHandleGroup.SetRowCellValue(iRow1, Sixteen3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, nine3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, seven3, "0")
                        rowHandleGroup.SetRowCellValue(iRow1, Fourteen0, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, four0, 0)
                        rowHandleGroup.SetRowCellValue(iRow1, four1, 0)
                        rowHandleGroup.SetRowCellValue(iRow1, Ten1, "2004")
                        rowHandleGroup.SetRowCellValue(iRow1, Eleven2, iRow1 + 1)
                        rowHandleGroup.SetRowCellValue(iRow1, fo8, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, Nineteen4, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, Twenty3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, fo3, "1")
                        rowHandleGroup.SetRowCellValue(iRow1, fo7, "2004")
                        rowHandleGroup.SetRowCellValue(iRow1, nineteen9, "1")
                        iRow1 = iRow1 + 1
                    End If
                End If
            End If

            ' Clears only the local alias; the grid view itself stays in use.
            rowHandleGroup = Nothing
        Catch ex As Exception
            ' Any failure is logged and stops the method. Rows already added earlier in this call
            ' remain in the grid.
            Global.Functions.Write(ex, Nothing)
        End Try
    End Sub
End Class
