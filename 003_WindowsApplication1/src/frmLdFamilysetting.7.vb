' Validates and fills the family-member grid, looks up zonal names and steps through saved records
' on this form. When the user leaves one of seven grid columns, the handler sends that cell's
' value to CheckPanExit. It then reads the four shared flags isyes, isno, iscancel and isdelete to
' decide between treating the value as a duplicate and offering to copy it down the remaining
' rows. The zonal-code handler sends the code and the selected firm to the service object and
' shows the first name returned. The navigator handler clears the form and loads the row of
' dtLDdetailview chosen by the clicked button. Option Compare Text makes every string comparison
' here ignore case, including the Select Case on button types and the checks on column field
' names.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Helper object; here it only clears every control on the form before a record is loaded.
    ''' </summary>
    Dim LDcom As LDcommonFunctions
    ''' <summary>
    ''' Rows that the record navigator moves through; the first column of each row is the key passed
    ''' to FillLMDetailsData.
    ''' </summary>
    Dim dtLDdetailview As DataTable
    ''' <summary>
    ''' Both event handlers that test this do nothing while it is empty.
    ''' </summary>
    Dim sptype As String
    ''' <summary>
    ''' These four flags are read right after each CheckPanExit call; when all four are False, the
    ''' value is treated as already existing.
    ''' </summary>
    Dim isyes As Boolean
    Dim isno As Boolean
    Dim isdelete As Boolean
    Dim iscancel As Boolean
    ''' <summary>
    ''' Service wrapper whose getLDFamilysetting call returns the encoded zonal-name data.
    ''' </summary>
    Dim clsLdmaster As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' Runs when grid focus moves to a new column and validates the column just left
    ''' (e.PrevFocusedColumn). It works only on rows whose colmemno cell is filled. For lblpan and
    ''' lblmprsname it checks the focused row. For the other five columns it checks the row above,
    ''' and it does nothing when the focused row is 0. A duplicate blanks the cell and sends focus
    ''' back; otherwise the user may copy the value to every row from the checked row to the last.
    ''' </summary>
    Private Sub grVwexchbase_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwexchbase.FocusedColumnChanged
        Dim currrow As Integer = 0
        ' An empty sptype means the form is not in an editing mode, so no validation takes place.
        If sptype = "" Then Exit Sub

        Dim strval As String = ""

        Try
            ' Negative handles mean no data row is focused, such as the new-item row or a group
            ' row, so there is nothing to check.
            If grVwexchbase.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            ' A firm must be selected first. If EditValue is Nothing, ToString throws and the
            ' Catch block reports the error.
            If leldfirmname.EditValue.ToString.Trim <> "" Then
                currrow = grVwexchbase.FocusedRowHandle
                If currrow < 0 Then
                    currrow = 0
                End If

                If grVwexchbase.GetRowCellValue(currrow, "colmemno").ToString.Trim <> "" Then
                    Dim badname As String

                    ' Field names are matched without regard to case because of Option Compare
                    ' Text. Columns not listed here pass through unchecked.
                    If e.PrevFocusedColumn.FieldName = "lblpan" Then
                        If grVwexchbase.GetRowCellValue(currrow, "lblpan").ToString.Trim = "" Then Exit Sub
                        badname = ""
                        CheckPanExit("LDFamily", grVwexchbase.GetRowCellValue(currrow, "lblpan").ToString.Trim, badname, "")
                        ' Duplicate path: all flags False. The value is rejected, focus returns to
                        ' the column the user left, and that cell is blanked so the value cannot
                        ' stay in the grid.
                        If Not isyes And Not isno And Not iscancel And Not isdelete Then
                            XtraMessageBox.Show("This Pan already exists" & vbCrLf & "Do you want to Redirect to Whom.....", "LMR-" & Me.Text)
                            grVwexchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwexchbase.SetRowCellValue(currrow, "lblpan", "")
                            Exit Sub
                        Else
                            currrow = grVwexchbase.FocusedRowHandle
                            strval = grVwexchbase.GetRowCellValue(currrow, "lblpan").ToString.Trim
                            If XtraMessageBox.Show("Do you want to Copy this PAN For Rest of all", "LMR-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                ' Copies down, not across the whole grid. For example, with 6 rows
                                ' and the value checked on row 2, rows 2 through 5 get the value
                                ' and rows 0 and 1 keep their own.
                                For i As Integer = currrow To grVwexchbase.RowCount - 1
                                    grVwexchbase.SetRowCellValue(i, "lblpan", strval)
                                Next
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "lblmprsname" Then
                        If grVwexchbase.GetRowCellValue(currrow, "lblmprsname").ToString.Trim = "" Then Exit Sub
                        badname = ""
                        CheckPanExit("LDFamily", grVwexchbase.GetRowCellValue(currrow, "lblmprsname").ToString.Trim, badname, "")
                        If Not isyes And Not isno And Not iscancel And Not isdelete Then
                            XtraMessageBox.Show("This Name already exists" & vbCrLf & "Do you want to Redirect to Whom.....", "LMR-" & Me.Text)
                            grVwexchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwexchbase.SetRowCellValue(currrow, "lblmprsname", "")
                            Exit Sub
                        Else
                            strval = grVwexchbase.GetRowCellValue(currrow, "lblmprsname").ToString.Trim
                            If XtraMessageBox.Show("Do you want to Copy this PAN For Rest of all", "LMR-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                For i As Integer = currrow To grVwexchbase.RowCount - 1
                                    grVwexchbase.SetRowCellValue(i, "lblmprsname", strval)
                                Next
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "glrelation" Then
                        ' For these columns the checked row is the one above the focused one. With
                        ' focus on row 3, row 2's value is checked and copied to rows 2 through
                        ' RowCount-1.
                        currrow = currrow - 1
                        If currrow < 0 Then Exit Sub
                        If grVwexchbase.GetRowCellValue(currrow, "glrelation").ToString.Trim = "" Then Exit Sub
                        badname = ""
                        CheckPanExit("LDFamily", grVwexchbase.GetRowCellValue(currrow, "glrelation").ToString.Trim, badname, "")
                        If Not isyes And Not isno And Not iscancel And Not isdelete Then
                            XtraMessageBox.Show("This Relation already exists" & vbCrLf & "Do you want to Redirect to Whom.....", "LMR-" & Me.Text)
                            grVwexchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwexchbase.SetRowCellValue(currrow, "glrelation", "")
                            Exit Sub
                        Else
                            strval = grVwexchbase.GetRowCellValue(currrow, "glrelation").ToString.Trim
                            If XtraMessageBox.Show("Do you want to Copy this PAN For Rest of all", "LMR-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                For i As Integer = currrow To grVwexchbase.RowCount - 1
                                    grVwexchbase.SetRowCellValue(i, "glrelation", strval)
                                Next
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "gldobfirm" Then
                        currrow = currrow - 1
                        If currrow < 0 Then Exit Sub
                        If grVwexchbase.GetRowCellValue(currrow, "gldobfirm").ToString.Trim = "" Then Exit Sub
                        badname = ""
                        CheckPanExit("LDFamily", grVwexchbase.GetRowCellValue(currrow, "gldobfirm").ToString.Trim, badname, "")
                        If Not isyes And Not isno And Not iscancel And Not isdelete Then
                            XtraMessageBox.Show("This Relation already exists" & vbCrLf & "Do you want to Redirect to Whom.....", "LMR-" & Me.Text)
                            grVwexchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwexchbase.SetRowCellValue(currrow, "gldobfirm", "")
                            Exit Sub
                        Else
                            strval = grVwexchbase.GetRowCellValue(currrow, "gldobfirm").ToString.Trim
                            If XtraMessageBox.Show("Do you want to Copy this PAN For Rest of all", "LMR-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                For i As Integer = currrow To grVwexchbase.RowCount - 1
                                    grVwexchbase.SetRowCellValue(i, "gldobfirm", strval)
                                Next
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "lnfirmrelation" Then
                        currrow = currrow - 1
                        If currrow < 0 Then Exit Sub
                        If grVwexchbase.GetRowCellValue(currrow, "lnfirmrelation").ToString.Trim = "" Then Exit Sub
                        badname = ""
                        CheckPanExit("LDFamily", grVwexchbase.GetRowCellValue(currrow, "lnfirmrelation").ToString.Trim, badname, "")
                        If Not isyes And Not isno And Not iscancel And Not isdelete Then
                            XtraMessageBox.Show("This Relation already exists" & vbCrLf & "Do you want to Redirect to Whom.....", "LMR-" & Me.Text)
                            grVwexchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwexchbase.SetRowCellValue(currrow, "lnfirmrelation", "")
                            Exit Sub
                        Else
                            strval = grVwexchbase.GetRowCellValue(currrow, "lnfirmrelation").ToString.Trim
                            If XtraMessageBox.Show("Do you want to Copy this PAN For Rest of all", "LMR-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                For i As Integer = currrow To grVwexchbase.RowCount - 1
                                    grVwexchbase.SetRowCellValue(i, "lnfirmrelation", strval)
                                Next
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "lnfirmsts" Then
                        currrow = currrow - 1
                        If currrow < 0 Then Exit Sub
                        If grVwexchbase.GetRowCellValue(currrow, "lnfirmsts").ToString.Trim = "" Then Exit Sub
                        badname = ""
                        CheckPanExit("LDFamily", grVwexchbase.GetRowCellValue(currrow, "lnfirmsts").ToString.Trim, badname, "")
                        If Not isyes And Not isno And Not iscancel And Not isdelete Then
                            XtraMessageBox.Show("This Relation already exists" & vbCrLf & "Do you want to Redirect to Whom.....", "LMR-" & Me.Text)
                            grVwexchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwexchbase.SetRowCellValue(currrow, "lnfirmsts", "")
                            Exit Sub
                        Else
                            strval = grVwexchbase.GetRowCellValue(currrow, "lnfirmsts").ToString.Trim
                            If XtraMessageBox.Show("Do you want to Copy this PAN For Rest of all", "LMR-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                For i As Integer = currrow To grVwexchbase.RowCount - 1
                                    grVwexchbase.SetRowCellValue(i, "lnfirmsts", strval)
                                Next
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "lnreasonno" Then
                        currrow = currrow - 1
                        If currrow < 0 Then Exit Sub
                        If grVwexchbase.GetRowCellValue(currrow, "lnreasonno").ToString.Trim = "" Then Exit Sub
                        badname = ""
                        CheckPanExit("LDFamily", grVwexchbase.GetRowCellValue(currrow, "lnreasonno").ToString.Trim, badname, "")
                        If Not isyes And Not isno And Not iscancel And Not isdelete Then
                            XtraMessageBox.Show("This Relation already exists" & vbCrLf & "Do you want to Redirect to Whom.....", "LMR-" & Me.Text)
                            grVwexchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwexchbase.SetRowCellValue(currrow, "lnreasonno", "")
                            Exit Sub
                        Else
                            strval = grVwexchbase.GetRowCellValue(currrow, "lnreasonno").ToString.Trim
                            If XtraMessageBox.Show("Do you want to Copy this PAN For Rest of all", "LMR-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                For i As Integer = currrow To grVwexchbase.RowCount - 1
                                    grVwexchbase.SetRowCellValue(i, "lnreasonno", strval)
                                Next
                            End If
                        End If

                    End If
                End If

            End If

        Catch ex As Exception
            ' Every error in the handler, including a missing cell value whose ToString fails,
            ' ends here instead of reaching the grid event.
            ExceptionMsg(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Runs after the zonal-code box passes validation, and only when the box holds text and sptype
    ''' is set.
    ''' </summary>
    Private Sub ctxtzonalcode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtzonalcode.Validated
        Dim LDstring As String = ""
        Dim zonalflag As String = ""
        If ctxtzonalcode.Text.Trim = "" Then
            Exit Sub
        End If
        If sptype = "" Then Exit Sub

        Try

            ' Asks the service for the zonal name that matches this code under the selected firm.
            ' The result is an encoded string, not a table.
            LDstring = clsLdmaster.getLDFamilysetting(Globalusername, TORVEDOR.LDgetType.GetZonaNamebyCode, "", leldfirmname.EditValue, "", "", "", ctxtzonalcode.Text, "", "", CCMServiceName)
            ' Turns the service string into a DataTable using the shared service and key settings;
            ' zonalflag is passed as an empty string.
            Dim dtzName As DataTable = tounicodeentry(LDstring, CCMServiceType, LDCApplicationKey, LDCKeyValue(0), zonalflag, CCMServiceName)

            ' A Nothing table leaves the label and the code box as they are; only an empty table
            ' counts as an invalid code.
            If dtzName Is Nothing = False Then
                If dtzName.Rows.Count > 0 Then
                    lblzonalname.Visible = True
                    ' Only the first matching row is used; its zscsin column becomes the displayed
                    ' zonal name.
                    lblzonalname.Text = dtzName.Rows(0)("zscsin").ToString()
                Else
                    Dim TExtStr As DialogResult

                    ' On an invalid code, the box and label are cleared and focus goes back to the
                    ' box so the user must enter another code.
                    TExtStr = XtraMessageBox.Show("Invalid Zonal Code" + vbCrLf + "Zonal Cord Already Exist in IDtype Grid Please try another Zonal Code", "LMR-" & Me.Text)
                    ctxtzonalcode.Text = ""
                    lblzonalname.Text = ""
                    ctxtzonalcode.Focus()
                End If

            End If
            dtzName = Nothing

        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Moves through dtLDdetailview in response to navigator buttons. The form and all three grids
    ''' are cleared before the target row is worked out, so a move past either end leaves the form
    ''' blank. For example, with 5 rows at position 4, Next gives 5, which is outside 0 to 4, so
    ''' nothing is loaded.
    ''' </summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim datano As Integer = 0


        Try

            LDcom.LD_ClearControls(Me)
            grConexchbase.DataSource = Nothing
            grconldsubbrk1and2.DataSource = Nothing
            grConldsubbrk3and4.DataSource = Nothing
            ' Starts from the navigator's current position. Any button type not handled below
            ' reloads that same position.
            datano = DNFillDisplay.Position


            ' ButtonType.ToString gives names such as "First" or "Next", and these match the
            ' uppercase literals only because Option Compare Text makes the comparison ignore
            ' case.
            Select Case (e.Button.ButtonType.ToString)

                Case "FIRST".Trim()
                    datano = 0

                Case "LAST".Trim()
                    datano = dtLDdetailview.Rows.Count - 1

                Case "NEXT"
                    datano = datano + 1

                Case "PREV"
                    datano = datano - 1

            End Select

            ' The bounds check also covers an empty table: Last then gives -1 and nothing is
            ' loaded.
            If (datano >= 0) And (datano <= dtLDdetailview.Rows.Count - 1) Then

                ' The first column of the chosen row is passed as the record key; the second
                ' argument is always empty here.
                FillLMDetailsData(dtLDdetailview.Rows(datano).Item(0).ToString, "")

            End If

        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try
    End Sub

End Class
