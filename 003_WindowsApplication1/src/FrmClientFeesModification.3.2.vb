' Lets a user view and edit one client's NSDL and CDSL fee schedules in two DevExpress grids,
' where each row pairs a fee code with a from/to date range and the open-ended row ends on
' 31/12/2999. DisplayRecords loads both grids for a common client number and then the client
' header, and that header load sets mnaccounttype, which decides whether each grid's KeyDown
' handler acts at all. In either grid, Enter on the last closed row appends a row starting the day
' after. Ticking a row's Delete box asks for confirmation before removing it. Option Compare Text
' makes every string comparison below, including the date-text tests, case-insensitive.
Option Compare Text

#Region "Imports"
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
#End Region

Partial Public Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs only for account types 4 to 7. It validates the focused NSDL row, may append a
    ''' follow-on row, and may delete a row already marked for deletion, in that order on every key
    ''' press.
    ''' </summary>
    Private Sub grVwNSDLFeesDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwNSDLFeesDetails.KeyDown
        Try

            If mnaccounttype = 4 Or mnaccounttype = 5 Or mnaccounttype = 6 Or mnaccounttype = 7 Then
                Dim Todate As DateTime
                Todate = grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "DTODATE")

                ' A row without a fee code stops the handler here, so neither the Enter append nor
                ' the delete prompt below can run until a code is chosen.
                If grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "CFEESMAINCODE").ToString = "" Then
                    moccmToolTip.ShowToolTip("Enter Fees Code.", grVwNSDLFeesDetails, grVwNSDLFeesDetails.FocusedRowHandle, grVwNSDLFeesDetails.Columns("CFEESMAINCODE"), SystemIcons.Exclamation.ToBitmap)
                    Exit Sub
                End If
                ' Compares the two cells' values directly. A To Date earlier than the From Date
                ' shows a tooltip on the To Date cell and skips the rest.
                If grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, grVwNSDLFeesDetails.Columns("DTODATE")) <
                grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, grVwNSDLFeesDetails.Columns("DFROMDATE")) Then
                    moccmToolTip.ShowToolTip("To date should greater than from date", grVwNSDLFeesDetails, grVwNSDLFeesDetails.FocusedRowHandle, grVwNSDLFeesDetails.Columns("DTODATE"), SystemIcons.Exclamation.ToBitmap)
                    Exit Sub
                End If
                ' Todate is formatted day-first and compared as text, not as a date. For example,
                ' 31/03/2024 gives "31-03-2024", which is below "31-12-2999", so a row is
                ' appended. An open-ended row gives exactly "31-12-2999" and appends nothing.
                If e.KeyData = Keys.Enter And Todate.ToString("dd-MM-yyyy") < "31-12-2999" And grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "CFEESMAINCODE").ToString <> "" And
                   grVwNSDLFeesDetails.FocusedRowHandle = grVwNSDLFeesDetails.RowCount.ToString - 1 Then
                    grVwNSDLFeesDetails.AddNewRow()
                    grVwNSDLFeesDetails.FocusedColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                    ' The new row starts one day after the previous To Date, e.g. 31/03/2024
                    ' becomes 01/04/2024, and is given the open-ended end date on the next line.
                    grVwNSDLFeesDetails.SetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "DFROMDATE", DateAdd("d", 1, Todate).ToString("dd/MM/yyyy"))
                    grVwNSDLFeesDetails.SetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "DTODATE", "31/12/2999")
                    ' Commits the appended row to the bound data so the values just set are not
                    ' left pending in the editor.
                    grVwNSDLFeesDetails.UpdateCurrentRow()
                End If

                ' Any key press on a row whose Delete cell is checked brings up the confirmation,
                ' not only Enter.
                If grVwNSDLFeesDetails.GetRowCellValue(grVwNSDLFeesDetails.FocusedRowHandle, "Delete") = True Then
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do u want to Delete ? ", "ZENSATRO - Client Fees Modification", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        grVwNSDLFeesDetails.DeleteRow(grVwNSDLFeesDetails.FocusedRowHandle)
                    End If
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' When mcUact is non-empty, moving between columns fills in a CDSL row's missing dates. A
    ''' blank From Date is seeded from the previous row, and a blank To Date becomes open-ended. The
    ''' editor is then committed.
    ''' </summary>
    Private Sub grVwCDSLFeesDetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwCDSLFeesDetails.FocusedColumnChanged
        Try

            Dim lnRowHandle As Integer
            Dim ldaDate As DateTime

            If mcUact = "" Then
                Exit Sub
            End If
            Dim objGridView As DevExpress.XtraGrid.Views.Grid.GridView = grVwCDSLFeesDetails
            lnRowHandle = grVwCDSLFeesDetails.FocusedRowHandle
            With objGridView
                ' Rows with no fee code yet are left alone.
                If IsDBNull(.GetRowCellValue(lnRowHandle, "Fees Code")) = False Then
                    If IsDBNull(.GetRowCellValue(lnRowHandle, "From Date")) = True Then
                        ' lnRowHandle > 0 guarantees a previous row exists, and AndAlso keeps row
                        ' -1 from being read. A previous row whose To Date text is not below
                        ' "31/12/2999" seeds nothing.
                        If lnRowHandle > 0 AndAlso .GetRowCellValue(lnRowHandle - 1, "To Date").ToString < "31/12/2999" Then
                            .OptionsBehavior.Editable = True
                            ' E.g. a previous To Date of 30/06/2024 gives a From Date of
                            ' 01/07/2024, stored without a time part.
                            ldaDate = .GetRowCellValue(lnRowHandle - 1, "To Date")
                            ldaDate = ldaDate.AddDays(1)
                            .SetRowCellValue(lnRowHandle, "From Date", ldaDate.Date)
                        End If
                    End If
                    If IsDBNull(.GetRowCellValue(lnRowHandle, "To Date")) = True Then
                        .SetRowCellValue(lnRowHandle, "To Date", "31/12/2999")
                    End If
                    ' Closing and validating the editor pushes the values set above into the row.
                    .CloseEditor()
                    .ValidateEditor()
                End If
            End With

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' CDSL counterpart of the NSDL KeyDown handler, active for account types 2, 3, 6 and 7. It
    ''' checks RowCount first, so an empty grid does nothing, and it has no from/to order check.
    ''' </summary>
    Private Sub grVwCDSLFeesDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwCDSLFeesDetails.KeyDown
        Try

            If mnaccounttype = 2 Or mnaccounttype = 3 Or mnaccounttype = 6 Or mnaccounttype = 7 Then
                Dim Todate As DateTime
                Todate = grVwCDSLFeesDetails.GetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "To Date")

                If grVwCDSLFeesDetails.RowCount > 0 Then
                    If grVwCDSLFeesDetails.GetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "Fees Code").ToString = "" Then
                        moccmToolTip.ShowToolTip("Enter Fees Code.", grVwCDSLFeesDetails, grVwCDSLFeesDetails.FocusedRowHandle, grVwCDSLFeesDetails.Columns("Fees Code"), SystemIcons.Exclamation.ToBitmap)
                        Exit Sub
                    End If

                    ' Same text comparison and last-row rule as the NSDL handler. A closed last
                    ' row plus Enter appends a row starting the day after Todate.
                    If e.KeyData = Keys.Enter And Todate.ToString("dd-MM-yyyy") < "31-12-2999" And grVwCDSLFeesDetails.GetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "Fees Code").ToString <> "" And
                       grVwCDSLFeesDetails.FocusedRowHandle = grVwCDSLFeesDetails.RowCount.ToString - 1 Then
                        grVwCDSLFeesDetails.AddNewRow()
                        grVwCDSLFeesDetails.FocusedColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        grVwCDSLFeesDetails.SetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "From Date", DateAdd("d", 1, Todate).ToString("dd/MM/yyyy"))
                        grVwCDSLFeesDetails.SetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "To Date", "31/12/2999")
                        grVwCDSLFeesDetails.UpdateCurrentRow()
                    End If

                    If grVwCDSLFeesDetails.GetRowCellValue(grVwCDSLFeesDetails.FocusedRowHandle, "Delete") = True Then
                        ' The row is removed only on Yes. On No the Delete tick stays, so the
                        ' prompt returns on the next key press.
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Do u want to Delete ? ", "ZENSATRO -Client Fees Modification", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            grVwCDSLFeesDetails.DeleteRow(grVwCDSLFeesDetails.FocusedRowHandle)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the navigator's data source with client code, status, account type and description,
    ''' then hides the navigator.
    ''' </summary>
    Private Sub FillDnDisplay()
        Try

            Dim lcSqlString As String = ""
            Dim lcErrString As String = ""

            lcSqlString = lcSqlString & "  Select tblclmast.CCLIENTCODE,tblclmast.ncommonclientnumber,"
            lcSqlString = lcSqlString & "  tblclmast.Cclientstatus, tblclmast.naccounttype, tblaccounttype.caccountdesc" &
                                        "  from tblclmast, tblaccounttype" &
                                        "  where tblclmast.naccounttype = tblaccounttype.naccounttype "

            ' Branch logins get an extra branch condition from Branchfilter on the client's common
            ' branch code.
            If gLoginType = LoginType.Branch Then
                lcSqlString = lcSqlString & Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            ' rownum=1 limits the result to a single row.
            lcSqlString = lcSqlString & " and rownum=1 "

            lcSqlString = lcSqlString & "  order by cclientstatus,Cclientname"

            ' Any error text from LD_DataTable goes into lcErrString, which this method does not
            ' examine.
            moDtDataNavigator = ModDataCall.LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcErrString)

            dnFillDisplay.DataSource = moDtDataNavigator
            dnFillDisplay.Visible = False

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the client header text boxes and sets mnaccounttype for one common client number.
    ''' mcCommonClient is recorded first, even if the lookup then fails.
    ''' </summary>
    Private Sub GetClientDetails(ByVal CommonClient As String)
        Try

            mcCommonClient = CommonClient
            Dim lcSqlString As String = ""
            Dim lcErrString As String = ""
            Dim dtDetails As New DataTable

            lcSqlString = " select tblclmast.cclientcode,tblclmast.ncommonclientnumber ,tblclmast.cclientname ,tblaccounttype.caccountdesc as ""Desc"", "
            lcSqlString = lcSqlString & " tblaccounttype.naccounttype from tblclmast,tblaccounttype "
            ' Doubling single quotes keeps a quote in the client number from ending the SQL
            ' literal.
            lcSqlString = lcSqlString & " where tblclmast.ncommonclientnumber='" & Replace(CommonClient, "'", "''") & "'  "
            lcSqlString = lcSqlString & " and tblclmast.naccounttype=tblaccounttype.naccounttype"

            If gLoginType = LoginType.Branch Then
                lcSqlString = lcSqlString & Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            dtDetails = ModDataCall.LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcErrString)

            ' With no matching row, Rows(0) throws and CatchOperations runs, leaving the text
            ' boxes and mnaccounttype as they were.
            cTxtClientCode.Text = dtDetails.Rows(0)("cclientcode").ToString.Trim
            cTxtClientName.Text = dtDetails.Rows(0)("cclientname").ToString.Trim
            cTxtAccountType.Text = dtDetails.Rows(0)("Desc").ToString.Trim
            ' This value gates both KeyDown handlers, so a grid stays inert to keys until it has
            ' been set.
            mnaccounttype = dtDetails.Rows(0)("naccounttype")

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the NSDL grid to the client's fee rows, ordered by To Date. An empty client number
    ''' drops the filter and loads every client's rows.
    ''' </summary>
    Private Sub ShowNSDLGrid(ByVal CommonClientNumber As String)
        Try

            Dim lcSqlString As String = ""
            Dim lcErrString As String = ""
            Dim dtShowNSDLFees As New DataTable

            lcSqlString = lcSqlString & " SELECT TBLNSDLCLFESS.CFEESMAINCODE as CFEESMAINCODE,TBLNSDLCLFESS.DFROMDATE as DFROMDATE, "
            ' The aliases match the field names the NSDL handlers read. The constant 0 gives each
            ' row an unticked Delete column.
            lcSqlString = lcSqlString & " TBLNSDLCLFESS.DTODATE as DTODATE ,0 as ""Delete"""
            lcSqlString = lcSqlString & " FROM TBLNSDLCLFESS "

            If CommonClientNumber <> "" Then
                lcSqlString = lcSqlString & " WHERE TBLNSDLCLFESS.NCOMMONCLIENTNUMBER='" & Replace(CommonClientNumber, "'", "''") & "' "
            End If

            lcSqlString = lcSqlString & " ORDER BY TBLNSDLCLFESS.DTODATE "

            dtShowNSDLFees = ModDataCall.LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcErrString)

            GrConNSDLFeesDetails.DataSource = dtShowNSDLFees

            If dtShowNSDLFees IsNot Nothing Then
                If dtShowNSDLFees.Rows.Count > 0 Then

                    ' Thanks to the ORDER BY, the text box shows the fee code of the row with the
                    ' earliest To Date.
                    cTxtNSDLFeesDetails.Text = dtShowNSDLFees.Rows(0)("CFEESMAINCODE").ToString
                    ' Writes each table row's values back into the grid row with the same handle,
                    ' which assumes grid rows are in table order.
                    For lcRo = 0 To dtShowNSDLFees.Rows.Count - 1
                        grVwNSDLFeesDetails.SetRowCellValue(lcRo, "CFEESMAINCODE", dtShowNSDLFees.Rows(lcRo)("CFEESMAINCODE"))
                        grVwNSDLFeesDetails.SetRowCellValue(lcRo, "DFROMDATE", dtShowNSDLFees.Rows(lcRo)("DFROMDATE"))
                        grVwNSDLFeesDetails.SetRowCellValue(lcRo, "DTODATE", dtShowNSDLFees.Rows(lcRo)("DTODATE"))
                    Next lcRo
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading as ShowNSDLGrid but for CDSL. The client filter is always applied, so an empty
    ''' number matches only rows stored with an empty number.
    ''' </summary>
    Private Sub ShowCDSLGrid(ByVal CommonClientNumber As String)
        Try

            Dim lcSqlString As String = ""
            Dim lcErrString As String = ""
            Dim dtCDSLShowFees As New DataTable

            ' The quoted aliases with spaces are the field names used by the CDSL handlers and by
            ' FocusedColumnChanged.
            lcSqlString = lcSqlString & "SELECT TBLCDSLCLFESS.CFEESMAINCODE as ""Fees Code"",TBLCDSLCLFESS.DFROMDATE as ""From Date"", TBLCDSLCLFESS.DTODATE as ""To Date"",0 as ""Delete"" "
            lcSqlString = lcSqlString & "FROM TBLCDSLCLFESS "

            lcSqlString = lcSqlString & "WHERE TBLCDSLCLFESS.NCOMMONCLIENTNUMBER='" & Replace(CommonClientNumber, "'", "''") & "' "

            lcSqlString = lcSqlString & "ORDER BY TBLCDSLCLFESS.DTODATE "

            dtCDSLShowFees = ModDataCall.LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcErrString)

            GrConCDSLFeesDetails.DataSource = dtCDSLShowFees
            If dtCDSLShowFees IsNot Nothing Then
                If dtCDSLShowFees.Rows.Count > 0 Then

                    cTxtCDSLFeesCode.Text = dtCDSLShowFees.Rows(0)("Fees Code").ToString
                    For lcRo = 0 To dtCDSLShowFees.Rows.Count - 1
                        grVwCDSLFeesDetails.SetRowCellValue(lcRo, "Fees Code", dtCDSLShowFees.Rows(lcRo)("Fees Code"))
                        grVwCDSLFeesDetails.SetRowCellValue(lcRo, "From Date", dtCDSLShowFees.Rows(lcRo)("From Date"))
                        grVwCDSLFeesDetails.SetRowCellValue(lcRo, "To Date", dtCDSLShowFees.Rows(lcRo)("To Date"))
                    Next lcRo
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only on Yes does it reset the toolbar through LD_EnableDisableToolBar with "Save", make both
    ''' grids read-only, and re-enable the navigator and transmit button. On No nothing changes.
    ''' </summary>
    Private Sub GetRefresh()
        Try

            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You want to Refresh ?", "ZENSATRO -Client Fees Modification", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
                grVwCDSLFeesDetails.OptionsBehavior.Editable = False
                grVwNSDLFeesDetails.OptionsBehavior.Editable = False

                dnFillDisplay.Enabled = True
                btnTransmitInLD.Enabled = True

                Exit Sub
            End If

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Both grids load before GetClientDetails runs, so during grid binding mnaccounttype still
    ''' holds the previous client's value.
    ''' </summary>
    Public Sub DisplayRecords(ByVal CommonClient As String)
        Try

            ShowNSDLGrid(CommonClient)
            ShowCDSLGrid(CommonClient)

            GetClientDetails(CommonClient)

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the NSDL fee-code dropdown from every distinct code in the NSDL fee table across all
    ''' clients. GROUP BY removes duplicates and ORDER BY sorts them.
    ''' </summary>
    Private Sub GetRepoNsdlFeesCode()
        Try

            Dim lcErrString As String = ""
            Dim lcSqlString As String = ""
            Dim dtRepoNSDLFees As New DataTable

            ' A single space is the null text until data arrives. It becomes empty only when at
            ' least one code is found.
            RepoNSDLFeesDetails.NullText = " "
            dtRepoNSDLFees = Nothing
            lcSqlString = ""
            lcSqlString = lcSqlString & "select TBLNSDLCLFESS.CFEESMAINCODE from TBLNSDLCLFESS group by TBLNSDLCLFESS.CFEESMAINCODE  order by  TBLNSDLCLFESS.CFEESMAINCODE"
            dtRepoNSDLFees = ModDataCall.LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcErrString)

            If dtRepoNSDLFees IsNot Nothing Then
                If dtRepoNSDLFees.Rows.Count > 0 Then

                    With RepoNSDLFeesDetails
                        .DisplayMember = "CFEESMAINCODE"
                        .ValueMember = "CFEESMAINCODE"
                        .DataSource = dtRepoNSDLFees.DefaultView
                        ' Space closes the dropdown, and HideTextEditor means a code can only be
                        ' picked from the list, not typed.
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""
                    End With
                    ' Attaches the lookup to the first grid column, which is CFEESMAINCODE in
                    ' ShowNSDLGrid's query.
                    grVwNSDLFeesDetails.Columns.Item(0).ColumnEdit = RepoNSDLFeesDetails

                End If
            End If
            dtRepoNSDLFees = Nothing

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns nine random uppercase letters, or an empty string if an exception occurs.
    ''' </summary>
    Private Function GetRandomFileName() As String
        Try

            Dim rdmClient As New Random              ' To generate a randon number
            Dim strFileName As String = ""
            Dim intCount As Integer = 0

            For intCount = 0 To 8
                ' NextDouble is in [0,1), so 26 * x + 65 lies in [65,91) and Int gives 65 to 90,
                ' i.e. A to Z. For example, 0.5 gives 78, which is N.
                strFileName = strFileName & Chr(Int((26 * rdmClient.NextDouble) + 65))
            Next
            GetRandomFileName = strFileName

        Catch ex As Exception
            CatchOperations(ex)
            GetRandomFileName = ""
        End Try
    End Function

    ''' <summary>
    ''' Supplies the menu item that represents this form through IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnuClientFeesMidification
        End Get
    End Property


    ''' <summary>
    ''' Fires when a Delete checkbox in the NSDL grid changes. A tick asks for confirmation, and Yes
    ''' deletes the row and makes the new last row open-ended.
    ''' </summary>
    Private Sub repochknsdlfeedel_EditValueChanged(sender As System.Object, e As EventArgs) Handles repochknsdlfeedel.EditValueChanged
        Try
            Dim objView As DevExpress.XtraGrid.Views.Grid.GridView = grVwNSDLFeesDetails
            With objView
                ' The first row (handle 0) can never be deleted through this checkbox.
                If .FocusedRowHandle = 0 Then Exit Sub
                If .FocusedColumn.FieldName = "Delete" Then
                    If CType(sender, CheckEdit).Checked Then
                        If XtraMessageBox.Show("Do you want to delete this fees Record", "ZENSATRO", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            .DeleteRow(.FocusedRowHandle)
                            ' After the refresh, the row now last gets its DTODATE reset to
                            ' 31/12/2999, whichever row was removed.
                            .RefreshData()
                            'if last row deleted the its to date should be 31-12-2999
                            .SetRowCellValue(.RowCount - 1, "DTODATE", "31/12/2999")
                        Else
                            ' On No, the editor is closed before Delete is set back to 0, so the
                            ' tick does not stay in the cell.
                            .CloseEditor()
                            .SetRowCellValue(.FocusedRowHandle, "Delete", 0)
                            .ValidateEditor()
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub


    ''' <summary>
    ''' CDSL copy of the NSDL delete-checkbox handler. It uses the same first-row exemption and
    ''' resets the last row's To Date after a confirmed delete.
    ''' </summary>
    Private Sub repochkcdslfeedel_EditValueChanged(sender As Object, e As EventArgs) Handles repochkcdslfeedel.EditValueChanged
        Try
            Dim objView As DevExpress.XtraGrid.Views.Grid.GridView = grVwCDSLFeesDetails
            With objView
                If .FocusedRowHandle = 0 Then Exit Sub
                If .FocusedColumn.FieldName = "Delete" Then
                    If CType(sender, CheckEdit).Checked Then
                        If XtraMessageBox.Show("Do you want to delete this fees Record", "ZENSATRO", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            .DeleteRow(.FocusedRowHandle)
                            .RefreshData()
                            'if last row deleted then its to date should be 31-12-2999
                            .SetRowCellValue(.RowCount - 1, "To Date", "31/12/2999")
                        Else
                            .CloseEditor()
                            .SetRowCellValue(.FocusedRowHandle, "Delete", 0)
                            .ValidateEditor()
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub


    Private Delegate Sub FrmDeleteEventHandler()
    Private Delegate Sub FrmBrowseEventHandler()

End Class
