' Wires the toolbar buttons and Ctrl shortcuts of the daily data verify form to refresh, export,
' print and close. It blocks closing unless the exit path set IsAlloweCloseForm first. It also
' keeps the two vertical grids, VgrConDataVerify1 and VgrConDataVerify2, in step: scrolling either
' grid scrolls the other, and focusing a row in one focuses the row at the same visible position
' in the other. CurrentGridCtrl tracks which grid GridCtrlExporter exports.
Imports DevExpress.XtraVerticalGrid
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.Utils
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports DevExpress.Spreadsheet
Imports CCMService.Common
Partial Public Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reading the property before any assignment yields VgrConDataVerify1. Assigning it also
    ''' retargets GridCtrlExporter when one exists, so export follows the current grid.
    ''' </summary>
    Public Property CurrentGridCtrl As VGridControl
        Get
            If _CurrentGridCtrl Is Nothing Then _CurrentGridCtrl = VgrConDataVerify1
            Return _CurrentGridCtrl
        End Get
        Set(value As VGridControl)
            If GridCtrlExporter IsNot Nothing Then GridCtrlExporter.GridViewToExport = value

            _CurrentGridCtrl = value
        End Set
    End Property


    '----------------------------------------------------------------

    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        Refresh()
    End Sub

    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        ExportToExcel()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        printDocument()
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' The flag must be set before Close, or FormClosing cancels the close.
        IsAlloweCloseForm = True
        Me.Close()
    End Sub

    Private Sub FrmDailyDataVerify_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Finalize()
        ' SaveLatOutDimension also runs in FormClosing, so a completed close calls it twice.
        Call SaveLatOutDimension()
        Main.mnudailyDataVerify.Enabled = True
    End Sub

    Private Sub FrmDailyDataVerify_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close not started by the exit button or Ctrl+E is cancelled, for example the
        ' title-bar close button. SaveLatOutDimension still runs when the close is cancelled.
        If IsAlloweCloseForm = False Then
            e.Cancel = True
        End If
        Call SaveLatOutDimension()
    End Sub

    Private Sub FrmDailyDataVerify_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' With Boolean operands, And evaluates both sides, so each branch needs Ctrl held plus its
        ' key.
        If e.Control And e.KeyCode = Keys.R Then
            Refresh()
        ElseIf e.Control And e.KeyCode = Keys.E Then
            IsAlloweCloseForm = True
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.X Then
            ExportToExcel()
        ElseIf e.Control And e.KeyCode = Keys.P Then
            printDocument()
        End If
    End Sub

    Private Sub dtxtDateTo_InvalidValue(sender As System.Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles dtxtDateTo.InvalidValue, dtxtDatefrom.InvalidValue
        ' Ignore stops the editor from reporting an invalid date entry.
        e.ExceptionMode = ExceptionMode.Ignore
    End Sub


    Private Sub dtxtDateTo_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles dtxtDateTo.Validating, dtxtDatefrom.Validating
        Dim isDataOK As Boolean
        ' Corrdata runs each time either date editor is left. e.Cancel is never set, so focus
        ' always moves on.
        isDataOK = Corrdata()
    End Sub

#Region " "
    Private Sub VGridControl_ShowingEditor(sender As Object, e As CancelEventArgs) Handles VgrConDataVerify1.ShowingEditor, VgrConDataVerify2.ShowingEditor
        ' sender is late-bound. Rows whose Tag is not 1 always allow editing, while rows tagged 1
        ' block the editor when they are ReadOnly.
        If Not sender.FocusedRow.Tag.Equals(1) Then
        Else
            e.Cancel = CBool(sender.FocusedRow.Properties.ReadOnly)
        End If
    End Sub

    Private Sub VGCdataInput_TopVisibleRowIndexChanged(sender As Object, e As DevExpress.XtraVerticalGrid.Events.IndexChangedEventArgs) Handles VgrConDataVerify1.TopVisibleRowIndexChanged, VgrConDataVerify2.TopVisibleRowIndexChanged
        ' Setting the other grid's index raises this event on that grid, which passes back the
        ' same index.
        GetOtherGridCtrl(CType(sender, VGridControl)).TopVisibleRowIndex = e.NewIndex
    End Sub

    Private Sub VGCdataInput_FocusedRowChanged(sender As Object, e As DevExpress.XtraVerticalGrid.Events.FocusedRowChangedEventArgs) Handles VgrConDataVerify1.FocusedRowChanged, VgrConDataVerify2.FocusedRowChanged
        Dim sourceGrid As VGridControl = CType(sender, VGridControl)
        Dim otherGrid As VGridControl = GetOtherGridCtrl(sourceGrid)
        ' Rows are matched by position among visible rows, not by identity.
        Dim matchingRow As DevExpress.XtraVerticalGrid.Rows.BaseRow = GetRowAtSamePosition(sourceGrid, otherGrid, sourceGrid.FocusedRow)
        If matchingRow IsNot Nothing Then otherGrid.FocusedRow = matchingRow
    End Sub

    ''' <summary>
    ''' The function walks both grids' visible rows in lockstep. If row is the third visible row in
    ''' source, the third visible row of target is returned. It returns Nothing when row is Nothing,
    ''' is not visible in source, or target has fewer visible rows.
    ''' </summary>
    Private Function GetRowAtSamePosition(source As VGridControl, target As VGridControl, row As DevExpress.XtraVerticalGrid.Rows.BaseRow) As DevExpress.XtraVerticalGrid.Rows.BaseRow
        If row Is Nothing Then Return Nothing
        Dim s As DevExpress.XtraVerticalGrid.Rows.BaseRow = source.GetFirstVisible()
        Dim t As DevExpress.XtraVerticalGrid.Rows.BaseRow = target.GetFirstVisible()
        While s IsNot Nothing AndAlso t IsNot Nothing
            If s Is row Then Return t
            s = source.GetNextVisible(s)
            t = target.GetNextVisible(t)
        End While
        Return Nothing
    End Function

#End Region

End Class
