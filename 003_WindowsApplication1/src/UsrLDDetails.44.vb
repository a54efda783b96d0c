' Handles edit events for the LD details grids and editors, and does nothing while the parent
' form's GradeChangeMsg is empty. Leaving a cell in the extra-brokerage grid either copies the
' brokerage percent down to later rows or, after a date is entered, checks the row through the
' parent's Searchbrok and may append a follow-on row. The jobbing percentage box writes its value
' into the sub-brokerage grid. The risk-profile lookup is filled once from a query, and the
' exchange-settings grid blocks editing on "BP" rows. Because of Option Compare Text, string tests
' such as "BP", "True" and "" ignore case.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents grVwldsubbrk1and2 As DevExpress.XtraGrid.Views.Grid.GridView

#Region "Events"

    ''' <summary>
    ''' Runs when focus moves to another column, and acts on the column that was left
    ''' (e.PrevFocusedColumn) in the focused row.
    ''' </summary>
    Private Sub grvwextrabrokerage_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwextrabrokerage.FocusedColumnChanged
        Dim RowCt As Integer
        Dim newrowno As Integer
        Dim dr1 As Integer
        Dim rowbrkr As String = String.Empty
        Try
            ' Each of these guards leaves the handler silently: no grade change in progress, no
            ' data bound, or no firm chosen.
            If _spParentform.GradeChangeMsg = "" Then
                Exit Sub
            End If
            If grvwextrabrokerage.DataSource Is Nothing Then
                Exit Sub
            End If
            If Convert.ToString(leldfirmname.EditValue).Trim = "" Then
                Exit Sub
            End If


            RowCt = grvwextrabrokerage.FocusedRowHandle

            ' Negative handles, such as the new item row or a group row, are not checked.
            If RowCt < 0 Then
                Exit Sub
            End If


            ' Rows without a sub-exchange code are treated as blank and never prompt.
            If grvwextrabrokerage.GetRowCellValue(RowCt, "subexchcode").ToString.Trim = "" Then
                Exit Sub
            End If

            If e.PrevFocusedColumn.FieldName = "brokeragepercent" Then
                ' Choosing Cancel in the prompt below clears this flag, so later column changes
                ' skip the prompt entirely.
                If _spParentform.BrokMsgChk = False Then
                    Exit Sub
                End If
                If RTrim(grvwextrabrokerage.GetRowCellValue(RowCt, "brokeragepercent").ToString) = "" Then
                    Dim dr2 As DialogResult
                    dr2 = XtraMessageBox.Show("Brokerage is empty", "Blank Brokerage")
                    Exit Sub
                End If
                rowbrkr = grvwextrabrokerage.GetRowCellValue(RowCt, "brokeragepercent").ToString
                ' Yes writes the value into every row after the focused one that has a
                ' sub-exchange code, in grid order, not by date. For example, with 6 rows and row
                ' 2 focused at "1.5", rows 3, 4 and 5 get "1.5" where subexchcode is set. No
                ' leaves everything unchanged.
                dr1 = XtraMessageBox.Show("Apply Brokerage % of selected Row To All Future Dates", "Information", MessageBoxButtons.YesNoCancel)
                If dr1 = DialogResult.Yes Then
                    For newrowno = RowCt + 1 To grvwextrabrokerage.RowCount - 1
                        If grvwextrabrokerage.GetRowCellValue(newrowno, "subexchcode").ToString.Trim <> "" Then
                            grvwextrabrokerage.SetRowCellValue(newrowno, "brokeragepercent", rowbrkr)
                        End If
                    Next
                ElseIf dr1 = DialogResult.Cancel Then
                    _spParentform.BrokMsgChk = False
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "fromdate" Then
                If IsDBNull(grvwextrabrokerage.GetRowCellValue(RowCt, "fromdate")) = True Then
                    Dim dr11 As DialogResult
                    dr11 = XtraMessageBox.Show("Broker Date is empty", "Blank Dates")
                    Exit Sub
                End If
                Dim re As String = grvwextrabrokerage.GetRowCellValue(RowCt, "subexchcode")
                Dim brok As String = grvwextrabrokerage.GetRowCellValue(RowCt, "brokcode")
                ' The first Searchbrok call passes the row's date; if it returns True, the entered
                ' date is blanked. Otherwise a second call is made with an empty date, and True
                ' from that call ends the handler with no new row.
                If _spParentform.Searchbrok(re, brok, grvwextrabrokerage, RowCt, grvwextrabrokerage.GetRowCellValue(RowCt, "fromdate"), grvwextrabrokerage.GetRowCellValue(RowCt, "creditdays"), grvwextrabrokerage.GetRowCellValue(RowCt, "brokeragepercent"), "brokeragepercent") = True Then
                    grvwextrabrokerage.SetRowCellValue(RowCt, "fromdate", "")

                ElseIf _spParentform.Searchbrok(re, brok, grvwextrabrokerage, RowCt, "", grvwextrabrokerage.GetRowCellValue(RowCt, "creditdays"), grvwextrabrokerage.GetRowCellValue(RowCt, "brokeragepercent"), "brokeragepercent") = True Then
                    Exit Sub

                ElseIf Format(grvwextrabrokerage.GetRowCellValue(RowCt, "fromdate"), "yyyy/MM/dd").ToString <> "" Then
                    rowbrkr = grvwextrabrokerage.GetRowCellValue(RowCt, "brokeragepercent").ToString

                    ' AddNewRow moves focus to the new item row and UpdateCurrentRow commits it,
                    ' so the handle read afterwards is the new row's. Focus is then put back on
                    ' the row the user was editing.
                    Dim focusrow As Integer = grvwextrabrokerage.FocusedRowHandle
                    grvwextrabrokerage.AddNewRow()
                    grvwextrabrokerage.UpdateCurrentRow()
                    Dim lastrow As Integer = grvwextrabrokerage.FocusedRowHandle
                    With grvwextrabrokerage
                        .FocusedRowHandle = focusrow
                        ' The new row copies codes, client, master and credit days from the source
                        ' row, takes the brokerage percent read above, and leaves fromdate and
                        ' readuser blank for the user to fill.
                        .SetRowCellValue(lastrow, "subexchcode", .GetRowCellValue(RowCt, "subexchcode"))
                        .SetRowCellValue(lastrow, "brokcode", .GetRowCellValue(RowCt, "brokcode"))
                        .SetRowCellValue(lastrow, "brokeragepercent", rowbrkr)
                        .SetRowCellValue(lastrow, "fromdate", "")
                        .SetRowCellValue(lastrow, "cpclient", .GetRowCellValue(RowCt, "cpclient"))
                        .SetRowCellValue(lastrow, "apmaster", .GetRowCellValue(RowCt, "apmaster"))
                        .SetRowCellValue(lastrow, "creditdays", .GetRowCellValue(RowCt, "creditdays"))
                        .SetRowCellValue(lastrow, "readuser", "")
                    End With
                End If
            End If
        Catch ex As Exception
            ShowErrorHandlerDialog(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Validates the first jobbing percentage and, when it holds "True", pushes it into the
    ''' sub-brokerage grid rows.
    ''' </summary>
    Private Sub ntxtjobbing1_Validating(sender As Object, e As CancelEventArgs) Handles ntxtjobbing1.Validating
        If _spParentform.GradeChangeMsg = "" Then
            Exit Sub
        Else
            Try
                ' sender is late-bound, so EditValue and Trim are resolved at run time on whatever
                ' the editor holds.
                If sender.EditValue.Trim = "" Then
                    Exit Sub
                End If
                ' A scrip or contract must be chosen first; the entry is cleared and focus moves
                ' to that field, but validation is not cancelled.
                If ctxtsubcode1.Text.Trim = "" Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show("Please Select Scrip/Contract Name First", "Information")
                    sender.EditValue = ""
                    ctxtsubcode1.Focus()
                    Exit Sub
                End If
                ' Val reads only a leading number, so "abc" gives 0 and passes. A value such as
                ' "150" cancels validation and leaves the rows as they are.
                If Val(sender.EditValue) > 100 Then
                    Dim dr As DialogResult
                    dr = XtraMessageBox.Show("Percentage should not be more than 100", "Information")
                    e.Cancel = True
                    Exit Sub
                End If
                ' The grid is switched to editable before rows are written, and it stays editable
                ' afterwards.
                Me.grVwldsubbrk1and2.OptionsBehavior.Editable = True
                For i As Integer = 0 To Me.grVwldsubbrk1and2.RowCount - 1
                    ' Only "True", in any case, changes rows; any other text passes validation and
                    ' leaves the grid untouched.
                    Select Case sender.EditValue

                        Case "True"
                            ' A GrdwithBrokCtrl of 0 marks every row. Any other value marks only
                            ' rows whose subcodechk reads as that number, so with 2 only rows
                            ' holding "2" are changed.
                            If _spParentform.GrdwithBrokCtrl = 0 Then
                                Me.grVwldsubbrk1and2.SetRowCellValue(i, "subcodechk", sender.EditValue.ToString.Trim)
                            Else
                                If Val(grVwldsubbrk1and2.GetRowCellValue(i, "subcodechk")) = _spParentform.GrdwithBrokCtrl Then
                                    Me.grVwldsubbrk1and2.SetRowCellValue(i, "subcodechk", sender.EditValue.ToString.Trim)
                                End If

                            End If
                            ' The percentage from lejobbing1per goes into every row, including
                            ' rows whose subcodechk was not changed.
                            Me.grVwldsubbrk1and2.SetRowCellValue(i, "per", lejobbing1per.Text)
                    End Select
                Next
            Catch ex As Exception
                ShowErrorHandlerDialog(ex, Nothing)
            End Try
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Fills the risk-profile lookup the first time its handle is created; later calls find a data
    ''' source and skip the query.
    ''' </summary>
    Private Sub leldclientriskprofile_HandleCreated(sender As Object, e As EventArgs) Handles leldclientriskprofile.HandleCreated
        Dim SQLStr As String = String.Empty
        Dim enStr As String = String.Empty
        Try
            If Me.leldclientriskprofile.Properties.DataSource Is Nothing Then
                ' The leading union row gives the list an empty first choice. The rest returns
                ' distinct non-blank profiles between '0' and '39' (compared as text) for
                ' un-suspended, open clients whose exchange list contains the firm name, with
                ' quotes in the name doubled.
                SQLStr = "select '' 'ldclientriskprofile',''  Union SELECT distinct [ldclientriskprofile] as ldclientriskprofile FROM [client_Details](nolock) Where "
                SQLStr = SQLStr & " isnull(ldclientriskprofile,'')<>'' and letradesusp='Un-Suspend' and  closeac='No' and ldclientriskprofile between '0' and '39' and letradesexch like"
                SQLStr = SQLStr & " '%" & Me.leldfirmname.EditValue.ToString.Trim.Replace("'", "''") & "%'"
                ' When TEXTCLIENT2 is 1, a random value from Rnd is appended after "*" and the
                ' whole text is encrypted with the "client" setting before it is run. The plain
                ' query is logged first.
                If TEXTCLIENT2 = 1 Then
                    DeLocKey = Rnd()
                    SQLStr = SQLStr & "*" & DeLocKey

                    Logger.WriteLog(LogCategory.Trace, "Encrypting sql QUERY:" & SQLStr)

                    SQLStr = CommonCryptoEngine.EncryptSql(SQLStr, "client")
                End If
                Me.leldclientriskprofile.Properties.DataSource = RunQueryOptForlsAsDataTable(SQLStr, TEXTCLIENT1, TEXTCLIENT3, Msesslstr(0), enStr, TEXTCLIENT2).DefaultView
                Dim ldclientriskprofile As Integer = Me.leldclientriskprofile.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ldclientriskprofile", 10, "ldclientriskprofile"))
                ' Display and value both use the profile text, so the edit value is the profile
                ' string itself.
                Me.leldclientriskprofile.Properties.DisplayMember = "ldclientriskprofile"
                Me.leldclientriskprofile.Properties.ValueMember = "ldclientriskprofile"
                Me.leldclientriskprofile.Properties.ShowPopupShadow = False
                Me.leldclientriskprofile.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
        Catch ex As Exception
            ShowErrorHandlerDialog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Locks columns 2 to 7 by position for a "BP" row and unlocks them for any other row. The row
    ''' is taken from the focused handle, not from the click arguments.
    ''' </summary>
    Private Sub grVwldexchsettings_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles grVwldexchsettings.RowClick
        Try
            If _spParentform.GradeChangeMsg = "" Then
                Exit Sub
            End If

            If grVwldexchsettings.GetRowCellValue(Me.grVwldexchsettings.FocusedRowHandle, "subexchcode") = "BP" Then
                Me.grVwldexchsettings.Columns(2).OptionsColumn.AllowEdit = False
                Me.grVwldexchsettings.Columns(3).OptionsColumn.AllowEdit = False
                Me.grVwldexchsettings.Columns(4).OptionsColumn.AllowEdit = False
                Me.grVwldexchsettings.Columns(5).OptionsColumn.AllowEdit = False
                Me.grVwldexchsettings.Columns(6).OptionsColumn.AllowEdit = False
                Me.grVwldexchsettings.Columns(7).OptionsColumn.AllowEdit = False
            Else
                Me.grVwldexchsettings.Columns(2).OptionsColumn.AllowEdit = True
                Me.grVwldexchsettings.Columns(3).OptionsColumn.AllowEdit = True
                Me.grVwldexchsettings.Columns(4).OptionsColumn.AllowEdit = True
                Me.grVwldexchsettings.Columns(5).OptionsColumn.AllowEdit = True
                Me.grVwldexchsettings.Columns(6).OptionsColumn.AllowEdit = True
                Me.grVwldexchsettings.Columns(7).OptionsColumn.AllowEdit = True
            End If

        Catch ex As Exception
            ShowErrorHandlerDialog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Goes further than the row-click handler by turning editing off for the whole view while a
    ''' "BP" row is clicked, and back on for any other row.
    ''' </summary>
    Private Sub grVwldexchsettings_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwldexchsettings.RowCellClick
        Try
            If _spParentform.GradeChangeMsg = "" Then
                Exit Sub
            End If
            If grVwldexchsettings.GetRowCellValue(Me.grVwldexchsettings.FocusedRowHandle, "subexchcode") = "BP" Then
                Me.grVwldexchsettings.OptionsBehavior.Editable = False
            Else
                Me.grVwldexchsettings.OptionsBehavior.Editable = True
            End If

        Catch ex As Exception
            ShowErrorHandlerDialog(ex, Nothing)
        End Try
    End Sub
End Class
