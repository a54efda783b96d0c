' Shows, for the client code in ctxtClientCode, the history of broker code and valid-upto changes
' taken from five audit tables, in five read-only grids, one per kind of brokerage. The Load
' handler sets up a checkbox editor and calls LoadAuditDetails. That method runs one joined query
' per grid and binds each result's DefaultView. The column aliases in those queries become the
' grid field names, and each grid's RowCellStyle handler reads cells by those same names to paint
' changed old/new pairs red. The exit button re-enables menu entries on frmMenu before closing the
' form.
Option Compare Text
Imports System.Text.RegularExpressions
Imports System.Reflection
Public Class FrmAuditLDClBrokerage

    Dim moblanktable As New DataTable
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mcUact As String
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Checkbox editor whose values are decimals: checked stores 1, while unchecked, grayed and
    ''' null all map to 0, and a null cell is drawn as checked.
    ''' </summary>
    Dim repochkclient As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim mbFormClose As Boolean

    ''' <summary>
    ''' Shows the wait form before the designer controls are built, so it stays visible through
    ''' InitializeComponent and the data loading done in Load.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs once when the form is first shown; the grids are filled here rather than in the
    ''' constructor so that the designer controls already exist.
    ''' </summary>
    Private Sub FrmAuditLDClBrokerage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Called before the Try block, so a failure here is not routed to Errormanager.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Try
            Me.KeyPreview = True

            With repochkclient
                .ValueChecked = CDec(1)
                .ValueUnchecked = CDec(0)
                .ValueGrayed = CDec(0)
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Checked
                .NullText = CDec(0)
            End With

            ' All five grids are filled before the wait form is hidden, so the user sees
            ' "Loading..." for the whole of the database work.
            LoadAuditDetails()
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            Dim intErrorLine As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    intErrorLine = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If
            ' Reports the failure with the form name and the name of the method it happened in,
            ' taken from reflection, so no method name is hard-coded.
            Errormanager.DisplayError(intErrorLine, ex.Message, Me.Name, MethodBase.GetCurrentMethod.Name, gcUserId, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs five queries of the same shape, which differ only in the audit table and in the old/new
    ''' broker code column pair. Each joins the brokerage master on client code and firm, the audit
    ''' rows on the same keys, and the linked product table on product code and firm. Each result's
    ''' DefaultView is bound to its grid. An exception in any query jumps to the Catch, so the grids
    ''' after it stay unbound.
    ''' </summary>
    Private Sub LoadAuditDetails()
        Try
            ' Single quotes are doubled so that a client code such as O'Neil stays inside the SQL
            ' string literal instead of ending it.
            Dim strcDownCode As String = Replace(ctxtClientCode.Text, "'", "''")
            Dim strsql As String
            Dim maindt As New DataTable
            strsql = ""
            Dim mcErrStr As String = ""
            Dim mcImp As String = ""

            strsql = ""

            ' Jobbing audit. The quoted aliases become the DataTable column names, and the
            ' RowCellStyle handlers look cells up by exactly these strings, so renaming an alias
            ' here means changing the handlers too. Rows come out oldest change first because of
            ' the ascending sort on DMODDATE.
            strsql += "Select temp1.cfirmnumber as ""LD Firm  ""  , " & _
            "temp1.OLDCEXCHCODE As ""Exchange"", temp1.OLDCBOOKTYPE As ""Book Type"", " & _
            "temp2.cproductdescription As ""Product Desc"", " & _
            "temp1.OLDCJOBBINGBROKCODE As ""Old Brok. Code"", temp1.NEWCJOBBINGBROKCODE As ""New Brok. Code"", " & _
             "temp1.OLDDVALIDUPTO As ""Old Valid UptoDt"",  temp1.NEWDVALIDUPTO As ""New Valid UptoDt"",  " & _
             "temp1.dmoddate as ""Modified Dt."", " & _
             "temp1.cusername as ""Modified User"", temp1.cmachineip as ""Machine IP"" " & _
                        "FROM tblldbrokclmast temp, TBLSTCILDCLIENTJOBBINGAUDIT temp1,ldbo.tblproductinformation@cmldlink temp2 " & _
            "where temp.cldowncode='" & strcDownCode & "' " & _
            "and temp.cldowncode= temp1.cldowncode  " & _
            "and temp.cfirmnumber= temp1.cfirmnumber  " & _
            "and temp1.OLDNPROUCTCODE=temp2.nproductcode " & _
            "and temp1.cfirmnumber=temp2.cfirmnumber " & _
            "order by temp1.DMODDATE "


            ' The connection is built from the logged-in user's credentials and the first entry of
            ' gcDataString.
            maindt = ModDataCall.LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), mcErrStr)

            ' Binding to DefaultView lets the grid sort and filter without changing the table
            ' itself.
            grConJobbing.DataSource = maindt.DefaultView
            grVwJobbing.OptionsBehavior.Editable = False

            grVwJobbing.OptionsView.ColumnAutoWidth = True
            ' Only clears the local variable. The grid still holds the view, and the view keeps
            ' the table alive, so the next query result goes into a fresh table.
            maindt = Nothing


            strsql = ""


            ' Delivery audit. It has the same shape and aliases as the jobbing query but reads the
            ' delivery broker code pair from tblstcildcldelbrokaudit.
            strsql += "Select temp1.cfirmnumber as ""LD Firm  "" ," & _
            "temp1.OLDCEXCHCODE As ""Exchange"", temp1.OLDCBOOKTYPE As ""Book Type"", " & _
             "temp2.cproductdescription As ""Product Desc"", " & _
            "TEMP1.OLDCDELIVERYBROKCODE AS ""Old Brok. Code"", TEMP1.NEWCDELIVERYBROKCODE AS ""New Brok. Code"", " & _
             "temp1.OLDDVALIDUPTO As ""Old Valid UptoDt"",  temp1.NEWDVALIDUPTO As ""New Valid UptoDt"",  " & _
             "temp1.dmoddate as ""Modified Dt."", " & _
             "temp1.cusername as ""Modified User"", temp1.cmachineip as ""Machine IP"" " & _
            "FROM tblldbrokclmast temp, tblstcildcldelbrokaudit temp1,ldbo.tblproductinformation@cmldlink temp2 " & _
            "where temp.cldowncode='" & strcDownCode & "' " & _
            "and temp.cldowncode= temp1.cldowncode  " & _
            "and temp.cfirmnumber= temp1.cfirmnumber  " & _
            "and temp1.OLDNPROUCTCODE=temp2.nproductcode " & _
            "and temp1.cfirmnumber=temp2.cfirmnumber " & _
            "order by temp1.DMODDATE "


            ' Bound to the delivery grid, whose handler compares the same alias names.
            maindt = ModDataCall.LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), mcErrStr)
            grConDelivery.DataSource = maindt.DefaultView
            grVwDelivery.OptionsBehavior.Editable = False

            grVwDelivery.OptionsView.ColumnAutoWidth = True

            maindt = Nothing


            strsql = ""


            ' Turnover audit, reading the turnover broker code pair; the aliases match the other
            ' grids so one styling rule fits all.
            strsql += "Select temp1.cfirmnumber as ""LD Firm  "" ,temp1.OLDCEXCHCODE As ""Exchange"", temp1.OLDCBOOKTYPE As ""Book Type"", " & _
            "temp2.cproductdescription As ""Product Desc"", " & _
            "TEMP1.OLDCTURNOVERBROKCODE AS ""Old Brok. Code"", TEMP1.NEWCTURNOVERBROKCODE AS ""New Brok. Code"", " & _
             "temp1.OLDDVALIDUPTO As ""Old Valid UptoDt"",  temp1.NEWDVALIDUPTO As ""New Valid UptoDt"",  " & _
             "temp1.dmoddate as ""Modified Dt."", " & _
             "temp1.cusername as ""Modified User"", temp1.cmachineip as ""Machine IP"" " & _
            "FROM tblldbrokclmast temp, tblstcildclturnoveraudit temp1,ldbo.tblproductinformation@cmldlink temp2 " & _
            "where temp.cldowncode='" & strcDownCode & "' " & _
            "and temp.cldowncode= temp1.cldowncode  " & _
            "and temp.cfirmnumber= temp1.cfirmnumber  " & _
            "and temp1.OLDNPROUCTCODE=temp2.nproductcode " & _
            "and temp1.cfirmnumber=temp2.cfirmnumber " & _
            "order by temp1.DMODDATE "

            maindt = ModDataCall.LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), mcErrStr)
            grConTurnOverBrok.DataSource = maindt.DefaultView
            grVwTurnOverBrok.OptionsBehavior.Editable = False

            grVwTurnOverBrok.OptionsView.ColumnAutoWidth = True

            maindt = Nothing

            strsql = ""


            ' Extra-charges audit. The charges code pair is aliased as "Old Brok. Code"/"New Brok.
            ' Code" so the shared styling logic applies to it unchanged.
            strsql += "Select temp1.cfirmnumber as ""LD Firm  "" ,temp1.OLDCEXCHCODE As ""Exchange"", temp1.OLDCBOOKTYPE As ""Book Type"", " & _
            "temp2.cproductdescription As ""Product Desc"", " & _
             "TEMP1.OLDCEXTRACHARGESCODE AS ""Old Brok. Code"", TEMP1.NEWCEXTRACHARGESCODE AS ""New Brok. Code"", " & _
             "temp1.OLDDVALIDUPTO As ""Old Valid UptoDt"",  temp1.NEWDVALIDUPTO As ""New Valid UptoDt"",  " & _
             "temp1.dmoddate as ""Modified Dt."", " & _
             "temp1.cusername as ""Modified User"", temp1.cmachineip as ""Machine IP"" " & _
            "FROM tblldbrokclmast temp, tblstcildclextraaudit temp1,ldbo.tblproductinformation@cmldlink temp2 " & _
           "where temp.cldowncode='" & strcDownCode & "' " & _
            "and temp.cldowncode= temp1.cldowncode  " & _
            "and temp.cfirmnumber= temp1.cfirmnumber  " & _
            "and temp1.OLDNPROUCTCODE=temp2.nproductcode " & _
            "and temp1.cfirmnumber=temp2.cfirmnumber " & _
            "order by temp1.DMODDATE "


            maindt = ModDataCall.LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), mcErrStr)

            grConExtraBrok.DataSource = maindt.DefaultView
            grVwExtra.OptionsBehavior.Editable = False

            grVwExtra.OptionsView.ColumnAutoWidth = True
            maindt = Nothing

            strsql = ""


            ' Carry-forward audit, the last of the five; a failure in any earlier query means this
            ' one never runs.
            strsql += "Select temp1.cfirmnumber as ""LD Firm  "" ,temp1.OLDCEXCHCODE As ""Exchange"", temp1.OLDCBOOKTYPE As ""Book Type"", " & _
            "temp2.cproductdescription As ""Product Desc"", " & _
             "TEMP1.OLDCCARRYBROKCODE AS ""Old Brok. Code"", TEMP1.NEWCCARRYBROKCODE AS ""New Brok. Code"", " & _
             "temp1.OLDDVALIDUPTO As ""Old Valid UptoDt"",  temp1.NEWDVALIDUPTO As ""New Valid UptoDt"",  " & _
             "temp1.dmoddate as ""Modified Dt."", " & _
             "temp1.cusername as ""Modified User"", temp1.cmachineip as ""Machine IP"" " & _
            "FROM tblldbrokclmast temp, tblstcildclcarrybrokaudit temp1,ldbo.tblproductinformation@cmldlink temp2 " & _
            "where temp.cldowncode='" & strcDownCode & "' " & _
            "and temp.cldowncode= temp1.cldowncode  " & _
            "and temp.cfirmnumber= temp1.cfirmnumber  " & _
            "and temp1.OLDNPROUCTCODE=temp2.nproductcode " & _
            "and temp1.cfirmnumber=temp2.cfirmnumber " & _
            "order by temp1.DMODDATE "


            maindt = ModDataCall.LD_DataTable(strsql, gcUserId, gcUserPass, gcDataString(0), mcErrStr)

            grConCarryForward.DataSource = maindt.DefaultView
            grVwCarry.OptionsBehavior.Editable = False

            grVwCarry.OptionsView.ColumnAutoWidth = True

        Catch ex As Exception
            ' Same line-number extraction as in the Load handler, reporting under this method's
            ' name.
            Dim intErrorLine As Integer
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    intErrorLine = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If
            Errormanager.DisplayError(intErrorLine, ex.Message, Me.Name, MethodBase.GetCurrentMethod.Name, gcUserId, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Turns back on the five frmMenu entries before the form closes. After LD_DisableCloseButton
    ''' has run on this form's handle, this button is the form's own exit path.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnuclverifyforbrokmodification.Enabled = True
        End With
        ' Closing after the menu updates means the menu is usable again even while this form is
        ' being disposed.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called for each cell as the jobbing grid paints. Only the four compared columns are styled,
    ''' and both cells of a pair get the same color because each reads its partner's text.
    ''' </summary>
    Private Sub grVwJobbing_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwJobbing.RowCellStyle
        With grVwJobbing
            ' Compares display text, not raw values, so dates are compared as they appear on
            ' screen. Under Option Compare Text the comparison ignores case.
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                Dim oldBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                Dim newBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                ' A cell turns red only when the new value is non-blank and differs from the old
                ' one. Old "B1" and new "B2" gives red. A blank new value, which VB treats as
                ' equal to Nothing after Trim, gives no color. Old "b1" and new "B1" compare
                ' equal, so no color.
                If Not newBrokCode.Trim = Nothing Then If Not oldBrokCode = newBrokCode Then e.Appearance.ForeColor = Color.Red
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then
                Dim oldValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                Dim newValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                ' The valid-upto pair is judged on its own, so a row can show red dates with
                ' uncolored broker codes, or the other way round.
                If Not newValidupto.Trim = Nothing Then If Not oldValidupto = newValidupto Then e.Appearance.ForeColor = Color.Red
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same rule as the jobbing grid, applied to the delivery grid; it relies on the same alias
    ''' strings used in the delivery query.
    ''' </summary>
    Private Sub grVwDelivery_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwDelivery.RowCellStyle
        With grVwDelivery
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                Dim oldBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                Dim newBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                If Not newBrokCode.Trim = Nothing Then If Not oldBrokCode = newBrokCode Then e.Appearance.ForeColor = Color.Red
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then
                Dim oldValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                Dim newValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                If Not newValidupto.Trim = Nothing Then If Not oldValidupto = newValidupto Then e.Appearance.ForeColor = Color.Red
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same rule applied to the extra-charges grid, whose charges code columns carry the broker
    ''' code aliases.
    ''' </summary>
    Private Sub grVwExtra_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwExtra.RowCellStyle
        With grVwExtra
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                Dim oldBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                Dim newBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                If Not newBrokCode.Trim = Nothing Then If Not oldBrokCode = newBrokCode Then e.Appearance.ForeColor = Color.Red
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then
                Dim oldValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                Dim newValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                If Not newValidupto.Trim = Nothing Then If Not oldValidupto = newValidupto Then e.Appearance.ForeColor = Color.Red
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same rule applied to the turnover grid; a blank new code or date leaves the pair in the
    ''' default color.
    ''' </summary>
    Private Sub grVwTurnOverBrok_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwTurnOverBrok.RowCellStyle
        With grVwTurnOverBrok
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                Dim oldBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                Dim newBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                If Not newBrokCode.Trim = Nothing Then If Not oldBrokCode = newBrokCode Then e.Appearance.ForeColor = Color.Red
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then
                Dim oldValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                Dim newValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                If Not newValidupto.Trim = Nothing Then If Not oldValidupto = newValidupto Then e.Appearance.ForeColor = Color.Red
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same rule applied to the carry-forward grid. If its query failed, the grid has no rows and
    ''' this handler has nothing to style.
    ''' </summary>
    Private Sub grVwCarry_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwCarry.RowCellStyle
        With grVwCarry
            If e.Column.FieldName = "Old Brok. Code" Or e.Column.FieldName = "New Brok. Code" Then
                Dim oldBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Brok. Code"))
                Dim newBrokCode As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Brok. Code"))
                If Not newBrokCode.Trim = Nothing Then If Not oldBrokCode = newBrokCode Then e.Appearance.ForeColor = Color.Red
            ElseIf e.Column.FieldName = "Old Valid UptoDt" Or e.Column.FieldName = "New Valid UptoDt" Then
                Dim oldValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("Old Valid UptoDt"))
                Dim newValidupto As String = .GetRowCellDisplayText(e.RowHandle, .Columns("New Valid UptoDt"))
                If Not newValidupto.Trim = Nothing Then If Not oldValidupto = newValidupto Then e.Appearance.ForeColor = Color.Red
            End If
        End With
    End Sub

End Class
