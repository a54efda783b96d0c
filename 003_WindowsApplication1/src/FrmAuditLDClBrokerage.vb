' Shows a read-only audit of one client modification. On load it runs five queries with the same
' old/new column list against five separate audit tables, and binds each result to its own grid.
' Five RowCellStyle handlers then turn the exchange and grouping-method cells red when the new
' value is non-blank and differs from the old one. They find those columns by the alias names the
' queries assign. The constructor shows a wait form that Load clears once the grids are filled,
' and failures are reported through frmMessagebox with a line number taken from the stack trace.
Option Compare Text
Imports DevExpress.XtraEditors.Repository
Imports System.Text.RegularExpressions

Public Class FrmAuditLDClBrokerage
    ''' <summary>
    ''' Form-level table; GetJobbingDetails declares its own local dt, so the queries never read or
    ''' fill this field.
    ''' </summary>
    Dim dt As New DataTable
    Dim CommFunc As New LDcommonFunctions
    Dim strxpath As String
    ''' <summary>
    ''' Check-box editor that Load sets up to store decimals: 1 when checked, and 0 when unchecked,
    ''' grayed or null.
    ''' </summary>
    Dim rpchkNonDelivery As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Dim flgModuleEnable As Boolean
    Dim flgMandFieldsEnable As Boolean


    Public Sub New()
        MyBase.New()
        ' The wait form is raised before the designer controls are built and stays up until Load
        ' has bound every grid.
        WaitForm.Instance("", Me) = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub FrmAuditLDClBrokerage_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Disables the window's close button, so closing is left to cmdExit, which also re-enables
        ' the frmMenu entries.
        CommFunc.LD_DisableCloseButton(Me.Handle)
        Dim Local_Line_no As Integer
        Try
            Me.KeyPreview = True
            With rpchkNonDelivery
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                ' NullText is a Decimal zero rather than text; together with the Unchecked null
                ' style, a null cell draws as an empty box.
                .NullText = New Decimal(0)
            End With
            ' GetJobbingDetails catches and reports its own errors, so the wait form below is
            ' still cleared even when a query fails.
            GetJobbingDetails()
            WaitForm.Instance("", Nothing) = False
        Catch ex As Exception
            ' Looks for a "Line n" marker in the stack trace; without one, Local_Line_no stays 0
            ' and the message box gets 0.
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "Line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)) Then '// search for the string "Line nnnnn"
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    Select Case True
                        Case CBool(False)

                        Case Else
                            ' Takes the stack-trace text from six characters past the marker's
                            ' start and converts it implicitly to the Integer line number.
                            Local_Line_no = ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                    End Select

                End If
            End If
            ' Sends the line number, message, form name and this method's name to the shared
            ' message box, together with the database in use.
            Dim MyMsghr As Boolean = WindowsApplication1.frmMessagebox.ShowMessagebox(Local_Line_no, ex.Message, Me.Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, LDMDiForm.LD_DataBase, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the five audit grids in turn: jobbing, delivery, turnover brokerage, extra brokerage
    ''' and carry forward. Each step builds one SELECT that lists the same eight aliased columns,
    ''' filters on the modification id, and binds the result read-only with auto-width columns.
    ''' </summary>
    Private Sub GetJobbingDetails()
        Dim Local_Line_no As Integer
        Try
            ' Shadows the form-level dt, so each result lives only in this local until the grid
            ' takes its view.
            Dim dt As New DataTable
            Dim strModificationId As String
            Dim sqlstring As String = ""
            Dim ErrMsg As String = ""
            Dim strTableName As String = ""

            sqlstring = ""
            sqlstring = sqlstring & " Select "
            ' The quoted aliases become the grid column field names; the RowCellStyle handlers
            ' look up "Exch(Old)", "Exch(New)", "GrpMeth(Old)" and "GrpMeth(New)" by exactly these
            ' strings, so renaming an alias silently stops the highlighting.
            sqlstring = sqlstring & " LD_CLJ_CLIENT_CODE_OLD as ""Client Code(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_EXCHANGE as ""Exch(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(Old)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_CLIENT_CODE as ""Client Code(New)"",LD_CLJ_OLD_EXCHANGE as ""Exch(New)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(New)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(New)"""
            sqlstring = sqlstring & " FROM LD_CLIENT_MODIFICATION_JOBBING_AUD "
            ' Doubling single quotes keeps the id one SQL literal: an id of AB'C becomes 'AB''C'
            ' in the WHERE clause.
            sqlstring = sqlstring & " Where LD_CLJ_MODIFICATION_ID='" & Replace(strModificationId, "'", "''") & "'"
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""

            ' Runs the query on the first connection in LDMDiForm.oLDODPConn, with the form's
            ' database and user name.
            dt = CCMSOraAccessLayer.LDGetDatatable(sqlstring, LDMDiForm.LD_DataBase, LDMDiForm.LD_UserName, LDMDiForm.oLDODPConn(0), ErrMsg, Nothing)
            ' Binding the DefaultView lets the grid sort and filter without changing the
            ' underlying rows.
            grConJobbing.DataSource = dt.DefaultView
            grVwJobbing.OptionsBehavior.Editable = False
            grVwJobbing.OptionsView.ColumnAutoWidth = True
            ' Only the local reference is dropped; the grid still holds the view, and the view
            ' holds its table, so the displayed rows remain.
            dt = Nothing
            sqlstring = ""
            sqlstring = sqlstring & " Select "
            sqlstring = sqlstring & " LD_CLJ_CLIENT_CODE_OLD as ""Client Code(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_EXCHANGE as ""Exch(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(Old)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_CLIENT_CODE as ""Client Code(New)"",LD_CLJ_OLD_EXCHANGE as ""Exch(New)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(New)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(New)"""
            ' Same column list and filter as the jobbing query, read from the delivery audit table
            ' into grConDelivery.
            sqlstring = sqlstring & " FROM LD_CLIENT_MODIFICATION_DELIVERY_AUD "
            sqlstring = sqlstring & " Where LD_CLJ_MODIFICATION_ID='" & Replace(strModificationId, "'", "''") & "'"
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""

            ' An exception in any of the five queries jumps straight to Catch, so grids after the
            ' failing one are left unbound.
            dt = CCMSOraAccessLayer.LDGetDatatable(sqlstring, LDMDiForm.LD_DataBase, LDMDiForm.LD_UserName, LDMDiForm.oLDODPConn(0), ErrMsg, Nothing)
            grConDelivery.DataSource = dt.DefaultView
            grVwDelivery.OptionsBehavior.Editable = False
            grVwDelivery.OptionsView.ColumnAutoWidth = True
            dt = Nothing
            sqlstring = ""
            sqlstring = sqlstring & " Select "
            sqlstring = sqlstring & " LD_CLJ_CLIENT_CODE_OLD as ""Client Code(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_EXCHANGE as ""Exch(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(Old)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_CLIENT_CODE as ""Client Code(New)"",LD_CLJ_OLD_EXCHANGE as ""Exch(New)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(New)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(New)"""
            ' Turnover-brokerage audit rows, shown in grConTurnOverBrok.
            sqlstring = sqlstring & " FROM LD_CLIENT_MODIFICATION_TURNOVER_BROK_AUD "
            sqlstring = sqlstring & " Where LD_CLJ_MODIFICATION_ID='" & Replace(strModificationId, "'", "''") & "'"
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""

            dt = CCMSOraAccessLayer.LDGetDatatable(sqlstring, LDMDiForm.LD_DataBase, LDMDiForm.LD_UserName, LDMDiForm.oLDODPConn(0), ErrMsg, Nothing)
            grConTurnOverBrok.DataSource = dt.DefaultView
            grVwTurnOverBrok.OptionsBehavior.Editable = False
            grVwTurnOverBrok.OptionsView.ColumnAutoWidth = True
            dt = Nothing
            sqlstring = ""
            sqlstring = sqlstring & " Select "
            sqlstring = sqlstring & " LD_CLJ_CLIENT_CODE_OLD as ""Client Code(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_EXCHANGE as ""Exch(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(Old)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_CLIENT_CODE as ""Client Code(New)"",LD_CLJ_OLD_EXCHANGE as ""Exch(New)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(New)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(New)"""
            ' Extra-brokerage audit rows, shown in grConExtraBrok.
            sqlstring = sqlstring & " FROM LD_CLIENT_MODIFICATION_EXTRA_BROK_AUD "
            sqlstring = sqlstring & " Where LD_CLJ_MODIFICATION_ID='" & Replace(strModificationId, "'", "''") & "'"
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""

            dt = CCMSOraAccessLayer.LDGetDatatable(sqlstring, LDMDiForm.LD_DataBase, LDMDiForm.LD_UserName, LDMDiForm.oLDODPConn(0), ErrMsg, Nothing)
            grConExtraBrok.DataSource = dt.DefaultView
            grVwExtra.OptionsBehavior.Editable = False
            grVwExtra.OptionsView.ColumnAutoWidth = True
            dt = Nothing
            sqlstring = ""
            sqlstring = sqlstring & " Select "
            sqlstring = sqlstring & " LD_CLJ_CLIENT_CODE_OLD as ""Client Code(Old)"","
            sqlstring = sqlstring & "LD_CLD_OLD_EXCHANGE as ""Exch(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(Old)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(Old)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_CLIENT_CODE as ""Client Code(New)"",LD_CLJ_OLD_EXCHANGE as ""Exch(New)"","
            sqlstring = sqlstring & "LD_CLJ_OLD_GRP_METHOD as ""GrpMeth(New)"",LD_CLJ_OLD_SETT_METHOD as ""SetMeth(New)"""
            ' Carry-forward audit rows, shown in grConCarryForward.
            sqlstring = sqlstring & " FROM LD_CLIENT_MODIFICATION_CARRY_FWD_AUD "
            sqlstring = sqlstring & " Where LD_CLJ_MODIFICATION_ID='" & Replace(strModificationId, "'", "''") & "'"
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""
            sqlstring = sqlstring & ""

            dt = CCMSOraAccessLayer.LDGetDatatable(sqlstring, LDMDiForm.LD_DataBase, LDMDiForm.LD_UserName, LDMDiForm.oLDODPConn(0), ErrMsg, Nothing)
            grConCarryForward.DataSource = dt.DefaultView
            grVwCarry.OptionsBehavior.Editable = False
            grVwCarry.OptionsView.ColumnAutoWidth = True

        Catch ex As Exception
            ' Same line-number extraction as in Load, with the index check placed inside the
            ' Select instead of around it.
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "Line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)) Then '// search for the string "Line nnnnn"
                Select Case True
                    Case CBool(False)

                    Case Else
                        If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                            Local_Line_no = ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "Line \d+", RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                        End If
                End Select
            End If
            WindowsApplication1.frmMessagebox.ShowMessagebox(Local_Line_no, ex.Message, Me.Name, System.Reflection.MethodInfo.GetCurrentMethod().Name, LDMDiForm.LD_DataBase, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Re-enables these frmMenu entries before closing; a close that went around this handler would
    ''' leave them as they were.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        With My.Forms.frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnuclverifyforbrokmodification.Enabled = True
        End With
        Me.Close()

    End Sub

    ''' <summary>
    ''' Called for every cell the jobbing grid paints. For either cell of the exchange pair or the
    ''' grouping-method pair, both display texts are read from the same row. Both cells of the pair
    ''' turn red when the new one is non-blank and differs. Example: Old "A", New "B" gives two red
    ''' cells; Old "A" with New blank leaves both uncoloured. Client Code and SetMeth columns are
    ''' never compared.
    ''' </summary>
    Private Sub grVwJobbing_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwJobbing.RowCellStyle
        Dim value1 As String
        Dim value2 As String
        With grVwJobbing
            If e.Column.FieldName = "Exch(Old)" Or e.Column.FieldName = "Exch(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(New)"))
                ' In Visual Basic, a string compared with Nothing is treated as the empty string,
                ' so this test means the trimmed new value is not blank.
                If value2.Trim <> Nothing Then
                    ' Under Option Compare Text this comparison ignores case, so "abc" and "ABC"
                    ' count as equal and stay uncoloured. It compares the untrimmed texts, so a
                    ' trailing space alone does count as a difference.
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If

            ElseIf e.Column.FieldName = "GrpMeth(Old)" Or e.Column.FieldName = "GrpMeth(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(New)"))
                If value2.Trim <> Nothing Then
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same red-highlight rule as the jobbing grid, applied to the delivery grid's cells.
    ''' </summary>
    Private Sub grVwDelivery_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwDelivery.RowCellStyle
        Dim value1 As String
        Dim value2 As String
        With grVwDelivery
            If e.Column.FieldName = "Exch(Old)" Or e.Column.FieldName = "Exch(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(New)"))
                If value2.Trim <> Nothing Then
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If

            ElseIf e.Column.FieldName = "GrpMeth(Old)" Or e.Column.FieldName = "GrpMeth(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(New)"))
                If value2.Trim <> Nothing Then
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same red-highlight rule, applied to the extra-brokerage grid's cells.
    ''' </summary>
    Private Sub grVwExtra_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwExtra.RowCellStyle
        Dim value1 As String
        Dim value2 As String
        With grVwExtra
            If e.Column.FieldName = "Exch(Old)" Or e.Column.FieldName = "Exch(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(New)"))
                If value2.Trim <> Nothing Then
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If

            ElseIf e.Column.FieldName = "GrpMeth(Old)" Or e.Column.FieldName = "GrpMeth(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(New)"))
                If value2.Trim <> Nothing Then
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same red-highlight rule, applied to the turnover-brokerage grid's cells.
    ''' </summary>
    Private Sub grVwTurnOverBrok_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwTurnOverBrok.RowCellStyle
        Dim value1 As String
        Dim value2 As String
        With grVwTurnOverBrok
            If e.Column.FieldName = "Exch(Old)" Or e.Column.FieldName = "Exch(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(New)"))
                If value2.Trim <> Nothing Then
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If

            ElseIf e.Column.FieldName = "GrpMeth(Old)" Or e.Column.FieldName = "GrpMeth(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(New)"))
                If value2.Trim <> Nothing Then
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same red-highlight rule, applied to the carry-forward grid's cells.
    ''' </summary>
    Private Sub grVwCarry_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwCarry.RowCellStyle
        Dim value1 As String
        Dim value2 As String
        With grVwCarry
            If e.Column.FieldName = "Exch(Old)" Or e.Column.FieldName = "Exch(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("Exch(New)"))
                If value2.Trim <> Nothing Then
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If

            ElseIf e.Column.FieldName = "GrpMeth(Old)" Or e.Column.FieldName = "GrpMeth(New)" Then
                value1 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(Old)"))
                value2 = .GetRowCellDisplayText(e.RowHandle, .Columns("GrpMeth(New)"))
                If value2.Trim <> Nothing Then
                    If value1 <> value2 Then
                        e.Appearance.ForeColor = Color.Red
                    End If
                End If
            End If
        End With
    End Sub
End Class
