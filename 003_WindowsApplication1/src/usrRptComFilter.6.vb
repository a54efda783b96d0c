' Part of the report-filter control that edits the grvwSearch rows (phone, email, document id) and
' packs them, with the selected grVwList document numbers, into pcResultData. FocusedColumnChanged
' and ValidateRow check the focused row and mark a failed check by setting strComAddr to "Error".
' When the control is validated, Tab_LostFocus reads that mark first: it either blanks the focused
' row and clears the mark, or builds the text lists. The TabOther icon is shown while grvwSearch
' holds content. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports WindowsApplication1.LDInterface
Imports WindowsApplication1.LDUtility
Partial Public Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Set to sErrMsg_Empty by ValidateRow when a check fails, and reset to "" at the start of each
    ''' of its runs.
    ''' </summary>
    Dim strErrMsg As String
    Dim strDocTypeID As String
    Dim strDocOwnerID As String
    Dim ObjDocOwner As String
    Dim strFromDay As String
    Dim strToDay As String
    Dim strSearchValue As String
    Dim strDocNumber As String
    Dim strDocAttach As String
    ''' <summary>
    ''' Used only as an error mark: "Error" after a failed check, "" otherwise. Tab_LostFocus reads
    ''' it and resets it.
    ''' </summary>
    Dim strComAddr As String

    Private Sub grvwSearch_Click(sender As Object, e As EventArgs) Handles grvwSearch.Click
        Try
            ' A negative handle means no data row has focus, so the icon is left as it is.
            If grvwSearch.FocusedRowHandle < 0 Then Exit Sub
            Me.TabOther.Image = Nothing
            ' With no rows the icon stays cleared. With any row it becomes LD_ADD_TAB.
            If grvwSearch.RowCount < 1 Then
            Else
                TabOther.Image = My.Resources.LD_ADD_TAB
            End If
            Me.TabOther.Refresh()
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    Private Sub Tab_LostFocus(sender As Object, e As EventArgs) Handles Me.Validated
        Dim i As Int64
        Dim strCodeName As String = ""

        Try
            ' A validation handler failed on this row, so the row's three cells are blanked
            ' instead of being packed into the result.
            If Me.strComAddr = "Error" Then
                grvwSearch.SetFocusedRowCellValue(Me.c1_iDocId, "")
                grvwSearch.SetFocusedRowCellValue(Me.c1_sContactEmail, "")
                grvwSearch.SetFocusedRowCellValue(Me.c1_iContactPhone, "")
                Me.strComAddr = ""
                Exit Sub
            End If

            Me.strDocNumber = ""
            Me.strDocAttach = ""
            ' Joins the document numbers of the rows whose c_IDSelect cell is 1. A comma goes
            ' between entries and, through the next step, after the last one. For example,
            ' selected numbers 12 and 15 give "12,15,". With no selection the text stays "".
            For i = 0 To Me.grVwList.RowCount - 1
                If Me.grVwList.GetRowCellValue(i, Me.c_IDSelect) = 1 Then
                    Me.strDocNumber &= IIf(Me.strDocNumber.Trim = "", "", ",") + "" & Me.grVwList.GetRowCellValue(i, Me.c_iDocNumber) & ""
                End If
            Next
            Me.strDocNumber &= IIf(Me.strDocNumber.Trim = "", "", ",")
            Me.TabOther.Image = Nothing
            For i = 0 To grvwSearch.RowCount - 1
                If Not IsDBNull(grvwSearch.GetRowCellValue(i, Me.c1_iDocId)) Then
                    If (grvwSearch.GetRowCellValue(i, Me.c1_iDocId)) IsNot Nothing Then
                        If grvwSearch.GetRowCellValue(i, Me.c1_iDocId) <> "" Then
                            ' Both IIf branches take the c1_iDocId cell, so the dot test on the
                            ' email does not change which value is used.
                            strCodeName = IIf(InStr(CStr(grvwSearch.GetRowCellValue(i, Me.c1_sContactEmail)), ".") > 0, grvwSearch.GetRowCellValue(i, Me.c1_iDocId) + "", (grvwSearch.GetRowCellValue(i, Me.c1_iDocId)))
                            Me.strDocAttach &= IIf(Me.strDocAttach.Trim = "", "", ",") + "" & grvwSearch.GetRowCellValue(i, Me.c1_iContactPhone) & "#" & grvwSearch.GetRowCellValue(i, Me.c1_sContactEmail) & "#" & strCodeName & "?"
                            ' The icon is turned on only if at least one row was packed, since it
                            ' was cleared before the loop.
                            TabOther.Image = My.Resources.LD_ADD_TAB
                        End If
                    End If
                End If
            Next
            Me.strDocAttach &= IIf(Me.strDocAttach.Trim = "", "", ",")
            ' Plain concatenation with no separators between the parts. The second line appends
            ' sDocumentStatusData and then the first five parts again.
            pcResultData = Me.strDocNumber + Me.strDocTypeID + Me.strDocOwnerID + Me.ObjDocOwner + Me.strDocAttach + Me.strFromDay + Me.strToDay + Me.strSearchValue
            pcResultData = pcResultData + sDocumentStatusData + Me.strDocNumber + Me.strDocTypeID + Me.strDocOwnerID + Me.ObjDocOwner + Me.strDocAttach

            Me.TabOther.Refresh()
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    Private Sub grvwSearch_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwSearch.FocusedColumnChanged
        With Me.ErrObj
            ' No checks run without search text or without rows.
            If strSearchText.Trim = "" Then Exit Sub
            If grvwSearch.RowCount = 0 Then Exit Sub
            Me.strComAddr = ""
            .ClearErrors()

            ' A row whose three cells are all blank is not checked.
            If Not (grvwSearch.GetFocusedRowCellValue(Me.c1_iContactPhone).ToString.Trim = "" And _
                grvwSearch.GetFocusedRowCellValue(Me.c1_sContactEmail).ToString.Trim = "" And
                grvwSearch.GetFocusedRowCellValue(Me.c1_iDocId).ToString.Trim = "") Then
                ' The check runs when focus has just moved into the document id column, so phone
                ' and email must be filled before an id is typed.
                If grvwSearch.FocusedColumn.FieldName = Me.c1_iDocId Then
                    If grvwSearch.GetFocusedRowCellValue(Me.c1_iContactPhone).ToString.Trim = "" Then
                        Me.strComAddr = "Error"
                        XtraMessageBox.Show(Me, "Phone Number must not be empty.", gv_strCompName + " Error Alert", MessageBoxButtons.OK)
                        ' Clears the id that was entered for a row with missing contact data, then
                        ' returns focus to the grid.
                        grvwSearch.SetFocusedRowCellValue(Me.c1_iDocId, "")
                        grvwSearch.Focus()
                        Exit Sub
                    End If
                    If grvwSearch.GetFocusedRowCellValue(Me.c1_sContactEmail).ToString.Trim = "" Then
                        Me.strComAddr = "Error"
                        Dim result = XtraMessageBox.Show(Me, _
                                 "Email Address must not be empty.", gv_strCompName + " Error Alert", MessageBoxButtons.OK)
                        grvwSearch.SetFocusedRowCellValue(Me.c1_iDocId, "")
                        grvwSearch.Focus()
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub grvwSearch_InitNewRow(sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles grvwSearch.InitNewRow
        ' Gives a new row empty phone and email values, so the blank checks later compare text.
        grvwSearch.SetFocusedRowCellValue(Me.c1_iContactPhone, "")
        grvwSearch.SetFocusedRowCellValue(Me.c1_sContactEmail, "")
    End Sub

    Private Sub grvwSearch_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwSearch.ValidateRow
        ' Returns at once when pcResultData already equals LDCon.OKStatus.
        If Me.pcResultData = LDCon.OKStatus Then
            Exit Sub
        End If
        If strSearchText.Trim = "" Then Exit Sub
        If grvwSearch.RowCount = 0 Then Exit Sub
        Me.strErrMsg = ""

        If Not (grvwSearch.GetFocusedRowCellValue(Me.c1_iContactPhone).ToString.Trim = "" And _
            grvwSearch.GetFocusedRowCellValue(Me.c1_sContactEmail).ToString.Trim = "" And
            grvwSearch.GetFocusedRowCellValue(Me.c1_iDocId).ToString.Trim = "") Then
            ' In the document id column, phone, email and id are checked in that order, and only
            ' the first failure is reported.
            If grvwSearch.FocusedColumn.FieldName = Me.c1_iDocId Then
                If grvwSearch.GetFocusedRowCellValue(Me.c1_iContactPhone).ToString.Trim = "" Then
                    Me.strComAddr = "Error"
                    Me.strErrMsg = sErrMsg_Empty
                    MsgBox(sErrMsg_EmptyPhone)
                    grvwSearch.SetFocusedRowCellValue(Me.c1_iDocId, "")
                    grvwSearch.Focus()
                    ' Each failure also switches Tabmain to its fifth page, index 4 counted from
                    ' zero.
                    Me.Tabmain.SelectedTabPageIndex = 4
                    Exit Sub
                End If
                If grvwSearch.GetFocusedRowCellValue(Me.c1_sContactEmail).ToString.Trim = "" Then
                    Me.strComAddr = "Error"
                    Me.strErrMsg = sErrMsg_Empty
                    MsgBox(sErrMsg_EmpytEmail)
                    grvwSearch.SetFocusedRowCellValue(Me.c1_iDocId, "")
                    grvwSearch.Focus()
                    Me.Tabmain.SelectedTabPageIndex = 4
                    Exit Sub
                End If
                If grvwSearch.GetFocusedRowCellValue(Me.c1_iDocId).ToString.Trim = "" Then
                    Me.strComAddr = "Error"
                    Me.strErrMsg = sErrMsg_Empty
                    MsgBox(sErrMsg_EmptyDocAttach)
                    grvwSearch.SetFocusedRowCellValue(Me.c1_iDocId, "")
                    grvwSearch.Focus()
                    Me.Tabmain.SelectedTabPageIndex = 4
                End If
            ElseIf grvwSearch.FocusedColumn.FieldName = Me.c1_sContactEmail Then
                If grvwSearch.GetFocusedRowCellValue(Me.c1_sContactEmail).ToString.Trim = "" Then
                    Me.strComAddr = "Error"
                    Me.strErrMsg = sErrMsg_Empty
                    MsgBox(sErrMsg_EmpytEmail)
                    grvwSearch.SetFocusedRowCellValue(Me.c1_iDocId, "")
                    grvwSearch.Focus()
                    Me.Tabmain.SelectedTabPageIndex = 4
                End If
            ElseIf grvwSearch.FocusedColumn.FieldName = Me.c1_iContactPhone Then
                If grvwSearch.GetFocusedRowCellValue(Me.c1_iContactPhone).ToString.Trim = "" Then
                    Me.strComAddr = "Error"
                    Me.strErrMsg = sErrMsg_Empty
                    MsgBox(sErrMsg_EmptyPhone)
                    ' Unlike the other failures, this one clears the phone cell rather than the
                    ' document id.
                    grvwSearch.SetFocusedRowCellValue(Me.c1_iContactPhone, "")
                    grvwSearch.Focus()
                    Me.Tabmain.SelectedTabPageIndex = 4
                End If
            End If
        End If
    End Sub
End Class
