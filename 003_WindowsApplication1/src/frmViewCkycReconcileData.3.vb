' Shows CCM details and KYC details for one client and reference in two vertical grids, painting
' cells red where the two sides disagree. On load, LoadData shows a wait form while FillGrids asks
' oMasterClientData for each side's query text (mode 2 for CCM, mode 1 for KYC), runs both queries
' and binds each table that has rows. Both grids share one custom-draw handler. It finds the
' opposite grid, checks through CanCompare that comparison is allowed, highlights mismatches and
' then draws the cell text itself. The NoDataChange flag blocks comparison while the grids are
' being rebound.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Spreadsheet
Imports TORVEDOR

Partial Public Class frmViewCkycReconcileData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Passed with ReferenceNo to both query builders during Load, so both must be set before the
    ''' form is shown.
    ''' </summary>
    Public Property KYCClientCode As String

    Public Property ReferenceNo As String

    ''' <summary>
    ''' True while FillGrids clears and rebinds the grids, so CanCompare refuses to compare against
    ''' half-loaded data; if FillGrids throws midway it stays True and highlighting stays off.
    ''' </summary>
    Private NoDataChange As Boolean

    ''' <summary>
    ''' Result of the mode 2 query, bound to VgrCCMDetails.
    ''' </summary>
    Private dtAdditional As System.Data.DataTable
    ''' <summary>
    ''' Result of the mode 1 query, bound to VgrKYCDetails.
    ''' </summary>
    Private dtKYCDetail As System.Data.DataTable

    ''' <summary>
    ''' Flag to detect close button was pressed.
    ''' </summary>
    Private isClosing As Boolean

    Private oMasterClientData As clsMasterother

    Private Sub LoadData()
        SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        Try
            FillGrids()
        Catch ex As Exception
            modGeneral.HandleError(ex, Me)
        Finally
            ' Runs in Finally so the wait form closes even when loading fails.
            SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub FillGrids()
        Dim SQL As String
        Dim dt As DataTable
        Try
            NoDataChange = True

            ' Unbinding first means a side whose new query returns no rows ends up empty rather
            ' than stale, and CanCompare then skips comparison against it.
            VgrCCMDetails.DataSource = Nothing
            VgrKYCDetails.DataSource = Nothing

            SQL = Me.GetCCMDetailQuery()

            Me.dtAdditional = modGeneral.GetDataTable(SQL, Nothing)

            SQL = Me.GetKYCDetailQuery()

            Me.dtKYCDetail = modGeneral.GetDataTable(SQL, Nothing)

            If Me.dtAdditional.Rows.Count <> 0 Then
                Me.VgrCCMDetails.DataSource = Me.dtAdditional
            End If

            If Me.dtKYCDetail.Rows.Count <> 0 Then
                Me.VgrKYCDetails.DataSource = Me.dtKYCDetail
            End If

            NoDataChange = False

        Catch ex As Exception
            modGeneral.HandleError(ex, Me)
        End Try
    End Sub

    Private Function GetKYCDetailQuery() As String
        Try
            ' On error the handler reports it and the function falls through, returning Nothing as
            ' the query text.
            Return Me.oMasterClientData.getViewCkycReconcileData(modGeneral.LoginDetails, 1, Me.KYCClientCode, Me.ReferenceNo, Nothing)
        Catch ex As Exception
            modGeneral.HandleError(ex, Me)
        End Try
    End Function

    Private Sub Action_Click(sender As Object, e As EventArgs)
        Me.PerformAction()
    End Sub

    Private Sub PerformAction()

    End Sub

    Private Sub DrawCellText(e As DevExpress.XtraVerticalGrid.Events.CustomDrawRowValueCellEventArgs)
        If IsDBNull(e.CellText) Then Exit Sub

        Using brush As SolidBrush = New SolidBrush(e.Appearance.ForeColor)
            e.Graphics.DrawString(e.CellText, e.Appearance.Font, brush, e.Bounds)
        End Using
    End Sub

    Private Function GetCCMDetailQuery() As String
        Try
            Return Me.oMasterClientData.getViewCkycReconcileData(modGeneral.LoginDetails, 2, Me.KYCClientCode, Me.ReferenceNo, Nothing)
        Catch ex As Exception
            modGeneral.HandleError(ex, Me)
        End Try
    End Function

    Private Sub HighlightIfDifferent(row As Object, e As DevExpress.XtraVerticalGrid.Events.CustomDrawRowValueCellEventArgs)
        If (IsDBNull(e.CellText)) Then Exit Sub

        ' Compares the other table's value under the same field name with this cell's text, both
        ' trimmed and case-sensitive: "ABC " against "ABC" matches, but "abc" against "ABC" is
        ' painted.
        If (row(e.Row.Properties.FieldName).ToString.Trim.Equals(e.CellText.Trim) = False) Then
            ' The gradient runs left to right from the cell's normal back colour to red; the text
            ' is drawn on top afterwards because the fill covers it.
            Using radGradientBrush As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(e.Bounds, e.Appearance.BackColor, Color.Red, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                e.Graphics.FillRectangle(radGradientBrush, e.Bounds)
            End Using

            DrawCellText(e)
        End If
    End Sub

    Private Sub Vgr_CustomDrawRowValueCell(sender As Object, e As DevExpress.XtraVerticalGrid.Events.CustomDrawRowValueCellEventArgs) _
        Handles VgrCCMDetails.CustomDrawRowValueCell, VgrKYCDetails.CustomDrawRowValueCell

        ' Comparison runs before text drawing so any red fill lies beneath the text.
        Me.CompareWithOtherGrid(sender, e)

        Me.DrawCellText(e)

        ' Handled stops the grid's own painting, so every cell's text comes only from
        ' DrawCellText.
        e.Handled = True
    End Sub

    Private Sub CompareWithOtherGrid(sender As Object, e As DevExpress.XtraVerticalGrid.Events.CustomDrawRowValueCellEventArgs)
        If Not Me.CanCompare(sender, e) Then Exit Sub

        Dim cCCMRow As Object
        ' Takes the first row of the opposite grid's table; only that row is compared against the
        ' current cell, whichever record the cell belongs to.
        cCCMRow = TryCast(Me.GetOtherGrid(CType(sender, DevExpress.XtraVerticalGrid.VGridControl)).DataSource, DataTable).Rows.Cast(Of Object).Select(
            Function(r)
                Return r
            End Function).FirstOrDefault

        If (cCCMRow Is Nothing) Then

            Dim cCKYCRow As Object
            cCKYCRow = TryCast(Me.GetOtherGrid(CType(sender, DevExpress.XtraVerticalGrid.VGridControl)).DataSource, DataTable).Rows.Cast(Of Object).Select(
                Function(r)
                    Return r
                End Function).FirstOrDefault

            If (cCKYCRow Is Nothing) Then

                Dim cCCMRemarksRow As Object
                cCCMRemarksRow = TryCast(Me.GetOtherGrid(CType(sender, DevExpress.XtraVerticalGrid.VGridControl)).DataSource, DataTable).Rows.Cast(Of Object).Select(
                    Function(r)
                        Return r
                    End Function).FirstOrDefault

                If (cCCMRemarksRow Is Nothing = False) Then
                    Me.HighlightIfDifferent(cCCMRemarksRow, e)
                End If

            Else
                Me.HighlightIfDifferent(cCKYCRow, e)
            End If

        Else
            Me.HighlightIfDifferent(cCCMRow, e)
        End If
    End Sub

    Private Function CanCompare(sender As Object, e As DevExpress.XtraVerticalGrid.Events.CustomDrawRowValueCellEventArgs) As Boolean
        If Me.IsInitializing = True Then Return False

        Dim VgrCCMDetailTbl As DataTable = Nothing

        ' sender is late-bound here; a grid whose source is not a DataTable is never compared.
        VgrCCMDetailTbl = TryCast(sender.DataSource, DataTable)
        If VgrCCMDetailTbl Is Nothing Then Return False

        If Me.GetOtherGrid(CType(sender, DevExpress.XtraVerticalGrid.VGridControl)).DataSource Is Nothing Then Return False

        If Me.NoDataChange Then Return False

        ' Only rows with type ID 1 are compared; all other rows just get their text drawn.
        If (e.Row.XtraRowTypeID <> 1) Then Return False

        Return True
    End Function

    Private Function GetOtherGrid(grid As DevExpress.XtraVerticalGrid.VGridControl) As DevExpress.XtraVerticalGrid.VGridControl
        ' VgrKYCDetails maps to VgrCCMDetails, and any other grid maps to VgrKYCDetails.
        Return CType(IIf(grid.Equals(VgrKYCDetails), VgrCCMDetails, VgrKYCDetails), DevExpress.XtraVerticalGrid.VGridControl)
    End Function

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.isClosing = True
        Me.Close()
    End Sub

    Private Sub frmViewCkycReconcileData_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click

    End Sub

End Class
