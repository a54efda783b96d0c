' Controls cell editing in two sub-broker grids and offers an F2 code lookup for the sub-broker
' editor. Each grid's ShowingEditor handler runs before an editor opens. It first allows or blocks
' editing based on whether a key cell in the focused row is filled. It then saves the cell's
' current numeric value into one of the shared mnOld* fields. Option Compare Text makes every
' string comparison here case-insensitive, including the FieldName tests and the Select Case
' matches.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Entity
Imports DevExpress.Data.Async.Helpers
Imports DevExpress.Utils.Diagram.DiagramCommands
Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on grVwldsubbrk3and4_ShowingEditor can attach to
    ''' this view's ShowingEditor event.
    ''' </summary>
    Friend WithEvents grVwldsubbrk3and4 As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Runs before each editor opens in grVwldsubbrk1and2. The job-1 columns can be edited only
    ''' when the row's mnnos is non-blank, and the job-2 columns only when ldsubjvirgno is
    ''' non-blank. Any other column keeps whatever e.Cancel the grid passed in.
    ''' </summary>
    Private Sub grVwldsubbrk1and2_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles grVwldsubbrk1and2.ShowingEditor
        Try
            ' With no current page the handler returns before deciding anything. e.Cancel stays as
            ' the grid set it and no old value is recorded.
            If gCurrentPage = "" Then Exit Sub

            If grVwldsubbrk1and2.FocusedColumn.FieldName = "mnnos" Or
                grVwldsubbrk1and2.FocusedColumn.FieldName = "ldsbbrk1nos" Or
                grVwldsubbrk1and2.FocusedColumn.FieldName = "ldsbbrk1rate" Or
                grVwldsubbrk1and2.FocusedColumn.FieldName = "ldsubbrokrate1" Or
                grVwldsubbrk1and2.FocusedColumn.FieldName = "ldsubbrok1" Then
                ' Trim makes a cell holding only spaces count as blank. If GetRowCellValue returns
                ' Nothing, ToString throws and the Catch passes the exception to HandleError.
                If grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "mnnos").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            ElseIf grVwldsubbrk1and2.FocusedColumn.FieldName = "ldsbbrkjobrate" Or
                grVwldsubbrk1and2.FocusedColumn.FieldName = "ldsbbrk2nos" Or
                grVwldsubbrk1and2.FocusedColumn.FieldName = "ldsbbrk2rate" Or
                grVwldsubbrk1and2.FocusedColumn.FieldName = "ldsubbrokrate2" Or
                grVwldsubbrk1and2.FocusedColumn.FieldName = "ldsubbrok2" Then
                ' The second group is gated on ldsubjvirgno, not on its own ldsbbrkjobrate value.
                If grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsubjvirgno").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            End If

            ' Records the pre-edit value whether or not the editor was cancelled above. Val reads
            ' the leading number, so "12.5" gives 12.5 and "" or "abc" gives 0.
            Select Case grVwldsubbrk1and2.FocusedColumn.FieldName
                Case "mnnos"
                    mnOldjob1 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "mnnos").ToString)
                Case "ldsbbrkjobrate"
                    mnOldjob2 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsbbrkjobrate").ToString)
                Case "ldsbbrk1nos"
                    mnOlddel1 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsbbrk1nos").ToString)
                Case "ldsbbrk2nos"
                    mnOlddel2 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsbbrk2nos").ToString)
                Case "ldsbbrk1rate"
                    mnOldfut1 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsbbrk1rate").ToString)
                Case "ldsbbrk2rate"
                    mnOldfut2 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsbbrk2rate").ToString)
                Case "ldsubbrokrate1"
                    mnOldopt1 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsubbrokrate1").ToString)
                Case "ldsubbrokrate2"
                    mnOldopt2 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsubbrokrate2").ToString)
                ' Writes the same mnOldopt1 field as the ldsubbrokrate1 case, so whichever of the
                ' two columns was opened last decides the stored value.
                Case "ldsubbrok1"
                    mnOldopt1 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsubbrok1").ToString)
                ' Shares mnOldopt2 with ldsubbrokrate2 in the same way.
                Case "ldsubbrok2"
                    mnOldopt2 = Val(grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "ldsubbrok2").ToString)

            End Select
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the grVwldsubbrk1and2 handler for the second grid, using the suffixed column
    ''' names. It fills the mnOld*3 and mnOld*4 fields, so neither handler overwrites the other's
    ''' saved values.
    ''' </summary>
    Private Sub grVwldsubbrk3and4_ShowingEditor(ByVal sender As Object, ByVal e As CancelEventArgs) Handles grVwldsubbrk3and4.ShowingEditor
        Try
            If gCurrentPage = "" Then Exit Sub
            If grVwldsubbrk3and4.FocusedColumn.FieldName = "mnnos3" Or
                grVwldsubbrk3and4.FocusedColumn.FieldName = "ldsbbrk1nos4" Or
                grVwldsubbrk3and4.FocusedColumn.FieldName = "ldsbbrk1rate4" Or
                grVwldsubbrk3and4.FocusedColumn.FieldName = "ldsubbrokrate3" Or
                grVwldsubbrk3and4.FocusedColumn.FieldName = "ldsubbrok3" Then
                If grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "mnnos3").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            ElseIf grVwldsubbrk3and4.FocusedColumn.FieldName = "ldsbbrkjobrate4" Or
                grVwldsubbrk3and4.FocusedColumn.FieldName = "ldsbbrk2nos4" Or
                grVwldsubbrk3and4.FocusedColumn.FieldName = "ldsbbrk2rate4" Or
                grVwldsubbrk3and4.FocusedColumn.FieldName = "ldsubbrokrate4" Or
                grVwldsubbrk3and4.FocusedColumn.FieldName = "ldsubbrok4" Then
                ' This gate reads the unsuffixed ldsubjvirgno column from this view, unlike the
                ' suffixed names used for every other column here.
                If grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsubjvirgno").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            End If

            Select Case grVwldsubbrk3and4.FocusedColumn.FieldName
                Case "mnnos3"
                    mnOldjob3 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "mnnos3").ToString)
                Case "ldsbbrkjobrate4"
                    mnOldjob4 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsbbrkjobrate4").ToString)
                Case "ldsbbrk1nos4"
                    mnOlddel3 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsbbrk1nos4").ToString)
                Case "ldsbbrk2nos4"
                    mnOlddel4 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsbbrk2nos4").ToString)
                Case "ldsbbrk1rate4"
                    mnOldfut3 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsbbrk1rate4").ToString)
                Case "ldsbbrk2rate4"
                    mnOldfut4 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsbbrk2rate4").ToString)
                Case "ldsubbrokrate3"
                    mnOldopt3 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsubbrokrate3").ToString)
                Case "ldsubbrokrate4"
                    mnOldopt4 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsubbrokrate4").ToString)
                ' Shares mnOldopt3 with ldsubbrokrate3, and ldsubbrok4 below likewise shares
                ' mnOldopt4.
                Case "ldsubbrok3"
                    mnOldopt3 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsubbrok3").ToString)
                Case "ldsubbrok4"
                    mnOldopt4 = Val(grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "ldsubbrok4").ToString)
            End Select
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' On F2, opens the common search dialog over the SBTAX query and writes the second field of
    ''' the chosen result into the editor that raised the key event.
    ''' </summary>
    Private Sub RepoldSubbrokcode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RepoldSubbrokcode.KeyDown
        ' Created outside the Try so the Finally block can dispose it on every path, including the
        ' early Exit Sub.
        Dim frmCS2 As New frmCommonSearch
        Try
            If gCurrentPage = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                ' The search form takes its query and firm filter from these global values, so
                ' they must be set before ShowDialog.
                gSQLString = "SELECT  SBTAXSBCODE,SBTAXSBNAME,SBTAXSBADDRESS FROM SBTAX"
                gSearchFirmCode = leldfirmname.EditValue.ToString
                gSearchColumnString = ""
                frmCS2.ShowDialog(Me)
                ' Clearing the query after the dialog closes keeps it from carrying over into the
                ' next search that uses the global.
                gSQLString = ""
                If Not frmCS2.pcSearchRetString = "" Then
                    ' The returned string is split on SInt2 with text comparison. Element 1, the
                    ' second piece, becomes the editor value. An empty return leaves the value
                    ' unchanged.
                    Dim s() As String = Split(frmCS2.pcSearchRetString, SInt2, , CompareMethod.Text)
                    sender.EditValue = s(1)
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        Finally
            frmCS2.Dispose()
        End Try
    End Sub

End Class
