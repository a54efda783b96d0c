Option Compare Text
Imports ZENSATRO_DLL
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraBars
Imports DevExpress.Tutorials

Imports DevExpress.XtraLayout

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grVwldexchsettings_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwldexchsettings.FocusedColumnChanged
        Try
            ' These handlers do nothing while frmMain.txtmatrixid is empty.
            If frmMain.txtmatrixid.Text = "" Then
                Return
            End If

            ' Editable is set for the whole view, based on the focused row's value. Option Compare
            ' Text makes "n" count as "N" too.
            If grVwldexchsettings.GetRowCellValue(grVwldexchsettings.FocusedRowHandle, frmMain.objGlobal.GetStringFromResourceByKey(1544176)) = "N" Then
                grVwldexchsettings.OptionsBehavior.Editable = False
            Else
                grVwldexchsettings.OptionsBehavior.Editable = True
            End If

        Catch ex As Exception
            frmMain.ErrorHandling(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtreconfirmwappassword_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtreconfirmwappassword.Validating
        If frmMain.txtmatrixid.Text = "" Then
            Return
        End If

        Try
            ' A blank re-entry passes validation without being compared.
            If sender.Text.Trim = "" Then
                Return
            End If

            Dim mrsResult As DialogResult
            ' Both values are compared exactly, so letter case and outer spaces must match.
            If Not String.Equals(ctxtreconfirmwappassword.Text, ctxtwappassword.Text, StringComparison.Ordinal) Then
                mrsResult = DevExpress.XtraEditors.XtraMessageBox.Show("Password doesn't match. Please re-try !!!", "Warning")
                ctxtreconfirmwappassword.Text = ""
                ' Cancelling keeps focus in this field until the values match or it is cleared.
                e.Cancel = True
                sender.Focus()
            End If
        Catch ex As Exception
            frmMain.ErrorHandling(ex, Nothing)
        End Try
    End Sub


    Private Sub grVwldsegmentinformation_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwldsegmentinformation.CellValueChanged
        If grVwldsegmentinformation.GetRowCellValue(e.RowHandle, "Segmentcode").ToString.Trim = "N" Then
            If Convert.ToString(grVwldsegmentinformation.GetRowCellValue(e.RowHandle, "ContractF")).Trim = "Y" Then
                grVwldsegmentinformation.SetRowCellValue(e.RowHandle, "ContractF", "N")
            End If
        End If
        ' The golden receipt option is enabled only for a CMR row on ICE whose Segmentcode is "Y".
        If grVwldsegmentinformation.GetRowCellValue(e.RowHandle, "CMRefID").ToString.Trim = "CMR" And grVwldsegmentinformation.GetRowCellValue(e.RowHandle, "Exchange").ToString.Trim = "ICE" And grVwldsegmentinformation.GetRowCellValue(e.RowHandle, "Segmentcode").ToString.Trim = "Y" Then
            chkGoldenReceipt.Enabled = True

        ElseIf grVwldsegmentinformation.GetRowCellValue(e.RowHandle, "CMRefID").ToString.Trim = "CMR" And grVwldsegmentinformation.GetRowCellValue(e.RowHandle, "Exchange").ToString.Trim = "ICE" And grVwldsegmentinformation.GetRowCellValue(e.RowHandle, "Segmentcode").ToString.Trim = "N" Then
            chkGoldenReceipt.Enabled = True
            ' When the segment is set to "N", the option is unchecked before being disabled, so a
            ' checked value is not kept.
            If chkGoldenReceipt.CheckState = CheckState.Checked Then
                chkGoldenReceipt.CheckState = CheckState.Unchecked
                chkGoldenReceipt.Enabled = False
            Else
                chkGoldenReceipt.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' This handler is attached to ntxttotalsanctionedlimit.Validating, but it checks
    ''' ntxtlimitfundingperscrip.
    ''' </summary>
    Private Sub ntxtlimitfundingperscrip_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxttotalsanctionedlimit.Validating
        Try
            If ntxtlimitfundingperscrip.Enabled = False Then
                ' Switches to the general options tab, where the disabled field is shown.
                tabpageLD.SelectedTabPage = tablddetailsgenoptV
            End If
        Catch ex As Exception
            frmMain.ErrorHandling(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwldsegmentinformation_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwldsegmentinformation.CellValueChanging

        If frmMain.txtmatrixid.Text = "" Then
            Return
        End If

        Dim lnfocusedrowindex As Integer = 0
        Dim lnloopvar As Integer = 0
        Dim lcModCell As String = String.Empty

        Try
            If frmMain.txtmatrixid.Text = "" Then
                Return
            End If

            If e.Column.FieldName <> "Segmentcode" Then
                Return
            End If

            If Convert.ToString(leldfirmname.EditValue).Trim <> "" Then
                lnfocusedrowindex = e.RowHandle
                ' A negative row handle is not a data row, so the first data row is used.
                If lnfocusedrowindex < 0 Then
                    lnfocusedrowindex = 0
                End If
                If grVwldsegmentinformation.GetRowCellValue(lnfocusedrowindex, "Exchange").ToString.Trim <> "" Then
                    ' In CellValueChanging, e.Value holds the value being typed, not the value
                    ' stored in the row.
                    lcModCell = e.Value
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to modify below cells ?", "Warning", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        ' Only rows after the edited one are changed. Rows with a blank Exchange
                        ' are skipped.
                        For lnloopvar = lnfocusedrowindex + 1 To grVwldsegmentinformation.RowCount - 1
                            If grVwldsegmentinformation.GetRowCellValue(lnloopvar, "Exchange").ToString.Trim <> "" Then
                                ' Only the first character of the new value is copied, so "Yes"
                                ' becomes "Y". An empty value throws here and is sent to
                                ' ErrorHandling.
                                grVwldsegmentinformation.SetRowCellValue(lnloopvar, "Segmentcode", lcModCell.ToString.Substring(0, 1))

                            End If
                        Next
                    End If

                End If

            End If

            If frmMain.cApplicationStartUpPath(16) = "ShareCheck" Then
                ' lcModCell is filled only by the copy step above and is empty otherwise.
                ' An empty value is skipped before Substring(0, 1) is taken.
                If grVwldsegmentinformation.GetRowCellValue(lnfocusedrowindex, "CMRefID").ToString.Trim = "Y" AndAlso lcModCell <> "" AndAlso lcModCell.ToString.Substring(0, 1) = "Y" Then
                    Dim ndob As Date = Date.Parse(frmMain.loUsrGenInfo.ddpgendob.Text)
                    Dim noage As Integer = 0
                    ' DateDiff with DateInterval.Month counts month boundaries crossed, not whole
                    ' months. Formatting Now as yyyy-MM-dd and parsing it back drops the time of
                    ' day.
                    noage = DateDiff(DateInterval.Month, ndob, Date.Parse(Now.ToString("yyyy-MM-dd")))
                    ' Integer division drops the remainder, so 779 months gives 64 and no
                    ' warning is shown.
                    noage = noage \ 12
                    ' This only shows a message; the cell value is still changed.
                    If noage >= 65 Then
                        Dim lcResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("DOB is greater than 65 age.We cant modify'Y' to 'N'.", "Warning")
                    End If
                End If
            End If
        Catch ex As Exception
            frmMain.ErrorHandling(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwldproductinformation_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwldproductinformation.CellValueChanging

        Try
            If frmMain.txtmatrixid.Text = "" Then
                Return
            End If
            Dim lnfocusedrowindex As Integer = 0
            Dim lnloopvar As Integer = 0
            Dim lcModCell As String = String.Empty

            If frmMain.txtmatrixid.Text = "" Then
                Return
            End If

            If e.Column.FieldName <> "Segmentcode" Then
                Return
            End If

            If Convert.ToString(leldfirmname.EditValue).Trim <> "" Then
                lnfocusedrowindex = e.RowHandle
                If lnfocusedrowindex < 0 Then
                    lnfocusedrowindex = 0
                End If
                If grvwldproductinformation.GetRowCellValue(lnfocusedrowindex, "Instrumentname").ToString.Trim <> "" Then
                    lcModCell = e.Value
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to modify below cells ?", "Warning", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For lnloopvar = lnfocusedrowindex + 1 To grvwldproductinformation.RowCount - 1
                            If grvwldproductinformation.GetRowCellValue(lnloopvar, "Instrumentname").ToString.Trim <> "" Then
                                ' Unlike the segment grid, the whole value is copied, not just its
                                ' first character.
                                grvwldproductinformation.SetRowCellValue(lnloopvar, "Segmentcode", lcModCell.ToString)

                            End If
                        Next
                    End If

                End If

            End If

        Catch ex As Exception
            frmMain.ErrorHandling(ex, Nothing)
            Return
        End Try
    End Sub

    Private Sub grvwldreportinfo_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldreportinfo.FocusedColumnChanged

        Dim lcModCell As String = String.Empty

        Try
            If frmMain.txtmatrixid.Text = "" Then
                Return
            End If

            Dim lnRowFocus As Integer = grvwldreportinfo.FocusedRowHandle
            If lnRowFocus < 0 Then
                Return
            End If
            If e.FocusedColumn.FieldName = "fldWantReports" Then
                Return
            End If

            ' The check runs when focus leaves fldIsActive, so it uses the value just edited.
            If e.PrevFocusedColumn.FieldName = "fldIsActive" Then


                ' A DBNull cell turns into "" with ToString, so it takes the read-only branch.
                If grvwldreportinfo.GetRowCellValue(lnRowFocus, "fldIsActive").ToString = "Y" Then
                    grvwldreportinfo.OptionsBehavior.Editable = True
                    ' Columns are picked by position, so changing the column order changes which
                    ' columns are locked.
                    grvwldreportinfo.Columns(3).OptionsColumn.AllowEdit = True
                    grvwldreportinfo.Columns(4).OptionsColumn.AllowEdit = True

                Else
                    grvwldreportinfo.OptionsBehavior.Editable = False
                    grvwldreportinfo.Columns(3).OptionsColumn.AllowEdit = False
                    grvwldreportinfo.Columns(4).OptionsColumn.AllowEdit = False

                End If

                ' IIf evaluates both arguments before choosing one; DBNull is mapped to "" and
                ' stops the copy.
                lcModCell = IIf(IsDBNull(Me.grvwldreportinfo.GetRowCellValue(lnRowFocus, "fldIsActive")), "", Me.grvwldreportinfo.GetRowCellValue(lnRowFocus, "fldIsActive"))
                If lcModCell = "" Then
                    Return
                End If

                If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to modify below cells ?", "Warning", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ' Unlike the other grids, every row below is overwritten, including blank
                    ' ones.
                    For lnloopvar As Integer = lnRowFocus + 1 To grvwldreportinfo.RowCount - 1
                        grvwldreportinfo.SetRowCellValue(lnloopvar, "fldIsActive", lcModCell.ToString)
                    Next
                End If
            End If
        Catch ex As Exception
            frmMain.ErrorHandling(ex, Nothing)
            Return
        End Try
    End Sub

    Private Sub grVwdpdetails_MouseLeave(sender As Object, e As EventArgs) Handles grVwdpdetails.MouseLeave
        ' This runs only when element 16 of cApplicationStartUpPath equals "28072022"; any other
        ' value does nothing.
        Select Case frmMain.cApplicationStartUpPath(16)
            Case "28072022"
                Dim grv As DevExpress.XtraGrid.Views.Grid.GridView = grVwdpdetails
                Dim i As Integer
                For i = 0 To grv.RowCount - 1
                    ' Rows are only processed while incorporationdt is the focused column; the
                    ' check is repeated for every row.
                    If grVwdpdetails.FocusedColumn.FieldName = "incorporationdt" Then
                        If grVwdpdetails.GetRowCellValue(i, "incorporationRid").ToString.Trim = "Y" Then
                            ' AllowEdit applies to the whole column, so once the loop ends it
                            ' reflects the result for the last row.
                            If incorporationload(grVwdpdetails.GetRowCellValue(i, "incorporationdt").ToString(), grVwdpdetails.GetRowCellValue(i, "fld_Pmry_tmCdeWhQlfd").ToString(), ctxtldowncode.Text.ToString()) Then
                                grVwdpdetails.Columns("incorporationdt").OptionsColumn.AllowEdit = False
                            Else
                                grVwdpdetails.SetRowCellValue(i, grVwdpdetails.Columns("incorporationdt"), "Y")
                                grVwdpdetails.Columns("incorporationdt").OptionsColumn.AllowEdit = True
                            End If
                        Else
                            ' Rows whose incorporationRid is not "Y" always end up with "N",
                            ' whatever incorporationload returns.
                            If incorporationload(grVwdpdetails.GetRowCellValue(i, "incorporationdt").ToString(), grVwdpdetails.GetRowCellValue(i, "fld_Pmry_tmCdeWhQlfd").ToString(), ctxtldowncode.Text.ToString()) Then
                                grVwdpdetails.Columns("incorporationdt").OptionsColumn.AllowEdit = False
                                grVwdpdetails.SetRowCellValue(i, grVwdpdetails.Columns("incorporationdt"), "N")
                            Else
                                grVwdpdetails.SetRowCellValue(i, grVwdpdetails.Columns("incorporationdt"), "N")
                                grVwdpdetails.Columns("incorporationdt").OptionsColumn.AllowEdit = True
                            End If
                        End If
                    End If
                Next
                grv = Nothing
            Case Else
                ' Do nothing
        End Select
    End Sub
End Class
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
