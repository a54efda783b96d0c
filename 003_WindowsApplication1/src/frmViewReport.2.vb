' A menu form that lists the reports and letters a user can open, each with a one-key shortcut,
' and launches the chosen one as a child window of frmMenu. On load, two grids are bound to
' constant row sets built in SQL; each row carries a hidden index number, a key label and a name.
' Pressing a key or double-clicking a row reads that hidden index, stores it in mnMenuIndex and
' hands it to frmcomrpt (reports) or frmComRptLet (letters) through pnMenuIndex. This form then
' closes, so it serves as a single-use picker.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors

Public Class frmViewReport
    Dim moDataTable As DataTable = New DataTable
    Dim mclsletter As clsletter
    Dim mnMenuIndex As Integer
    Dim IsExiting As Boolean = False

    ''' <summary>
    ''' Runs for keys pressed anywhere on the form because KeyPreview is switched on in the load
    ''' handler. Each key reads the hidden index from a fixed row position, not from the row whose
    ''' label shows that key. For example, F11 reads row 10, the eleventh row in query order, which
    ''' holds index 15 (Hold List). Adding or reordering rows in the SQL therefore changes which
    ''' report a key opens.
    ''' </summary>
    Private Sub frmViewReport_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Letter keys are ignored while a modifier is held, so that Ctrl+C does not count as C,
        ' and while the colour picker has focus, so that typing in it opens nothing. Function keys
        ' are never filtered here.
        If e.KeyCode >= Keys.A AndAlso e.KeyCode <= Keys.Z AndAlso (e.Modifiers <> Keys.None OrElse Me.ColorPickEdit1.ContainsFocus) Then Exit Sub
        If e.KeyCode = Keys.F1 Then
            mnMenuIndex = grvwReport.GetRowCellValue(0, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F2 Then
            mnMenuIndex = grvwReport.GetRowCellValue(1, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F3 Then
            mnMenuIndex = grvwReport.GetRowCellValue(2, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F4 Then
            mnMenuIndex = grvwReport.GetRowCellValue(3, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F5 Then
            mnMenuIndex = grvwReport.GetRowCellValue(4, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F6 Then
            mnMenuIndex = grvwReport.GetRowCellValue(5, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F7 Then
            mnMenuIndex = grvwReport.GetRowCellValue(6, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F8 Then
            mnMenuIndex = grvwReport.GetRowCellValue(7, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F9 Then
            mnMenuIndex = grvwReport.GetRowCellValue(8, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F10 Then
            mnMenuIndex = grvwReport.GetRowCellValue(9, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F11 Then
            mnMenuIndex = grvwReport.GetRowCellValue(10, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F12 Then
            mnMenuIndex = grvwReport.GetRowCellValue(11, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.A Then
            mnMenuIndex = grvwReport.GetRowCellValue(12, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.B Then
            mnMenuIndex = grvwReport.GetRowCellValue(13, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.C Then
            mnMenuIndex = grvwReport.GetRowCellValue(14, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.D Then
            mnMenuIndex = grvwReport.GetRowCellValue(15, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.E Then
            mnMenuIndex = grvwReport.GetRowCellValue(16, grvwReport.Columns(0))
            showreport()
        ElseIf e.KeyCode = Keys.F Then
            mnMenuIndex = grvwReport.GetRowCellValue(17, grvwReport.Columns(0))
            showreport()
        End If
        ' This is a separate If chain, so W and M are tested against the letter grid even after
        ' the report chain above has run.
        If e.KeyCode = Keys.W Then
            mnMenuIndex = grvwLetter.GetRowCellValue(0, grvwLetter.Columns(0))
            showletter()
        ElseIf e.KeyCode = Keys.M Then
            mnMenuIndex = grvwLetter.GetRowCellValue(1, grvwLetter.Columns(0))
            showletter()
        End If

    End Sub

    Private Sub frmViewReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Lets the form see key presses before the focused grid consumes them; the KeyDown
            ' shortcuts depend on this.
            Me.KeyPreview = True

            FillReportGrid()
            FillLetterGrid()

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FillReportGrid()
        Try
            Dim SQL As String
            Dim sWarning As String
            SQL = "" : sWarning = "" : SQL = ""
            ' Each Select from Dual produces one constant row, and UNION ALL keeps them all. The
            ' nindexno value is what the report form receives. It does not follow row position:
            ' the numbers skip from 10 to 15 and from 20 to 22.
            SQL = SQL & " Select 1 as ""nindexno"",'F1' as ""Shortcut Key"",'Transmitted Client List' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 2 as ""nindexno"",'F2' as ""Shortcut Key"",'Verified Client List' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 3 as ""nindexno"",'F3' as ""Shortcut Key"",'Unverified Client List' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 4 as ""nindexno"",'F4' as ""Shortcut Key"",'Account Accepted List' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 5 as ""nindexno"",'F5' as ""Shortcut Key"",'Inward List' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 6 as ""nindexno"",'F6' as ""Shortcut Key"",'Reject List' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 7 as ""nindexno"",'F7' as ""Shortcut Key"",'Form Flow' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 8 as ""nindexno"",'F8' as ""Shortcut Key"",'Status For Branch' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 9 as ""nindexno"",'F9' as ""Shortcut Key"",'TAT List' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 10 as ""nindexno"",'F10' as ""Shortcut Key"",'RR List' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 15 as ""nindexno"",'F11' as ""Shortcut Key"",'Hold List' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 16 as ""nindexno"",'F12' as ""Shortcut Key"",'Application MIS' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 17 as ""nindexno"",'A' as ""Shortcut Key"",'Client details' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 18 as ""nindexno"",'B' as ""Shortcut Key"",'Scheme details (Advanced Brokerage)' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 19 as ""nindexno"",'C' as ""Shortcut Key"",'SCB MIS' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 20 as ""nindexno"",'D' as ""Shortcut Key"",'Franking ' as ""Report Name"" from Dual"

            SQL = SQL & " Union all Select 22 as ""nindexno"",'E' as ""Shortcut Key"",'Form Tracker Dispatched Report' as ""Report Name"" from Dual"
            SQL = SQL & " Union all Select 23 as ""nindexno"",'F' as ""Shortcut Key"",'Form Tracker Received Report ' as ""Report Name"" from Dual"
            ' Either table can come back Nothing or empty, and then the grid is left unbound. The
            ' key and double-click handlers still read from it.
            Dim oDataTable As DataTable = LD_DataTable(SQL, gcUserId, gcUserPass, gcDataString(0), sWarning)
            If Not oDataTable Is Nothing Then
                If oDataTable.Rows.Count > 0 Then
                    Me.gcReport.DataSource = oDataTable.DefaultView
                    Me.grvwReport.OptionsBehavior.Editable = False
                    ' Hides nindexno from the user. Every handler still reads it as Columns(0), so
                    ' it must stay the first selected column.
                    Me.grvwReport.Columns(0).Visible = False
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub FillLetterGrid()
        Try

            Dim SQL As String
            Dim sWarning As String
            SQL = "" : sWarning = "" : SQL = ""
            ' These index numbers are passed to frmComRptLet, not to the report form. Index 15
            ' therefore means a different thing here than the Hold List row in the report grid.
            SQL = SQL & " Select 14 as ""nindexno"",'W' as ""Shortcut Key"",'Client Welcome Letter' as ""Letter Name"" from Dual"
            SQL = SQL & " Union all Select 15 as ""nindexno"",'M' as ""Shortcut Key"",'Modification Letter for Bank Details' as ""Letter Name"" from Dual"

            Dim oDataTable As DataTable = LD_DataTable(SQL, gcUserId, gcUserPass, gcDataString(0), sWarning)
            If Not oDataTable Is Nothing Then
                If oDataTable.Rows.Count > 0 Then
                    Me.gcLetter.DataSource = oDataTable.DefaultView
                    Me.grvwLetter.OptionsBehavior.Editable = False
                    Me.grvwLetter.Columns(0).Visible = False
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwReport_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwReport.DoubleClick
        Try
            ' Acts only when a row cell is under the cursor, then uses the focused row (that clicked
            ' row) rather than a fixed position.
            Dim hi As GridHitInfo = grvwReport.CalcHitInfo(grvwReport.GridControl.PointToClient(Control.MousePosition))
            If hi.HitTest <> GridHitTest.RowCell Then Return
            ' FocusedRowHandle is the clicked row because the hit test above confirmed a row cell.
            ' This gives the double-click the same result as that row's shortcut key.
            mnMenuIndex = grvwReport.GetRowCellValue(grvwReport.FocusedRowHandle, grvwReport.Columns(0))
            Dim frmcomrpt As New frmcomrpt
            frmcomrpt.MdiParent = frmMenu
            frmcomrpt.pnMenuIndex = mnMenuIndex
            frmcomrpt.Show()
            Me.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grvwLetter_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwLetter.DoubleClick
        Try
            ' There is no hit test here, unlike the report grid. Whatever row is focused is
            ' opened, wherever the double-click landed inside the grid.
            mnMenuIndex = grvwLetter.GetRowCellValue(grvwLetter.FocusedRowHandle, grvwLetter.Columns(0))
            Dim frmcomrptlet As New frmComRptLet
            frmcomrptlet.MdiParent = frmMenu
            frmcomrptlet.pnMenuIndex = mnMenuIndex
            frmcomrptlet.Show()
            Me.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the key handler. It reads mnMenuIndex, so the caller must set it first. It opens
    ''' frmcomrpt inside frmMenu with the index assigned before Show, then closes this picker. It
    ''' has no Try block, so errors reach the KeyDown handler, which has none either.
    ''' </summary>
    Private Sub showreport()
        Dim frmcomrpt As New frmcomrpt
        frmcomrpt.MdiParent = frmMenu
        frmcomrpt.pnMenuIndex = mnMenuIndex
        frmcomrpt.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Letter counterpart of showreport, with the same order of steps: it assigns the index, shows
    ''' the form inside frmMenu, then closes this form.
    ''' </summary>
    Private Sub showletter()
        Dim frmcomrptlet As New frmComRptLet
        frmcomrptlet.MdiParent = frmMenu
        frmcomrptlet.pnMenuIndex = mnMenuIndex
        frmcomrptlet.Show()
        Me.Close()
    End Sub


    Private Sub ColorPickEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles ColorPickEdit1.EditValueChanged

        ' EditValue is converted to Color implicitly. The chosen colour's text is shown in a
        ' message box each time the value changes.
        Dim myBalance As Color = Me.ColorPickEdit1.EditValue
        MsgBox(myBalance.ToString)

    End Sub

End Class
