' Loads form-tracker receipt data for the received-forms screen into DevExpress grids and editors.
' Each loader asks objcourier.getformTrackerReceived for a string, choosing the query by its
' second argument (1 to 7), and hands that string to getTableFromServer together with the shared
' database credentials and schema. GetReceivedDetails, GetTransactionDetails and GetDate fill
' grids. GetDatewiseReceived fills the details grid for one day. GvEvent copies one record into
' the entry controls and fetches related creator and courier rows. Every routine sends exceptions
' to ProcessError with this form instead of rethrowing.
Imports System.Data.OleDb
Imports TORVEDOR.clsLearnDataConnections.ObjPublic
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Import
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"

    ''' <summary>
    ''' Tables kept at form level so other code can reuse the last result. Only dtReceivedDetails
    ''' and dt_MR_DT_Pending are filled in this code; GvEvent only reads the other four.
    ''' </summary>
    Private dtReceivedDetails As DataTable
    Private dt_MR_DT_Pending As DataTable
    Private dtLoadCourier As DataTable
    Private dtMandateFormReceivedCount As DataTable
    Private dtSelectedCourierDetails As DataTable
    Private dtSelectedDueCollect As DataTable
    ''' <summary>
    ''' Starts False and is set True at the end of a GetDatewiseReceived run that completes. It
    ''' decides which column name that method sends with its query.
    ''' </summary>
    Dim bolDMListLoaded As Boolean
    ''' <summary>
    ''' Shared repository editors that several grid columns are pointed at. They are assigned to
    ''' columns here but not created here.
    ''' </summary>
    Dim RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim DtcourierDetails As RepositoryItemDateEdit
    Dim objBank As clsMasterLookup
    Dim objcourier As clsMasterother

#End Region

#Region "Controls"

#End Region

#Region "  Private Sub getCourierid"

    ''' <summary>
    ''' Fills the courier lookup editor with the list that objBank.getcourier returns for the
    ''' current user with argument 1. BindLOV takes the same database credentials and first server
    ''' as the other loaders.
    ''' </summary>
    Private Sub getCourierid()

        Dim ID As String
        Dim strBind As String

        Try
            ID = objBank.getcourier(strUserName, 1, Nothing)
            strBind = BindLOV(lecourieredit, ID, strDBUserId, strDBPassword, arrDBServer(0), Nothing, Nothing)

        Catch ex As Exception
            ProcessError(ex, Me)
        End Try

    End Sub

#End Region

#Region "Private Sub GetReceivedDetails"

    ''' <summary>
    ''' Loads query 1 into the selected-courier grid and lays it out read-only.
    ''' </summary>
    Private Sub GetReceivedDetails()

        Try

            GC.Collect()
            ' Clearing the table first means that after a failed fetch the field no longer holds
            ' the previous result.
            dt_MR_DT_Pending = Nothing
            Dim errfrom As String = ""
            Dim id As String
            id = objcourier.getformTrackerReceived(strUserName, 1, "", 0, "", "", "", "", strDBSchema)
            dt_MR_DT_Pending = getTableFromServer(id, strDBUserId, strDBPassword, arrDBServer(0), errfrom, strDBSchema)

            ' With no rows the grid keeps its previous data source and layout.
            If dt_MR_DT_Pending.Rows.Count > 0 Then
                grConSelectedCourier.DataSource = dt_MR_DT_Pending.DefaultView
                With grvwSelectedCourier
                    .OptionsBehavior.Editable = False
                    .OptionsView.ColumnAutoWidth = True
                    .Columns(strColBranchCode).Width = 40
                    .Columns(strColBranchName).Width = 65
                    .Columns(strColBranchName).Width = 180
                    .Columns(strColCourierid).Width = 120
                    .Columns(strColcourier).Width = 90
                    ' Key, flag and date columns are hidden but stay in the view so code can still
                    ' read them from the bound rows.
                    .Columns(strColID).Visible = False
                    .Columns(strColReceived).Visible = False
                    .Columns(strColRemarks).Visible = False
                    .Columns(strColReceivedDate).Visible = False
                    .Columns(strColBranchCode).Visible = False
                    .Columns(strColDelivery).Visible = False
                    .Columns(strColDispatchedDate).Visible = False
                    .Columns(strColIOFlag).Visible = False
                    ' One date editor and one check editor are shared by several columns. The
                    ' "coldelete" column is named by a literal instead of a shared constant.
                    .Columns(strColCreatedDate).ColumnEdit = DtcourierDetails
                    .Columns(strColDispatchedDate).ColumnEdit = DtcourierDetails
                    .Columns(strColReceived).ColumnEdit = RepositoryItemCheckEdit2
                    .Columns(strColReceivedDate1).ColumnEdit = DtcourierDetails
                    .Columns("coldelete").ColumnEdit = RepositoryItemCheckEdit2
                End With
            End If

        Catch ex As Exception
            ProcessError(ex, Me)
        End Try

    End Sub

#End Region

#Region "Private Sub GetDatewiseReceived"

    ''' <summary>
    ''' Shows the forms received on pdtdate in the courier-details grid and pads the grid with blank
    ''' rows.
    ''' </summary>
    Private Sub GetDatewiseReceived(ByVal pdtdate As Date)

        Try
            GC.Collect()
            ' The data source and the columns are cleared so that a reload with a different column
            ' set is not laid out on top of the old one.
            grConCourierDetails.DataSource = Nothing
            grvwcourierDetails.Columns.Clear()
            dtReceivedDetails = Nothing
            Dim errfrom As String = ""
            Dim id As String
            ' On the first load strColReceivedDate1RptValue is sent, and on later loads
            ' strColReceivedDate1. The date is sent as text in "dd-MMM-yy" form, with a two-digit
            ' day, an abbreviated month name and a two-digit year.
            id = objcourier.getformTrackerReceived(strUserName, 2, "", 0, CStr(IIf(Not bolDMListLoaded, strColReceivedDate1RptValue, strColReceivedDate1)) _
                                                , pdtdate.ToString("dd-MMM-yy"), "", "", strDBSchema)
            dtReceivedDetails = getTableFromServer(id, strDBUserId, strDBPassword, arrDBServer(0), errfrom, strDBSchema)

            If dtReceivedDetails.Rows.Count > 0 Then
                grConCourierDetails.DataSource = dtReceivedDetails.DefaultView
                With grvwcourierDetails
                    .OptionsView.ColumnAutoWidth = True
                    .OptionsBehavior.Editable = False
                    .Columns(strColReceived).Visible = True
                    .Columns(strColDelivery).Visible = False
                    .Columns(strColCreatedDate).Width = 75
                    .Columns(strColBranchCode).Width = 50
                    .Columns(strColBranchName).Width = 150
                End With
                ' The group caption changes only when rows were found.
                gcdetails.Text = "Received Details"
            End If

            Dim rcount As Integer = dtReceivedDetails.Rows.Count
            ' The loop runs from the row count up to 20 inclusive. For 5 rows it adds 16 blank
            ' rows (5 through 20). For 21 or more rows it adds none.
            For i As Integer = rcount To 20
                grvwcourierDetails.AddNewRow()
                grvwcourierDetails.FocusedRowHandle = 0
            Next

            ' Set only when no exception came first, so after a failure the next call again sends
            ' the first-load column name.
            bolDMListLoaded = True
        Catch ex As Exception
            ProcessError(ex, Me)
        End Try

    End Sub

#End Region

#Region "Private Sub GetTransactionDetails(ID)"

    ''' <summary>
    ''' Loads query 3 for the numeric record ID into the selected-courier grid. CInt throws on
    ''' non-numeric text, and ProcessError then handles it.
    ''' </summary>
    Private Sub GetTransactionDetails(ID As String)

        Try

            GC.Collect()
            Dim dtSelected As New DataTable
            dtSelected = Nothing
            Dim errfrom As String = ""
            Dim StrSQL As String = ""

            StrSQL = objcourier.getformTrackerReceived(strUserName, 3, "", CInt(ID), "", "", "", "", strDBSchema)

            dtSelected = getTableFromServer(StrSQL, strDBUserId, strDBPassword, arrDBServer(0), errfrom, strDBSchema)
            ' A missing table leaves the grid as it was.
            If dtSelected Is Nothing Then Exit Sub

            If dtSelected.Rows.Count > 0 Then
                grConSelectedCourier.DataSource = dtSelected.DefaultView
                ' Columns are best-fitted to the new data before the print settings are applied to
                ' this grid.
                grvwSelectedCourier.BestFitColumns()
                grvwSelectedCourier.OptionsBehavior.Editable = False
                SetGvPrintParameter(grvwSelectedCourier)
            End If

        Catch ex As Exception
            ProcessError(ex, Me)
        End Try

    End Sub

#End Region

#Region "  Private Sub GetDate"

    ''' <summary>
    ''' Loads query 4 into the date grid. As in GetDatewiseReceived, blank rows are added until the
    ''' row indices 0 to 20 are covered.
    ''' </summary>
    Private Sub GetDate()

        Try

            Dim dtCourierDetails As New DataTable
            grConDate.DataSource = Nothing
            grvwDate.Columns.Clear()
            dtCourierDetails = Nothing
            Dim errfrom As String = ""
            Dim StrSQL As String = objcourier.getformTrackerReceived(strUserName, 4, "", 0, "", "", "", "", strDBSchema)

            dtCourierDetails = getTableFromServer(StrSQL, strDBUserId, strDBPassword, arrDBServer(0), errfrom, strDBSchema)

            If dtCourierDetails.Rows.Count > 0 Then
                grConDate.DataSource = dtCourierDetails.DefaultView
                With grvwDate
                    .OptionsView.ColumnAutoWidth = True
                    .OptionsBehavior.Editable = False
                End With
            End If

            Dim rcount As Integer = dtCourierDetails.Rows.Count
            For i As Integer = rcount To 20
                grvwDate.AddNewRow()
            Next

        Catch ex As Exception
            ProcessError(ex, Me)
        End Try

    End Sub

#End Region

#Region "Private Sub GvEvent(ID)"

    ''' <summary>
    ''' Copies record ID (query 5, with the file type id sent as text) into the entry controls. Each
    ''' later lookup depends on values read from the first row of that record.
    ''' </summary>
    Private Sub GvEvent(ID As Integer, intFiletypeid As Integer)
        Try
            Dim dt As DataTable
            Dim dtTable As New DataTable
            Dim StrSql As String = ""
            Dim StrSQLbank As String = ""
            Dim errfrom As String = ""

            ' ID 0 means no record, and the controls are left untouched.
            If ID = 0 Then Exit Sub
            StrSql = objcourier.getformTrackerReceived(strUserName, 5, CStr(intFiletypeid), ID, "", "", "", "", strDBSchema)

            dt = getTableFromServer(StrSql, strDBUserId, strDBPassword, arrDBServer(0), errfrom, strDBSchema)
            If dt Is Nothing Then Exit Sub
            If dt.Rows.Count = 0 Then Exit Sub

            dtRecgivDate.DateTime = CDate(dt(0)(strColReceivedDate))

            ' Query 6 is keyed on the trimmed creator of the record. If it returns no table, the
            ' method stops before any branch, operator or courier field is set.
            StrSQLbank = objcourier.getformTrackerReceived(strUserName, 6, "", 0, "", "", Trim(dt(0)(strColCreatedBy).ToString), "", strDBSchema)

            dtTable = getTableFromServer(StrSQLbank, strDBUserId, strDBPassword, arrDBServer(0), errfrom, strDBSchema)
            If dtTable Is Nothing Then Exit Sub

            ctxtBranch.Text = Trim(dt(0)(strColBranchCode).ToString)
            ' GetBranchDetails runs after the branch code is placed in ctxtBranch. Its four result
            ' tables are checked next, and if any of them is Nothing the later fields keep their
            ' old values.
            GetBranchDetails()
            If dtLoadCourier Is Nothing Or dtMandateFormReceivedCount Is Nothing Or dtSelectedCourierDetails Is Nothing Or dtSelectedDueCollect Is Nothing Then Exit Sub
            If dtMandateFormReceivedCount.Rows.Count > 0 Or dtSelectedCourierDetails.Rows.Count > 0 Or dtSelectedDueCollect.Rows.Count > 0 Then
                ' The branch name comes from the first of the three tables that has rows, tried in
                ' this order.
                If dtMandateFormReceivedCount.Rows.Count > 0 Then
                    lblBranchName.Text = dtMandateFormReceivedCount.Rows(0)(strCreatedBranchName).ToString().Trim()
                ElseIf dtSelectedCourierDetails.Rows.Count > 0 Then
                    lblBranchName.Text = dtSelectedCourierDetails.Rows(0)(strCreatedBranchName).ToString().Trim()
                ElseIf dtSelectedDueCollect.Rows.Count > 0 Then
                    lblBranchName.Text = dtSelectedDueCollect.Rows(0)(strCreatedBranchName).ToString().Trim()
                End If
            End If

            ctxtOperator.Text = Trim(dt(0)(strColSignedBy).ToString)

            ' Query 7 looks up the courier of the record. Its first row supplies both the value
            ' and the display text of the courier editor.
            StrSQLbank = objcourier.getformTrackerReceived(strUserName, 7, "", 0, "", "", "", Trim(dt(0)(strColCourierid).ToString), strDBSchema)
            dtTable = getTableFromServer(StrSQLbank, strDBUserId, strDBPassword, arrDBServer(0), errfrom, strDBSchema)
            lecourieredit.EditValue = (dtTable.Rows(0)(strColCourierid).ToString)
            lecourieredit.Text = (dtTable.Rows(0)(strColcourier).ToString)
            ctxtrefcode.Text = Trim(dt(0)(strColRefCode).ToString)
            cmbIOFlag.Text = Trim(dt(0)(strColIOFlag).ToString)
            ntxtQuantity.Text = Trim(dt(0)(strColDRQty).ToString)
            ' The document type is always set to strReqMasterFile, whatever the record holds.
            ctxtDocType.Text = strReqMasterFile

        Catch ex As Exception
            ProcessError(ex, Me)
        End Try

    End Sub

#End Region
End Class
