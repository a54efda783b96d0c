' Keeps the custodian grid's focused row in step with the data navigator's position, and declares
' nine parameterless delegate types.
Partial Public Class frmLDCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub dnFillDisplay_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dnFillDisplay.PositionChanged
        ' NAVIGATE TO SPECIFIC ROW IN GRID WHEN NAVIGATING IN DATANAVIGATOR

		Try
			' Negative positions are skipped, so the grid keeps its current focus.
			If dnFillDisplay.Position >= 0 Then
				' The navigator position is used directly as the grid row handle.
				grvwCustodian.FocusedRowHandle = dnFillDisplay.Position
			End If
		Catch ex As Exception
			' Errors go to SysError with this form instead of leaving the event handler.
			SysError(ex, Me)
		End Try

    End Sub

    Private Delegate Sub NoArgsDelegate1()
    Private Delegate Sub NoArgsDelegate2()
    Private Delegate Sub NoArgsDelegate3()
    Private Delegate Sub NoArgsDelegate4()
    Private Delegate Sub NoArgsDelegate5()
    Private Delegate Sub NoArgsDelegate6()
    Private Delegate Sub NoArgsDelegate7()
    Private Delegate Sub NoArgsDelegate8()
    Private Delegate Sub NoArgsDelegate9()

End Class
