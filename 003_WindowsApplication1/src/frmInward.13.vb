' Handles grid and text-box events for the inward/outward entry form, with two fields controlling
' the behaviour: pcwhatInward holds the form mode and pnDetailStatus picks the inward or outward
' side. Outside VIEW and EDIT modes, clicking an inward grid row loads that record and moves the
' navigator to match it, and opening the inward-code cell fills it from a lookup keyed on the
' row's client. FillOutward queries rows by outward id into the grid that pnDetailStatus selects.
' In VIEW or EDIT mode, typed values are validated and rejected edits are reverted. Option Compare
' Text makes every string comparison here case-insensitive, so "view" matches "VIEW".
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Form mode string, tested against "VIEW", "EDIT" and empty; the two modes turn off row-click
    ''' loading and the back buttons but turn on field validation.
    ''' </summary>
    Private pcwhatInward As String
    ''' <summary>
    ''' 1 selects the inward grid and controls, 2 the outward ones; any other value makes
    ''' FillOutward bind nothing and frmInward_client leave the inward number untouched.
    ''' </summary>
    Dim pnDetailStatus As Integer
    ''' <summary>
    ''' Next inward number as text; it falls back to "1" when the query returns no rows or a blank
    ''' value.
    ''' </summary>
    Dim pcIncode As String
    Dim objlookup As clsMasterLookup
    Dim objInwardClientdata As TORVEDOR.clsMasterClientsetting

    Private Sub grvwInwardDetails_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grvwInwardDetails.RowCellClick

        Try

            If Me.pcwhatInward <> "VIEW" And Me.pcwhatInward <> "EDIT" Then
                Dim lnRowHandle As Integer
                lnRowHandle = Me.grvwInwardDetails.FocusedRowHandle
                ' A negative handle means no data row (for example a group row) is focused, and
                ' the click is ignored unless the grid's first column is the one named by
                ' getpbxColumnName.
                If lnRowHandle < 0 Or Me.grvwInwardDetails.Columns(0).FieldName <> Me.getpbxColumnName Then
                    Exit Sub
                End If
                ' A DBNull cell gives "" from ToString, so blank keys exit without loading.
                If Me.grvwInwardDetails.GetRowCellValue(lnRowHandle, Me.getpbxColumnName).ToString.Trim <> "" Then
                    DisplayInwardRecords(Me.grvwInwardDetails.GetRowCellValue(lnRowHandle, Me.getpbxColumnName))
                    ' Moves the navigator to the data source index of the clicked grid row, so both
                    ' point at the same record.
                    Me.DnFillDisplayIn.Position = Me.grvwInwardDetails.GetDataSourceRowIndex(lnRowHandle)
                Else
                    Exit Sub
                End If

            End If

        Catch ex As Exception

            ExceptionMsg(ex, Me)
        End Try

    End Sub
    Private Sub grvwInwardDetails_ShowingEditor(sender As Object, e As ComponentModel.CancelEventArgs) Handles grvwInwardDetails.ShowingEditor

        Try

            Dim pcField As String = Me.grvwInwardDetails.FocusedColumn.FieldName
            Select Case pcField
                ' Runs only when the editor being opened belongs to the inward-code column.
                Case Me.triminwardcode

                    If Me.grvwInwardDetails.FocusedRowHandle < 0 Then
                        Exit Sub
                    End If
                    Dim pcSql As String = ""
                    Dim vobj As New clsValidate
                    Dim nRec As String = ""
                    ' The lookup (query code 5) needs the row's client value, and its result
                    ' overwrites the cell only when non-blank, so a failed lookup keeps the
                    ' existing code.
                    If Me.grvwInwardDetails.GetRowCellValue(Me.grvwInwardDetails.FocusedRowHandle, Me.getclient).ToString.Trim <> "" Then
                        pcSql = Me.objlookup.getCDSLbanklookup(pcComp, 5, Me.grvwInwardDetails.GetRowCellValue(Me.grvwInwardDetails.FocusedRowHandle, Me.getclient).ToString.Trim, ppnUser)

                        nRec = vobj.GetRecord(pcSql, ppnUser)
                        If nRec.Trim <> "" Then
                            Me.grvwInwardDetails.SetRowCellValue(Me.grvwInwardDetails.FocusedRowHandle, Me.triminwardcode, nRec)
                        End If
                    End If

            End Select

        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try

    End Sub
    Private Sub FillOutward(outid As String)
        Try
            Dim dtOut As New DataTable
            dtOut = Nothing
            Dim pcSql As String = ""
            Dim pcSql_Relation As String = ""
            If outid = "" Then
                Exit Sub
            End If
            pcSql = Me.objInwardClientdata.getInwardfill(pcComp, 10, "", "", "", "", outid, ppnUser)
            dtOut = GetTableDetails(pcSql, ppnUser)
            ' Runs before the result is checked, so it also happens when the query returns
            ' nothing.
            Inward0utwardrecord()

            If dtOut Is Nothing Then Exit Sub
            ' An empty result leaves the current grid binding unchanged.
            If dtOut.Rows.Count > 0 Then
                Select Case pnDetailStatus
                    Case 1

                        ' The grid is bound to the table's DefaultView and made read-only.
                        grConInwardDetails.DataSource = dtOut.DefaultView
                        grvwInwardDetails.OptionsView.ColumnAutoWidth = True
                        grvwInwardDetails.OptionsBehavior.Editable = False
                    Case 2

                        grconOutwardDetails.DataSource = dtOut.DefaultView
                        grvwOutwardDetails.OptionsView.ColumnAutoWidth = True
                        grvwOutwardDetails.OptionsBehavior.Editable = False
                End Select

            End If
            ' Back buttons appear only when a record was loaded outside VIEW and EDIT modes.
            If Me.pcwhatInward <> "VIEW" And Me.pcwhatInward <> "EDIT" Then
                Select Case pnDetailStatus
                    Case 1
                        cmdInback.Visible = True
                    Case 2
                        cmdOutBack.Visible = True
                End Select
            End If
        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try
    End Sub

    Private Sub ctxtInLastName_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles ctxtInLastName.EditValueChanging, ctxtInMiddleName.EditValueChanging, ctxtInFirstName.EditValueChanging, ctxtInEmailID.EditValueChanging, ctxtInOfficeno.EditValueChanging, ctxtInMobileno.EditValueChanging, ctxtInresnumber.EditValueChanging, ctxtInAcSpecificCode.EditValueChanging, ctxtInBranchCode.EditValueChanging, ctxtInClientCode.EditValueChanging, ctxtInPAN.EditValueChanging, ctxtInstatus.EditValueChanging, ctxtoutInNo.EditValueChanging, ctxtOutFormcode.EditValueChanging, ctxtOutBranchCode.EditValueChanging, ctxtOutSM.EditValueChanging, ctxtOutRM.EditValueChanging, ctxtoutstatus.EditValueChanging, ctxtOutEmailID.EditValueChanging, ctxtOutPAN.EditValueChanging, ctxtOutLastName.EditValueChanging, ctxtOutMiddleName.EditValueChanging, ctxtOutFirstname.EditValueChanging, ctxtOutOfficeno.EditValueChanging, ctxtOutresnumber.EditValueChanging, ctxtdematcode.EditValueChanging, ctxteqcommformcode.EditValueChanging, ctxtOutMobileno.EditValueChanging
        ' Validation runs only in VIEW or EDIT mode; a rejected value is undone by putting the old
        ' value back into NewValue before the editor accepts it.
        If Me.pcwhatInward = "VIEW" Or Me.pcwhatInward = "EDIT" Then

            Dim objvalidation As New clsValidate.CustomValidationRule()
            ' sender is typed Object, so the tooltip lookup is a late-bound call resolved at run
            ' time.
            Dim blnvalid As Boolean = objvalidation.Validate(sender, e.NewValue, sender.toolTipController1.GetToolTip, "Invalid value", False)
            If blnvalid = False Then
                e.NewValue = e.OldValue
            End If
        End If
    End Sub

    Private Sub ctxtInBranchCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtInBranchCode.KeyDown
        Try


            ' The Using block disposes the search form on every path, including the early Exit
            ' Sub.
            Using objfrm As New frmCommonSearch
            If Me.pcwhatInward = "" Then
                Exit Sub
            End If
            Select Case e.KeyCode
                Case Keys.F2
                    ' pcHelpName is set only while the dialog is shown and is cleared as soon as
                    ' it closes.
                    pcHelpName = "CDSBTesting"
                    Dim dlg As DialogResult = objfrm.ShowDialog(Me)
                    pcHelpName = ""


                    If objfrm.pcSearchRetString <> "" Then
                        Dim getvaldetails() As String
                        ' The search result packs code and name with the separator "|*|", so
                        ' "B01|*|Main" puts B01 in the box and Main in the label.
                        getvaldetails = Split(objfrm.pcSearchRetString, "|*|")
                        ctxtInBranchCode.Text = getvaldetails(0).ToString
                        lblInBranchName.Text = getvaldetails(1).ToString
                    End If


            End Select
            End Using
            Exit Sub

        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try
    End Sub

    Private Sub cmdInback_Click(sender As Object, e As EventArgs) Handles cmdInback.Click
        Try
        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try
    End Sub

    Private Sub frmInward_client()

        Try
            Dim dtInbox As New DataTable
            Dim pcSql As String = ""
            Dim pcOutIN As String = ""
            Dim pcOutOut As String = ""

            ' Query code 9 fetches the inward number, which is read from the CommonString column
            ' of the first row.
            pcSql = Me.objInwardClientdata.getinwardValidation(pcComp, 9, "", "", "", "", ppnUser)


            dtInbox = GetTableDetails(pcSql, ppnUser)

            If dtInbox.Rows.Count > 0 Then
                pcIncode = dtInbox.Rows(0)(CommonString).ToString.Trim
                If Me.pcIncode = "" Then
                    ' Assigning the integer 1 to the String field stores "1".
                    Me.pcIncode = 1
                End If
            Else
                Me.pcIncode = 1
            End If

            Select Case pnDetailStatus
                Case 1
                    Me.ntxtInwardNo.Text = Me.pcIncode

            End Select

        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try
    End Sub

End Class
