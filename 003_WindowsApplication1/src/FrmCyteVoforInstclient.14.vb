' Option Compare Text makes every string = test in this form case-insensitive, including the
' column, branch and client name matches below. These handlers drive a carry-forward brokerage
' grid and its filter controls. Validating the branch box or checking the entire-branch box
' refills the firm numbers with "All", and the family checkbox locks or unlocks the family box.
' When focus leaves the pcCarryBrok or pcCarryEffDate column, the value is copied down to later
' rows or into new rows, one per listed client. A double-click on pcType opens uf_HGT, and all
' grid handlers do nothing while ActionStr is empty.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports CCMService.ServiceClient
Imports System.ServiceModel
Imports CCMService.Entity
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService
Imports DevExpress.XtraSpellChecker
Imports GOauth
Imports CCMService.Common

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' In VB a Nothing string equals "", so this field still counts as empty before it is first
    ''' assigned, and both grid handlers then return at once.
    ''' </summary>
    Dim ActionStr As String
    ''' <summary>
    ''' The double-click handler acts only when this is non-empty; Nothing counts as empty, as with
    ''' ActionStr.
    ''' </summary>
    Dim ruleStr As String
    ''' <summary>
    ''' The branch the user picked is not passed on: FillFirmnumber always gets "All" here.
    ''' </summary>
    Private Sub ccboBranch_Validated(sender As System.Object, e As System.EventArgs) Handles ccboBranch.Validated
        Dim BranchStr As String = "All"
        FillFirmnumber(BranchStr)
    End Sub

    Private Sub grvwldcarryforbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldcarryforbrokerage.DoubleClick
        If ActionStr = "" Then
            Exit Sub
        End If
        ' The empty Then branch means an empty rule string makes the double-click do nothing.
        If ruleStr = "" Then
        Else
            If grvwldcarryforbrokerage.FocusedColumn.FieldName = "pcType" Then
                ' These shared module values are set before ShowDialog, so they hold the current
                ' firm number and the popHgt flag when uf_HGT opens.
                ParameterModule.con_name = ccboFirmnumber.Text
                ParameterModule.popHgt = True
                uf_HGT.pcCarryBrok = CType(grvwldcarryforbrokerage.GetRowCellValue(grvwldcarryforbrokerage.FocusedRowHandle, grvwldcarryforbrokerage.Columns("pcCarryBrok").ToString()), String)
                ' The dialog is modal with this form as owner, so the handler waits here until it
                ' closes.
                Dim dialogresult3 As DialogResult = uf_HGT.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The action depends on e.PrevFocusedColumn, the column the user just left, not on the newly
    ''' focused one.
    ''' </summary>
    Private Sub grvwldcarryforbrokerage_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwldcarryforbrokerage.FocusedColumnChanged
        Dim RowhandleInt As Integer = 0
        Dim RowCOnt As Integer = 0
        Dim ClsName As String = ""
        Try

            If ActionStr = "" Then
                Exit Sub
            End If
            If grvwldcarryforbrokerage.DataSource Is Nothing Then
                Exit Sub
            End If
            With grvwldcarryforbrokerage
                If Not ccboFirmnumber.Text = "" Then
                    RowhandleInt = .FocusedRowHandle
                    ' A negative handle, such as an invalid or new-item row, is replaced by 0, so
                    ' the first row becomes the source.
                    If RowhandleInt < 0 Then
                        RowhandleInt = 0
                    End If
                    ' Only a source row with a non-blank pcCube starts a copy.
                    If Not .GetRowCellValue(RowhandleInt, "pcCube").ToString.Trim = "" Then
                        If e.PrevFocusedColumn.FieldName = "pcCarryBrok" Then
                            If Not RTrim(.GetRowCellValue(RowhandleInt, "pcCarryBrok").ToString) = "" Then
                                ClsName = .GetRowCellValue(RowhandleInt, "pcCarryBrok").ToString
                                If XtraMessageBox.Show("Are you sure to copy all reimbursement value to firms", "CCM" + Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                                    ' The value goes only to rows below the source. For example,
                                    ' source handle 2 and RowCount 6 update rows 3, 4 and 5 if
                                    ' their pcCube is not blank; rows above are never touched.
                                    For RowCOnt = RowhandleInt + 1 To .RowCount - 1
                                        If Not .GetRowCellValue(RowCOnt, "pcCube").ToString.Trim = "" Then
                                            .SetRowCellValue(RowCOnt, "pcCarryBrok", CStr(ClsName))
                                        End If
                                    Next
                                End If
                            Else
                                Dim drr As DialogResult = XtraMessageBox.Show("Blank maynot be copied ", "CCM" + Text)
                            End If


                        ElseIf e.PrevFocusedColumn.FieldName = "pcCarryEffDate" Then

                            ' A DBNull date has nothing to copy, so the user is told and the
                            ' handler stops.
                            If IsDBNull(.GetRowCellValue(RowhandleInt, "pcCarryEffDate")) Then
                                Dim drr As DialogResult = XtraMessageBox.Show("Blank maynot be copied ", "CCM" + Text)
                                Exit Sub
                            Else
                                Dim pcCube As String = CStr(.GetRowCellValue(RowhandleInt, "pcCube"))
                                Dim Reimbtype As String = CStr(.GetRowCellValue(RowhandleInt, "pcType"))
                                ' A True result from ruleNewValueChk stops the handler. Here the
                                ' date is checked against the source row's own branch.
                                Dim ErrorV As Boolean = ruleNewValueChk(pcCube, Reimbtype, grvwldcarryforbrokerage, RowhandleInt, CDate(.GetRowCellValue(RowhandleInt, "pcCarryEffDate")), CInt(.GetRowCellValue(RowhandleInt, "pfypOrder")), CStr(.GetRowCellValue(RowhandleInt, "branch")), "")
                                If ErrorV = True Then
                                    ' Before stopping, the date cell is overwritten with the same
                                    ' fixed literal used for new rows.
                                    .SetRowCellValue(RowhandleInt, "pcCarryEffDate", "ReimbMethodRate/$")
                                    Exit Sub
                                Else
                                    ErrorV = ruleNewValueChk(pcCube, Reimbtype, grvwldcarryforbrokerage, RowhandleInt, CDate("ReimbMethodRate/$"), CInt(.GetRowCellValue(RowhandleInt, "pfypOrder")), CStr(.GetRowCellValue(RowhandleInt, "branch")), "")
                                    If ErrorV = True Then
                                        Exit Sub
                                    Else
                                        ' New rows are added only when the source date is earlier
                                        ' than the literal date checked above.
                                        If CDate(grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcCarryEffDate")) < CDate("ReimbMethodRate/$") Then
                                            ClsName = CStr((grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcCarryBrok")).ToString())
                                            Dim reimbcon = CStr((.GetRowCellValue(RowhandleInt, "branch")).ToString())
                                            ' ccboclient holds a comma list. "A, B" gives two
                                            ' entries and the per-client path; "A" gives one and
                                            ' the single-row path. A trailing comma adds an empty
                                            ' entry.
                                            Dim cntr() As Object = Split(ccboclient.Text, ",")
                                            If (cntr.Length() - 1) >= 1 Then
                                                If XtraMessageBox.Show("Are you sure to copy all reimbursement value to client", "CCM" + Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                                                    ' This is read once from the source row. Later reads
                                                    ' still use RowhandleInt, while the focused row
                                                    ' moves to each new row.
                                                    Dim PcCarryEffDate = CStr(.GetRowCellValue(RowhandleInt, "pcCarryEffDate"))
                                                    For r As Integer = 0 To cntr.Length() - 1
                                                        ' Trim drops the spaces after each comma, so "A, B"
                                                        ' yields "B" and not " B".
                                                        Dim clientName As String = Trim(cntr(r))
                                                        ' The rule check is skipped for the client that
                                                        ' matches the source row's own branch. A new row is
                                                        ' added for every client the check accepts,
                                                        ' including that branch.
                                                        If Not clientName.ToString().Trim() = reimbcon.ToString().Trim() Then
                                                            If ruleNewValueChk(pcCube, Reimbtype, grvwldcarryforbrokerage, RowhandleInt, PcCarryEffDate, CInt(.GetRowCellValue(RowhandleInt, "pfypOrder")), clientName.ToString().Trim(), "") = True Then
                                                                Continue For
                                                            End If
                                                        End If
                                                        ' After AddNewRow and UpdateCurrentRow, the code
                                                        ' takes the new row to be the last one, at RowCount
                                                        ' - 1, and fills it by that handle.
                                                        .AddNewRow()
                                                        Dim ret = .UpdateCurrentRow()
                                                        Dim NewRowInt As Integer = .RowCount - 1
                                                        .FocusedRowHandle = NewRowInt
                                                        ' Each new row gets this client as branch, the
                                                        ' source's pcCube, pcType and pcClawBack, ClsName as
                                                        ' brokerage, and "1" as pfypOrder.
                                                        .SetRowCellValue(NewRowInt, "branch", CStr(clientName))
                                                        .SetRowCellValue(NewRowInt, "pcCube", grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcCube"))
                                                        .SetRowCellValue(NewRowInt, "pcType", grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcType"))
                                                        .SetRowCellValue(NewRowInt, "pcCarryBrok", ClsName)
                                                        .SetRowCellValue(NewRowInt, "pcCarryEffDate", CStr("ReimbMethodRate/$"))
                                                        .SetRowCellValue(NewRowInt, "pfypOrder", CStr(1))
                                                        .SetRowCellValue(NewRowInt, "pcClawBack", grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcClawBack"))
                                                        ' Only this per-client path sets pfyp-ytd; rows from
                                                        ' the other two paths leave it unset.
                                                        .SetRowCellValue(NewRowInt, "pfyp-ytd", CStr(1))
                                                    Next
                                                Else
                                                    ' When the user declines, one row is still added,
                                                    ' for the source row's own branch.
                                                    grvwldcarryforbrokerage.AddNewRow()
                                                    Dim ret = grvwldcarryforbrokerage.UpdateCurrentRow()
                                                    Dim NewRowInt As Integer = .RowCount - 1
                                                    .FocusedRowHandle = NewRowInt
                                                    .SetRowCellValue(NewRowInt, "branch", .GetRowCellValue(RowhandleInt, "branch"))
                                                    .SetRowCellValue(NewRowInt, "pcCube", grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcCube"))
                                                    .SetRowCellValue(NewRowInt, "pcType", grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcType"))
                                                    .SetRowCellValue(NewRowInt, "pcCarryBrok", ClsName)
                                                    .SetRowCellValue(NewRowInt, "pcCarryEffDate", CStr("ReimbMethodRate/$"))
                                                    .SetRowCellValue(NewRowInt, "pfypOrder", CStr(1))
                                                    .SetRowCellValue(NewRowInt, "pcClawBack", grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcClawBack"))
                                                End If
                                            Else
                                                ' With zero or one client entry, one row is added
                                                ' for the source row's branch, with no prompt.
                                                grvwldcarryforbrokerage.AddNewRow()
                                                Dim ret = grvwldcarryforbrokerage.UpdateCurrentRow()
                                                Dim NewRowInt As Integer = .RowCount - 1
                                                .FocusedRowHandle = NewRowInt
                                                .SetRowCellValue(NewRowInt, "branch", .GetRowCellValue(RowhandleInt, "branch"))
                                                .SetRowCellValue(NewRowInt, "pcCube", grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcCube"))
                                                .SetRowCellValue(NewRowInt, "pcType", grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcType"))
                                                .SetRowCellValue(NewRowInt, "pcCarryBrok", ClsName)
                                                .SetRowCellValue(NewRowInt, "pcCarryEffDate", CStr("ReimbMethodRate/$"))
                                                .SetRowCellValue(NewRowInt, "pfypOrder", CStr(1))
                                                .SetRowCellValue(NewRowInt, "pcClawBack", grvwldcarryforbrokerage.GetRowCellValue(RowhandleInt, "pcClawBack"))
                                            End If
                                        End If

                                    End If
                                End If
                            End If

                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            ' Any exception in the copy logic goes to setError with this form, so a failed
            ' conversion or cell read ends the handler without escaping it.
            setError(ex, Me)
        End Try
    End Sub
    Private Sub chkentirefamily_CheckStateChanged(sender As Object, e As EventArgs) Handles chkentirefamily.CheckStateChanged
        Try
            ' Only Unchecked enables the family box; Checked and Indeterminate both disable it.
            If chkentirefamily.CheckState = CheckState.Unchecked Then
                ccbofamily.Enabled = True
            Else
                ccbofamily.Enabled = False
            End If
        Catch ex As Exception
            setError(ex, Me)
        End Try
    End Sub

    Private Sub chkEntirebranch_CheckStateChanged(sender As Object, e As EventArgs) Handles chkEntirebranch.CheckStateChanged
        Try
            ' Unchecking only re-enables the branch box and does not refill the firm numbers;
            ' checking refills them with "All".
            If chkEntirebranch.CheckState = CheckState.Unchecked Then
                ccboBranch.Enabled = True
            Else
                ccboBranch.Enabled = False
                Dim BranchStr As String = "All"
                FillFirmnumber(BranchStr)
            End If
        Catch ex As Exception
            setError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a comma list into a quoted value list with a trailing comma. Each entry is trimmed and
    ''' wrapped in single quotes, and a blank entry becomes Null. For example, "x, ,y" gives
    ''' "'x',Null,'y',". Empty input gives one empty entry, so the result is "Null,".
    ''' </summary>
    Private Function dateRange(ByRef har As Object) As String
        Try
            dateRange = ""
            Dim arr() As Object = Split(har, ",")
            For r As Integer = 0 To arr.Length() - 1
                If Trim(arr(r)) = "" Then
                    dateRange += "Null,"
                Else
                    ' Quotes inside an entry are copied as they are, since only the outer pair is
                    ' added.
                    dateRange = dateRange + "'" + Trim(arr(r)) + "',"
                End If
            Next
            Return dateRange
        Catch ex As Exception
            ' After setError the function ends without a Return, so it returns whatever text was
            ' built before the exception.
            setError(ex, Me)
        End Try
    End Function
End Class
