''' <summary>
''' Lists open 'File Set Up' cases and case letters from an Oracle database in two read-only grids,
''' then opens a report form for the chosen row. On load, FilterDataReport fills gcReport and
''' FilterDataLetter fills gcLetter, and each hides its first column, CASEINDX. A row is chosen by
''' double-click or by a shortcut key that maps to a fixed row position. The chosen CASEINDX is
''' stored in vintCaseIndex, passed as pnMenuIndex to a new MDI child (frmcomrpt for reports,
''' frmComRptLet for letters), and then this form closes.
''' </summary>
Public Class frmViewReport
    Dim dtAll As New DataTable
    Private vrpts As clsletter
    ''' <summary>
    ''' Holds the hidden CASEINDX of the chosen row; it must be set before GenRptSys or GenRptFrm
    ''' runs, because both read it.
    ''' </summary>
    Private vintCaseIndex As Integer
    Private blnFlag As Boolean = False
    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub frmViewReport_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Letter keys pressed with any modifier, or typed while the colour picker has focus, are
        ' left alone, so typing there does not open a report.
        If e.KeyCode >= Keys.A AndAlso e.KeyCode <= Keys.Z AndAlso (e.Modifiers <> Keys.None OrElse Me.ColorPickEdit1.ContainsFocus) Then Exit Sub
        If e.KeyCode = Keys.F1 Then
            ' F1 to F12 pick report rows 0 to 11, and A to F pick rows 12 to 17; for example, F3
            ' reads column 0 of row 2.
            vintCaseIndex = CType(grvwReport.GetRowCellValue(0, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F2 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(1, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F3 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(2, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F4 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(3, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F5 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(4, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F6 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(5, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F7 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(6, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F8 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(7, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F9 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(8, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F10 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(9, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F11 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(10, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F12 Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(11, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.A Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(12, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.B Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(13, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.C Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(14, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.D Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(15, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.E Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(16, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        ElseIf e.KeyCode = Keys.F Then
            vintCaseIndex = CType(grvwReport.GetRowCellValue(17, grvwReport.Columns(0)), Integer)
            Me.GenRptSys()
        End If
        ' This is a separate If, so W picks letter row 0 and M picks letter row 1; neither key is
        ' in the chain above.
        If e.KeyCode = Keys.W Then
            vintCaseIndex = CType(grvwLetter.GetRowCellValue(0, grvwLetter.Columns(0)), Integer)
            Me.GenRptFrm()
        ElseIf e.KeyCode = Keys.M Then
            vintCaseIndex = CType(grvwLetter.GetRowCellValue(1, grvwLetter.Columns(0)), Integer)
            Me.GenRptFrm()
        End If
    End Sub

    Private Sub frmViewReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Lets the form see keys before the focused control, without which
            ' frmViewReport_KeyDown would not fire while a grid has focus.
            Me.KeyPreview = True

            Me.FilterDataReport()
            Me.FilterDataLetter()

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    Private Sub FilterDataReport()
        Try
            Dim strCondition As String = ""
            Dim errorMessages As String = ""
            strCondition = ""
            strCondition += " SELECT HDR.PNINDX CASEINDX, C.CLNAME CLIENT,"
            strCondition += "C.CLIENTID, HDR.PNJobNum JOB,PRGM.PGname PRGM,"
            ' TRANSTYPE is 'Investigation' when pnjobtype is '10', otherwise 'Reopen' when
            ' PNReOpen is 'Y'; otherwise DECODE gives 'File Set Up' only for PNCompanyServ = -1
            ' and 'Continuing Care' for any other value, including null.
            strCondition += "HDR.pnprocdt RECDDATE, case hdr.pnjobtype when '10' then 'Investigation' else Case WHEN HDR.PNReOpen='Y' THEN 'Reopen' ELSE DECODE(HDR.PNCompanyServ,-1,'File Set Up','Continuing Care') End End as TRANSTYPE "
            ' LASTUPDATE shows the user name and date of the latest HEADER log entry for the case;
            ' with no such entry it shows 'Not Entered' with today's date.
            strCondition += ",CASE WHEN (SELECT MAX(l.LOGENTRYDATE) FROM CMS_PRG.CM_LOG L WHERE l.casegroup='HEADER' and l.CASEKEY=HDR.PNINDX) IS NOT NULL THEN (SELECT u.username || ' - (' || to_char(MAX(l.LOGENTRYDATE),'mm/dd/yyyy')||')' FROM CMS_PRG.CM_LOG l,Cms_prg.c_user u WHERE l.casegroup='HEADER' and l.CASEKEY=HDR.PNINDX AND l.OPERATID=U.USERID AND l.LOGENTRYDATE=(SELECT MAX(l.LOGENTRYDATE) FROM CMS_PRG.CM_LOG l WHERE l.casegroup='HEADER' and l.CASEKEY=HDR.PNINDX) GROUP BY u.username)"
            strCondition += "ELSE 'Not Entered - (' || to_char(sysdate,'mm/dd/yyyy') || ')' END LASTUPDATE"
            strCondition += " FROM CMS_PRG.CM_VSKHDR HDR,CMS_PRG.CM_PROGRAM PRGM, cms_prg.c_client c"
            strCondition += " WHERE"
            ' Rows marked deleted are excluded, and a null PNDELETE counts as not deleted.
            strCondition += " hdr.CLNTNUM=C.CLCLID AND hdr.PNPROGNUM=PRGM.PGNUMBER AND NVL(hdr.PNDELETE,'N')='N' AND"
            strCondition += " HDR.PNJobStatus='Open' AND NVL(HDR.PNCompanyServ,-1) <> 0"
            ' Repeats the TRANSTYPE expression as a filter, so only rows with pnjobtype not '10',
            ' PNReOpen not 'Y' and PNCompanyServ = -1 remain; a null PNCompanyServ passes the NVL
            ' test above but is dropped here as 'Continuing Care'.
            strCondition += " AND case hdr.pnjobtype when '10' then 'Investigation' else Case WHEN HDR.PNReOpen='Y' THEN 'Reopen' ELSE DECODE(HDR.PNCompanyServ,-1,'File Set Up','Continuing Care') End End='File Set Up'"

            ' errorMessages is not read after this call; a Nothing or empty result simply leaves
            ' the grid unbound.
            Dim dt As DataTable = Library.GetDataTable(strCondition, GBLUserName, GBLPassword, GBLDatabase(0), errorMessages, Nothing)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    gcReport.DataSource = dt.DefaultView
                    DirectCast(grvwReport, DevExpress.XtraGrid.Views.Base.ColumnView).OptionsBehavior.Editable = False
                    ' Column 0 is CASEINDX, hidden from view but still read by the key and
                    ' double-click handlers.
                    DirectCast(grvwReport, DevExpress.XtraGrid.Views.Base.ColumnView).Columns(0).Visible = False
                End If
            End If

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    Private Sub FilterDataLetter()
        Try
            Dim strCondition As String = ""
            Dim errorMessages As String = ""
            strCondition = ""
            strCondition += " select lcs.KEY1KEY CASEINDX, lcs.KEY1VALUE CASENUM, lt.letdesc1 LETTERNAME from cms_prg.laf_letterused lcs, cms_prg.LAF_LETTERINFO lt"
            ' Because rows are filtered on KEY1KEY = 323, the CASEINDX selected from that same
            ' column is 323 in every row.
            strCondition += " where nvl(lcs.deletemrk,'N')='N' and lcs.KEY1KEY=323 and lcs.letkey1=lt.letseqn AND nvl(lt.deletemrk,'N')='N'"

            Dim dt As DataTable = Library.GetDataTable(strCondition, GBLUserName, GBLPassword, GBLDatabase(0), errorMessages, Nothing)

            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    gcLetter.DataSource = dt.DefaultView
                    DirectCast(grvwLetter, DevExpress.XtraGrid.Views.Base.ColumnView).OptionsBehavior.Editable = False
                    ' As in the report grid, the hidden column 0 supplies the value that W, M and
                    ' double-click pass on.
                    DirectCast(grvwLetter, DevExpress.XtraGrid.Views.Base.ColumnView).Columns(0).Visible = False
                End If
            End If

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    Private Sub grvwReport_DoubleClick(sender As Object, e As EventArgs) Handles grvwReport.DoubleClick
        Try
            ' Acts only on a row cell under the pointer, then reads hidden column 0 of the focused row.
            Dim hi = grvwReport.CalcHitInfo(grvwReport.GridControl.PointToClient(Control.MousePosition))
            If hi.HitTest <> DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.RowCell Then Return
            ' The value comes from the focused row, which the click has just moved to the row
            ' under the pointer.
            vintCaseIndex = CType(grvwReport.GetRowCellValue(grvwReport.FocusedRowHandle, grvwReport.Columns(0)), Integer)
            Dim frm As New frmcomrpt
            frm.MdiParent = MdiMain
            frm.pnMenuIndex = vintCaseIndex
            frm.Show()

            ' The new form is shown first and this one is closed afterwards, so the selection is
            ' handed over before this form goes away.
            Me.Close()
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    Private Sub grvwLetter_DoubleClick(sender As Object, e As EventArgs) Handles grvwLetter.DoubleClick
        Try
            ' Unlike the report grid, this handler makes no hit test, so a double-click anywhere
            ' on the view uses whichever row is focused.
            vintCaseIndex = CType(grvwLetter.GetRowCellValue(grvwLetter.FocusedRowHandle, grvwLetter.Columns(0)), Integer)
            Dim frm As New frmComRptLet
            frm.MdiParent = MdiMain
            frm.pnMenuIndex = vintCaseIndex
            frm.Show()

            Me.Close()
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmcomrpt under MdiMain for the current vintCaseIndex, then closes this form; it has
    ''' no Try, so any error goes back to the key handler that called it.
    ''' </summary>
    Private Sub GenRptSys()
        Dim frm As New frmcomrpt
        frm.MdiParent = MdiMain
        frm.pnMenuIndex = vintCaseIndex
        frm.Show()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Same as GenRptSys but opens frmComRptLet, the letter form, for vintCaseIndex.
    ''' </summary>
    Private Sub GenRptFrm()
        Dim frm As New frmComRptLet
        frm.MdiParent = MdiMain
        frm.pnMenuIndex = vintCaseIndex
        frm.Show()

        Me.Close()
    End Sub

    Private Sub ColorPickEdit1_EditValueChanged(sender As Object, e As EventArgs) Handles ColorPickEdit1.EditValueChanged
        ' Shows the picked colour as text in a message box each time the edit value changes.
        Dim clrSelected As Color = ColorPickEdit1.EditValue
        MsgBox(clrSelected.ToString)
    End Sub
End Class
