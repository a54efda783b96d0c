' Shows the names that exist in a source lookup table but not yet in the matching local master
' table, lets the user tick rows, and inserts each ticked row through a stored procedure. The
' value of mcoption picks both the query and the procedure. Load sets up the check editor and then
' calls FillGrid, which runs the query. Save walks the rows, stops at the first failed insert, and
' on success refreshes the grid. Double-clicking a row returns its name in pcutimastername, and
' the form can only close through the exit button or a double-click, both of which set IsExiting.
Option Compare Text

Imports DevExpress
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmAddBulkMasters
    Dim moDataTable As New DataTable()
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mCucat As String
    ''' <summary>
    ''' Stays False until btnExit or a double-click sets it, so FormClosing cancels every other
    ''' close request.
    ''' </summary>
    Dim IsExiting As Boolean
    ''' <summary>
    ''' Must be set before the form loads, because Load calls FillGrid, which reads it; with Option
    ''' Compare Text the option tests ignore case. If it matches none of the six options, the query
    ''' string stays empty.
    ''' </summary>
    Public mcoption As String = ""
    ''' <summary>
    ''' Filled only by a double-click with the focused row's Name, so a caller can read it after the
    ''' form has closed.
    ''' </summary>
    Public pcutimastername As String = ""
    ''' <summary>
    ''' Check editor for the Select column; Load sets its values before FillGrid attaches it to the
    ''' grid.
    ''' </summary>
    Dim repochkclient As New RepositoryItemCheckEdit

    Public Sub New()
        ' The wait form goes up before the controls are built and comes down at the end of Load,
        ' after the grid is filled.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmAddBulkMasters_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling here also blocks Alt+F4 and system closes, so only the two paths that set
        ' IsExiting can close the form.
        If Not IsExiting Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FillGrid()
        Dim strSQLQuery As String, mWhere As String
        Dim Dtable As DataTable
        Try
            Try
                strSQLQuery = "" : mWhere = ""
                ' Each option uses MINUS to keep the source names that have no match in the master
                ' table. Both sides are upper-cased and trimmed, so a source " Mumbai" and a
                ' master "MUMBAI" both become "MUMBAI" and the name is left out. The constant
                ' Select and Code columns are the same on both sides, so rows differ only by Name,
                ' and MINUS also removes duplicate names.
                If mcoption = "UTIBANK" Then
                    strSQLQuery = "" & _
                                 " Select 0 as ""Select"",upper(trim(bankaccts.fibsacct)) as ""Name"",'' as ""Code"" from ldbo.bankaccts@cmldlink  " &
                                 " minus " &
                                 " Select 0 as ""Select"",upper(trim(tblutibankmast.cbankname)) as ""Name"",'' as ""Code"" from tblutibankmast  "
                ElseIf mcoption = "UTICITY" Then
                    strSQLQuery = "" & _
                                " Select 0 as ""Select"",trim(upper(tblcitylookup.ccity)) as ""Name"",'' as ""Code"" from ldbo.tblcitylookup@cmldlink  " &
                                " minus " &
                                " Select 0 as ""Select"",upper(trim(tbluticitymast.ccityname)) as ""Name"",'' as ""Code"" from tbluticitymast  "
                ElseIf mcoption = "UTISTATE" Then
                    strSQLQuery = "" & _
                               " Select 0 as ""Select"",upper(trim(TBLCCMKRASTATES.CSTATEDESC)) as ""Name"",'' as ""Code"" from TBLCCMKRASTATES  " &
                               " minus " &
                               " Select 0 as ""Select"",upper(trim(tblutistatemast.cstatename)) as ""Name"",'' as ""Code"" from tblutistatemast  "
                ElseIf mcoption = "UTICOUNTRY" Then
                    strSQLQuery = "" & _
                              " Select 0 as ""Select"",upper(trim(TBLCCMKRACOUNTRY.CCOUNTRYDESC)) as ""Name"",'' as ""Code"" from TBLCCMKRACOUNTRY  " &
                              " minus " &
                              " Select 0 as ""Select"",upper(trim(tblUtiCountryMast.cCountryname)) as ""Name"",'' as ""Code"" from tblUtiCountryMast  "
                ElseIf mcoption = "UTIOCCUPATION" Then
                    strSQLQuery = "" & _
                             " Select 0 as ""Select"",upper(trim(tblCustomerOccupationLookup.cCustomeroccupationtype)) as ""Name"",'' as ""Code"" from dpcdsl.tblCustomerOccupationLookup@cmcdsllink  " &
                             " minus " &
                             " Select 0 as ""Select"",upper(trim(tblutioccupationmast.coccupationname)) as ""Name"",'' as ""Code"" from tblutioccupationmast  "
                ElseIf mcoption = "UTITAXSTATUS" Then
                    ' Only the tax status option adds a Personal Code column, always 0, which Save
                    ' sends as icpersonalstatuscode.
                    strSQLQuery = "" & _
                            " Select 0 as ""Select"",upper(trim(tbllducccategory.cucccategorydesc)) as ""Name"",'' as ""Code"",0 as ""Personal Code"" from tbllducccategory@cmldlink  " &
                            " minus " &
                            " Select 0 as ""Select"",upper(trim(tblutitaxstatusmast.ctaxstatusname)) as ""Name"",'' as ""Code"",0 as ""Personal Code"" from tblutitaxstatusmast  "
                End If

                Dtable = generalmodule.GetDataTable(strSQLQuery)
                If Dtable IsNot Nothing Then
                    Me.grConSelect.DataSource = Dtable
                    ' Editing is turned on only when rows came back. Name is locked, so the user
                    ' can only tick Select or type a Code.
                    If Dtable.Rows.Count > 0 Then
                        Me.grvwSelect.OptionsBehavior.Editable = True
                        Me.grvwSelect.Columns("Name").OptionsColumn.AllowEdit = False
                        Me.grvwSelect.Columns("Select").ColumnEdit = repochkclient
                        generalmodule.SetGridFeatures(Me.grvwSelect)
                    End If
                End If
            Catch ex As Exception
                generalmodule.CatchOperations(ex, Me)
            End Try
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmAddBulkMasters_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            moLdcommFunc.LD_DisableCloseButton(Me.Handle)
            Me.Top = 0
            Me.Left = 0
            With repochkclient
                ' A tick writes decimal 1 into the Select cell, which starts at 0 from the query.
                ' Save tests the cell's text against "1", so only ticked rows are inserted, and a
                ' null cell shows as unticked.
                .ValueChecked = 1D
                .ValueUnchecked = 0D
                .ValueGrayed = 0D
                .NullStyle = StyleIndeterminate.Unchecked
                .NullText = 0D
            End With
            FillGrid()
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        IsExiting = True
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim i As Integer
        Dim mResult As String
        Dim mBuffer() As String
        Dim mParam As ArrayList
        Try

            ' Clearing the filter makes RowCount cover every row, not just the visible ones.
            ' ValidateEditor commits a cell still being edited, so a checkbox ticked just before
            ' clicking Save is counted.
            grvwSelect.ClearColumnsFilter()
            grvwSelect.ValidateEditor()

            For i = 0 To grvwSelect.RowCount - 1
                ' Always "I", sent to each procedure as the iuact parameter.
                mCucat = "I"
                If grvwSelect.GetRowCellValue(i, "Select").ToString.Trim = "1" Then
                    mParam = New ArrayList

                    If mcoption = "UTIBANK" Then
                        With mParam
                            ' Each parameter is one string of fields separated by ¥, with the
                            ' value last. The oresult entry has an empty value and comes back
                            ' through mResult.
                            .Add("oresult¥O¥C¥")
                            .Add("iuact¥I¥C¥" & mCucat)
                            .Add("icbankcode¥I¥C¥" & grvwSelect.GetRowCellValue(i, "Code").ToString.Trim)
                            .Add("icbankname¥I¥C¥" & grvwSelect.GetRowCellValue(i, "Name").ToString.Trim)
                        End With
                        mResult = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_UTIBANKMAST", mParam, gcUserId, gcUserPass, gcDataString(0), 1))
                    ElseIf mcoption = "UTICITY" Then
                        With mParam
                            .Add("oresult¥O¥C¥")
                            .Add("iuact¥I¥C¥" & mCucat)
                            ' Here the Code cell is sent with type N instead of C. It is empty
                            ' unless the user typed a code.
                            .Add("incitycode¥I¥N¥" & grvwSelect.GetRowCellValue(i, "Code").ToString.Trim)
                            .Add("iccityname¥I¥C¥" & grvwSelect.GetRowCellValue(i, "Name").ToString.Trim)
                        End With
                        mResult = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_UTICITYMAST", mParam, gcUserId, gcUserPass, gcDataString(0), 1))
                    ElseIf mcoption = "UTISTATE" Then
                        With mParam
                            .Add("oresult¥O¥C¥")
                            .Add("iuact¥I¥C¥" & mCucat)
                            .Add("instatecode¥I¥N¥" & grvwSelect.GetRowCellValue(i, "Code").ToString.Trim)
                            .Add("icstatename¥I¥C¥" & grvwSelect.GetRowCellValue(i, "Name").ToString.Trim)
                        End With
                        mResult = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_UTISTATEMAST", mParam, gcUserId, gcUserPass, gcDataString(0), 1))
                    ElseIf mcoption = "UTICOUNTRY" Then
                        With mParam
                            .Add("oresult¥O¥C¥")
                            .Add("iuact¥I¥C¥" & mCucat)
                            .Add("incountrycode¥I¥N¥" & grvwSelect.GetRowCellValue(i, "Code").ToString.Trim)
                            .Add("iccountryname¥I¥C¥" & grvwSelect.GetRowCellValue(i, "Name").ToString.Trim)
                        End With
                        mResult = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_UTICOUNTRYMAST", mParam, gcUserId, gcUserPass, gcDataString(0), 1))
                    ElseIf mcoption = "UTIOCCUPATION" Then
                        With mParam
                            .Add("oresult¥O¥C¥")
                            .Add("iuact¥I¥C¥" & mCucat)
                            .Add("inoccupationcode¥I¥N¥" & grvwSelect.GetRowCellValue(i, "Code").ToString.Trim)
                            .Add("icoccupationname¥I¥C¥" & grvwSelect.GetRowCellValue(i, "Name").ToString.Trim)
                        End With
                        mResult = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_UTIOCCUPATIONMAST", mParam, gcUserId, gcUserPass, gcDataString(0), 1))
                    ElseIf mcoption = "UTITAXSTATUS" Then
                        With mParam
                            .Add("oresult¥O¥C¥")
                            .Add("iuact¥I¥C¥" & mCucat)
                            .Add("intaxstatuscode¥I¥N¥" & grvwSelect.GetRowCellValue(i, "Code").ToString.Trim)
                            .Add("ictaxstatusname¥I¥C¥" & grvwSelect.GetRowCellValue(i, "Name").ToString.Trim)
                            ' The fifth parameter exists only for the tax status procedure and
                            ' reads the Personal Code column from the grid.
                            .Add("icpersonalstatuscode¥I¥C¥" & grvwSelect.GetRowCellValue(i, "Personal Code").ToString.Trim)
                        End With
                        mResult = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_UTITAXSTATUSMAST", mParam, gcUserId, gcUserPass, gcDataString(0), 1))
                    End If

                    ' A result starting with "99" counts as success. Otherwise the message shown
                    ' is the text before the first "~" minus its first two characters, so
                    ' "01Duplicate name~x" shows "Duplicate name". Exit Sub skips the remaining
                    ' rows, leaves rows already inserted in place, and does not refresh the grid.
                    ' A result shorter than two characters throws and goes to CatchOperations.
                    mBuffer = Split(mResult, "~", , CompareMethod.Text)
                    If mResult.Substring(0, 2) <> "99" Then
                        XtraMessageBox.Show(mBuffer(0).Substring(2), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                End If
            Next

            ' Shown whenever the loop finishes, even if no row was ticked.
            XtraMessageBox.Show("Records Inserted Successfully", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)

            ' Names inserted just now are in the master table, so the MINUS query no longer
            ' returns them.
            FillGrid()
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwSelect_DoubleClick(sender As Object, e As EventArgs) Handles grvwSelect.DoubleClick
        Try
            ' A negative handle means no data row is focused, for example a group row, so nothing
            ' is returned.
            If grvwSelect.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            ' The cell value is turned into a string by implicit conversion and kept for the
            ' caller after the form closes.
            pcutimastername = grvwSelect.GetRowCellValue(grvwSelect.FocusedRowHandle, "Name")

            IsExiting = True
            Me.Close()
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwSelect_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwSelect.FocusedColumnChanged
        Try
            Dim mCucat As String, mString As String
            ' As in the double-click handler, nothing is read when no data row is focused.
            If grvwSelect.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            ' The Code cell is read only when focus leaves the Code column. PrevFocusedColumn can
            ' be Nothing, so it is checked first.
            If e.PrevFocusedColumn IsNot Nothing AndAlso e.PrevFocusedColumn.FieldName = "Code" Then
                mCucat = grvwSelect.GetRowCellValue(grvwSelect.FocusedRowHandle, "Code").ToString.Trim
                mString = mcoption
            End If

        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub
End Class
