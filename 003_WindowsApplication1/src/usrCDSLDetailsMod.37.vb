' Wires up lookup editors, three editable grids and a date check for a partial user control. The
' three lookup editors share one handler, which loads each editor's list from a query when that
' editor gets its window handle. For each grid, focus changes copy the focused row handle into a
' public field. Pressing Enter on one key column of the last row appends a row whose key is one
' more than the row above. A validating routine checks the entered date against a queried pair of
' dates and against two other date fields. Most handlers do nothing while
' Common.usrcdsl.gsaccessinfo is empty, and Option Compare Text makes that test and the FieldName
' matches ignore case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds the row handle last focused in grvwcdslnominee. It is set only while access info is
    ''' non-empty, and otherwise keeps its old value, which starts at 0.
    ''' </summary>
    Public mnFocusrownom As Integer
    ''' <summary>
    ''' Same tracking for grvwcdslnmguardian, set by both its focused-row and focused-column
    ''' handlers.
    ''' </summary>
    Public mnFocusrownomguar As Integer
    ''' <summary>
    ''' Same tracking for grvwcdslholderdt.
    ''' </summary>
    Public mnFocusrowcdslholder As Integer

    ''' <summary>
    ''' One handler serves all three lookup editors, so each one builds its own data source and
    ''' column set when its window handle is created. Any failure goes to ExceptionError and leaves
    ''' that editor unfilled.
    ''' </summary>
    Private Sub leUIDFlag_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles leUIDFlag.HandleCreated, leTHUIDFlag.HandleCreated, leSHUIDFlag.HandleCreated
        Dim lsblockname As String = ""
        Dim lsdt As String = ""
        Try
            lsblockname = Clp("CDSL_01")
            ' When gnadmin is 1, a fresh random number is stored in Common.gsrandomno and appended
            ' after a separator, and the plain query text is logged before it is encrypted. The
            ' same gnadmin value is also passed on to GetTableFromDb.
            If Common.gnadmin = 1 Then
                Common.gsrandomno = CStr(Rnd())
                lsblockname = lsblockname & Clp("CDSL_02") & Common.gsrandomno
                Logger.WriteLog(LogCategory.Activity, Clp("CDSL_03") & lsblockname)
                lsblockname = CommonCryptoEngine.EncryptSql(lsblockname, Clp("CDSL_04"))
            End If
            ' sender is typed Object, so every Properties member below is bound at run time and
            ' works for whichever editor raised the event.
            With sender
                .Properties.DataSource = GetTableFromDb(lsblockname, Common.gnserver, Common.gssqlusername, Common.gssqlpass(0), lsdt, Common.gnadmin).DefaultView
                ' The one visible column and the display member use the same field, while the
                ' value member uses another, so the editor shows one field and stores a different
                ' one.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(Clp("CDSL_05"), 10, Clp("CDSL_07")))
                .Properties.DisplayMember = Clp("CDSL_05")
                .Properties.ValueMember = Clp("CDSL_06")
                ' Hiding the text editor leaves the list as the only way to choose, with
                ' autocomplete search and no clear button.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                .Properties.ShowClearButton = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End With
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Empty, so the lookup lists are filled only by the HandleCreated handler.
    ''' </summary>
    Private Sub UsrCDSLDetailsMod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Records the row handle on column moves as well as row moves, keeping mnFocusrownom in step
    ''' with either kind of focus change.
    ''' </summary>
    Private Sub grvwcdslnominee_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslnominee.FocusedColumnChanged
        Try
            If Common.usrcdsl.gsaccessinfo = "" Then Exit Sub
            mnFocusrownom = grvwcdslnominee.FocusedRowHandle
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Has no Try block, so any exception here is not routed to ExceptionError.
    ''' </summary>
    Private Sub grvwcdslnominee_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwcdslnominee.KeyDown
        If Common.usrcdsl.gsaccessinfo = "" Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            If grvwcdslnominee.FocusedColumn.FieldName = Clp("CD_179") Then
                ' Enter adds a row only when the last row is focused.
                If grvwcdslnominee.FocusedRowHandle = grvwcdslnominee.RowCount - 1 Then
                    ' Worked case: with 3 rows and handle 2 focused, AddNewRow and
                    ' UpdateCurrentRow commit a fourth row and focus moves to handle 3. That row's
                    ' key cell is then set to the value at handle 2 plus 1, so 5 becomes 6.
                    grvwcdslnominee.AddNewRow()
                    Dim lorwresult As Boolean = grvwcdslnominee.UpdateCurrentRow()
                    grvwcdslnominee.FocusedRowHandle = grvwcdslnominee.RowCount - 1
                    grvwcdslnominee.SetRowCellValue(grvwcdslnominee.FocusedRowHandle, Clp("CD_179"), grvwcdslnominee.GetRowCellValue(grvwcdslnominee.FocusedRowHandle - 1, Clp("CD_179")) + 1)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Row moves update the same field as the column handler above.
    ''' </summary>
    Private Sub grvwcdslnominee_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwcdslnominee.FocusedRowChanged
        Try
            If Common.usrcdsl.gsaccessinfo = "" Then
                Exit Sub
            Else
                mnFocusrownom = grvwcdslnominee.FocusedRowHandle
            End If
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    Private Sub grvwcdslnmguardian_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslnmguardian.FocusedColumnChanged
        Try
            If Common.usrcdsl.gsaccessinfo = "" Then Exit Sub
            mnFocusrownomguar = grvwcdslnmguardian.FocusedRowHandle
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    Private Sub grvwcdslnmguardian_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwcdslnmguardian.FocusedRowChanged
        Try
            If Common.usrcdsl.gsaccessinfo = "" Then Exit Sub
            mnFocusrownomguar = grvwcdslnmguardian.FocusedRowHandle
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Same append-on-Enter rule as the nominee grid, keyed on its own column.
    ''' </summary>
    Private Sub grvwcdslnmguardian_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwcdslnmguardian.KeyDown
        If Common.usrcdsl.gsaccessinfo = "" Then
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            If grvwcdslnmguardian.FocusedColumn.FieldName = Clp("CD_180") Then
                If grvwcdslnmguardian.FocusedRowHandle = grvwcdslnmguardian.RowCount - 1 Then
                    grvwcdslnmguardian.AddNewRow()
                    Dim lorwresult As Boolean = grvwcdslnmguardian.UpdateCurrentRow()
                    grvwcdslnmguardian.FocusedRowHandle = grvwcdslnmguardian.RowCount - 1
                    grvwcdslnmguardian.SetRowCellValue(grvwcdslnmguardian.FocusedRowHandle, Clp("CD_180"), grvwcdslnmguardian.GetRowCellValue(grvwcdslnmguardian.FocusedRowHandle - 1, Clp("CD_180")) + 1)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cancels validation when the entered date fails any of three ordered checks. Only the first
    ''' failing check shows its message.
    ''' </summary>
    Private Sub ddpcdslDemiseIntimationDate_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim lsblockname As String = String.Empty
            Dim lsdt As DataTable
            Dim lsalerttext As String = ""
            ' sender.Text is late-bound. Empty access info or a blank entry skips every check, so
            ' blank dates pass.
            If Common.usrcdsl.gsaccessinfo = "" Or sender.Text.Trim = "" Then
                Exit Sub
            End If
            ' Each single quote in the typed date is doubled before the text is placed between the
            ' two query fragments.
            lsblockname = lsblockname & Clp("CD_181") & Me.ddpcdslDemiseIntimationDate.Text.Replace("'", "''") & Clp("CD_182")
            If Common.gnadmin = 1 Then
                Common.gsrandomno = CStr(Rnd())
                lsblockname = lsblockname & Clp("CDSL_02") & Common.gsrandomno
                Logger.WriteLog(LogCategory.Activity, Clp("CDSL_03") & lsblockname)
                lsblockname = CommonCryptoEngine.EncryptSql(lsblockname, Clp("CDSL_04"))
            End If
            lsdt = GetTableFromDb(lsblockname, Common.gnserver, Common.gssqlusername, Common.gssqlpass(0), lsalerttext, Common.gnadmin)

            ' Only the first returned row is read, and the check fails when its first date column
            ' is later than its second. An empty result raises an error that goes to
            ' ExceptionError, and validation then passes because e.Cancel is never set.
            If CDate(lsdt.Rows(0)(Clp("CD_183"))) > CDate(lsdt.Rows(0)(Clp("CD_184"))) Then
                ' Each branch sets e.Cancel, selects the info tab and focuses the date on this
                ' control.
                Dim lsdreq As DialogResult = XtraMessageBox.Show(Clp("CD_185"), Clp("CD_186"))
                e.Cancel = True
                Common.usrcdsl.tbcontrol.SelectedTabPage = Common.usrcdsl.tbpagecdslinfo
                Dim lobsuccess As Boolean = Me.ddpcdslDemiseIntimationDate.Focus()
            ElseIf CDate(Me.ddpcdsldob.Text) >= CDate(Me.ddpcdslDemiseIntimationDate.Text) Then
                Dim lsdreq As DialogResult = XtraMessageBox.Show(Clp("CD_187"), Clp("CD_186"))
                e.Cancel = True
                Common.usrcdsl.tbcontrol.SelectedTabPage = Common.usrcdsl.tbpagecdslinfo
                Dim lobsuccess As Boolean = Me.ddpcdslDemiseIntimationDate.Focus()
            ElseIf CDate(Me.ddpcdslaccountopeningdate.Text) >= CDate(Me.ddpcdslDemiseIntimationDate.Text) Then
                ' Reached only when both earlier checks pass. Equal dates fail here as well.
                XtraMessageBox.Show(Clp("CD_188"), Clp("CD_186"))
                e.Cancel = True
                Common.usrcdsl.tbcontrol.SelectedTabPage = Common.usrcdsl.tbpagecdslinfo
                Dim lobsuccess As Boolean = Me.ddpcdslDemiseIntimationDate.Focus()
            End If
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Holder grid focus tracking follows the same access check as the other grids.
    ''' </summary>
    Private Sub grvwcdslholderdt_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslholderdt.FocusedColumnChanged
        Try
            If Common.usrcdsl.gsaccessinfo = "" Then
                Exit Sub
            Else
                mnFocusrowcdslholder = grvwcdslholderdt.FocusedRowHandle
            End If
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    Private Sub grvwcdslholderdt_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwcdslholderdt.FocusedRowChanged
        Try
            If Common.usrcdsl.gsaccessinfo = "" Then
                Exit Sub
            Else
                mnFocusrowcdslholder = grvwcdslholderdt.FocusedRowHandle
            End If
        Catch ex As Exception
            ExceptionError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Append-on-Enter for the holder grid, keyed on its own column and following the worked case
    ''' above.
    ''' </summary>
    Private Sub grvwcdslholderdt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grvwcdslholderdt.KeyDown
        If Common.usrcdsl.gsaccessinfo = "" Then
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            If grvwcdslholderdt.FocusedColumn.FieldName = Clp("CD_189") Then
                If grvwcdslholderdt.FocusedRowHandle = grvwcdslholderdt.RowCount - 1 Then
                    grvwcdslholderdt.AddNewRow()
                    Dim lorwresult As Boolean = grvwcdslholderdt.UpdateCurrentRow()
                    grvwcdslholderdt.FocusedRowHandle = grvwcdslholderdt.RowCount - 1
                    grvwcdslholderdt.SetRowCellValue(grvwcdslholderdt.FocusedRowHandle, Clp("CD_189"), grvwcdslholderdt.GetRowCellValue(grvwcdslholderdt.FocusedRowHandle - 1, Clp("CD_189")) + 1)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Empty handlers: they are wired by Handles but change nothing when raised.
    ''' </summary>
    Private Sub PanelControl38_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelControl38.Paint
    End Sub
    Private Sub PanelControl47_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelControl47.Paint
    End Sub
    Private Sub lblLabelIdentifire37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLabelIdentifire37.Click
    End Sub
End Class
