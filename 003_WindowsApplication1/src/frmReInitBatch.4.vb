' Loads the re-initialisation grids for the type chosen in ccboAccountType when the refresh button
' is clicked. Once ValidateForm passes, the handler reads the DP ID, batch number and type from
' the form. It then asks clsoraObj.getReinitbatch for SQL text, runs that text with
' OraDataAccess.GetDataTable, and binds the result to grConAvailableForRein and, for some types,
' to grConNotAvailableForRein. The tables are kept in the form fields dtAvailForRein and
' dtNotAvailForRein, so the rest of the class sees the data of the latest refresh. Option Compare
' Text on this line makes string comparison case-insensitive, so the Select Case below matches
' "ld" or "corp liens" as well as the listed spelling.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports Oracle.ManagedDataAccess.Client
Imports CommonCCMClass
Imports DevExpress.XtraGrid.Views.Layout
Imports CommonClass

Partial Public Class frmReInitBatch
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Every query below uses the same connection settings from DBCommon. Only the selector number
    ''' and the filter arguments change from one type to the next, and each bound grid is made
    ''' read-only after binding.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
        ' ValidateForm is the gate: when it returns False, nothing is queried, no grid changes and
        ' no audit entry is written.
        If ValidateForm() = False Then
            Exit Sub
        End If
        Try
            ' The same variable is passed to every GetDataTable call in this handler, so both
            ' queries of a two-grid branch share it.
            Dim finstr As String = String.Empty
            Dim strDPID, strBatchNo As String
            ' strModuleName is a form field, and it is cleared on every refresh before any query
            ' runs.
            strModuleName = ""
            ' Both filter values are trimmed, so spaces around the text in the lookups do not
            ' reach the query builder.
            strDPID = leDPID.Text.Trim
            strBatchNo = leBatchNo.Text.Trim
            ' The type text chooses the branch. Select Case runs only the first matching Case and
            ' there is no Case Else, so a type that matches no label runs no query but still
            ' reaches the audit call.
            Dim sType As String = ccboAccountType.Text
            Select Case sType
                Case "Finished Deliveries"
                    ' Selector 1 fetches the rows for the available grid, filtered by DP ID and
                    ' batch number. Selector 2 then fills the second grid.
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 1, strDPID, strBatchNo, "", "", "", "", DBCommon.DBProvider)
                    ' The table is stored in a form field rather than a local, so the grid's
                    ' DefaultView and the rest of the form work on the same DataTable.
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    ' Binding the DefaultView instead of the table lets the grid follow any sort
                    ' or row filter set on that view.
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    ' Set after every rebind, so the newly bound rows cannot be edited in the
                    ' grid.
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    ' Read right after binding, so the count reflects the new data. RowCount
                    ' counts the rows the view shows, and only the available grid is ever counted,
                    ' not the second one.
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                    ' The sixth argument is "CCM" when entry 16 of DBCommon.UserDetails is blank
                    ' and "NCCM" otherwise. The second grid therefore depends on the logged-in
                    ' user's details as well as on the DP ID and batch filters.
                    sSql = clsoraObj.getReinitbatch(DBCommon.HQConnString, 2, strDPID, strBatchNo, "", IIf(DBCommon.UserDetails(16) = "", "CCM", "NCCM"), "", "", DBCommon.DBProvider)
                    dtNotAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    ' If the second query throws, the Catch below stops the branch midway. The
                    ' first grid then shows new data while this one still shows the previous
                    ' refresh.
                    grConNotAvailableForRein.DataSource = dtNotAvailForRein.DefaultView
                    grVwNotAvailableForRein.OptionsBehavior.Editable = False

                ' Same two-grid pattern as Finished Deliveries, using selectors 3 and 4 and the
                ' same CCM/NCCM choice for the second query.
                Case "ReInit Delivery"
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 3, strDPID, strBatchNo, "", "", "", "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                    sSql = clsoraObj.getReinitbatch(DBCommon.HQConnString, 4, strDPID, strBatchNo, "", IIf(DBCommon.UserDetails(16) = "", "CCM", "NCCM"), "", "", DBCommon.DBProvider)
                    grVwNotAvailableForRein.OptionsBehavior.Editable = False
                    dtNotAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConNotAvailableForRein.DataSource = dtNotAvailForRein.DefaultView
                    grVwNotAvailableForRein.OptionsBehavior.Editable = False
                ' Selectors 5 and 6 fill the two grids. Unlike the two types above, the second
                ' query gets no CCM/NCCM argument.
                Case "LD"
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 5, strDPID, strBatchNo, "", "", "", "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                    ' Same DP ID and batch filters as the first query, so the two grids always
                    ' describe the same batch.
                    sSql = clsoraObj.getReinitbatch(DBCommon.HQConnString, 6, strDPID, strBatchNo, "", "", "", "", DBCommon.DBProvider)
                    dtNotAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConNotAvailableForRein.DataSource = dtNotAvailForRein.DefaultView
                    grVwNotAvailableForRein.OptionsBehavior.Editable = False
                ' From here on every type uses selector 7 and passes its own type text as the
                ' seventh argument, so the query builder tells these types apart. Branches that
                ' run only one query leave grConNotAvailableForRein bound to whatever an earlier
                ' refresh loaded.
                Case "UCIC Update"
                    ' No DP ID is passed for this type; only the batch number filters the result.
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                ' This is the only selector-7 type that fills both grids. The eighth argument is
                ' "CCM" for the available grid and "NCCM" for the other, instead of being taken
                ' from the user's details.
                Case "UCIC RS Update"
                    ' Besides the eighth argument, the arguments match the second call below, so
                    ' both grids are filtered by the same batch number and type text.
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "CCM", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                    sSql = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "NCCM", DBCommon.DBProvider)
                    dtNotAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConNotAvailableForRein.DataSource = dtNotAvailForRein.DefaultView
                    grVwNotAvailableForRein.OptionsBehavior.Editable = False
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                ' Two type labels share this branch. Each runs selector 7 with the batch number
                ' and its own type text.
                Case "UCIC Relationship Update", "UCIC Relationship Update Particular Mandate Parameter"
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                ' Corp Liens runs the same selector-7 call as the UCIC types, then renames one
                ' column header.
                Case "Corp Liens"
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    ' The column is looked up by field name, so the query result must contain a
                    ' Delivery_Type column. Only the header caption changes; the cell values stay
                    ' as returned.
                    grVwAvailableForRein.Columns("Delivery_Type").Caption = "BatchDate"
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                ' Both CKYC types pass the text of dtCKYCexportdate as the sixth argument. The
                ' delivery types use that slot for CCM/NCCM, so here the query is filtered by that
                ' date as well as the batch number.
                Case "CKYC Export Status"
                    ' The date is sent as the control's display text, so its format is whatever
                    ' the date editor shows.
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", dtCKYCexportdate.Text, ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                ' Same call as the export branch; only the type text in the seventh argument
                ' differs.
                Case "CKYC Import Status"
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", dtCKYCexportdate.Text, ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                ' BIO import is the one named selector-7 type that also passes the trimmed DP ID,
                ' so its result is filtered by DP ID and batch number together.
                Case "BIO import"
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, strDPID, strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, strDPID, strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", "", "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", "", "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", "", "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", "", "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", dtCKYCexportdate.Text, ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, strDPID, strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, strDPID, strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
                Case ""
                    Dim sSql As String = clsoraObj.getReinitbatch(DBCommon.HQConnString, 7, "", strBatchNo, "", "", ccboAccountType.Text, "", DBCommon.DBProvider)
                    dtAvailForRein = OraDataAccess.GetDataTable(sSql, DBCommon.HQCCMDBName, DBCommon.OracleName, DBCommon.OraclePwd(0), finstr, DBCommon.DBProvider)
                    grConAvailableForRein.DataSource = dtAvailForRein.DefaultView
                    grVwAvailableForRein.OptionsBehavior.Editable = False
                    lblTotalRecords.Text = "Total Number of Rows: " + grVwAvailableForRein.RowCount.ToString.Trim
            End Select
            ' This line is reached only when no exception was thrown, including when the type
            ' matched no Case. The refresh is recorded against the frmMain.mnuInitBatch menu item.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMain.mnuInitBatch)
        Catch ex As Exception
            ' Any failure in the query builder, the database call or the grid binding lands here.
            ' Anything already bound before the failure stays on screen, and no audit entry is
            ' written.
            HandleExceptionAndLog(ex, Me)
        End Try
    End Sub


End Class
