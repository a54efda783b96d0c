' Loads firm numbers into a grid with a tick column, marks the firms already linked to a chosen
' record, and fills the exchange and product category dropdowns from database queries. The event
' handlers check input: a blank exchange cannot be left, and the firm grid cannot be left unless a
' row is ticked. Moving between firm rows refreshes the display grid and copies a ticked firm's
' number into the text box. The shared tables are mDtNoFirmInfo2, which is bound to the firm grid
' and indexed by row handle, and mDtNoFirmInfo, which GetFirmNumberGrid indexes by the count it is
' given. Option Compare Text makes the String comparisons here, such as the blank check,
' case-insensitive.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports System.ComponentModel
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Pdf
Imports DevExpress.XtraEditors.Repository
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls

Partial Public Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variables"

    ''' <summary>
    ''' Result of InintializedFirmNumber, which binds it to the firm grid in place of
    ''' mDtNoFirmInfo2.
    ''' </summary>
    Dim mDtFirmNumber As DataTable
    ''' <summary>
    ''' Filled by FillDisplayNavigator and bound to the navigator; GetFirmNumberGrid reads its row
    ''' at index lncount, so it must be loaded before that call.
    ''' </summary>
    Dim mDtNoFirmInfo As DataTable
    ''' <summary>
    ''' Shows the warnings raised by the validation handlers; those calls need an instance to be
    ''' present.
    ''' </summary>
    Dim mctooltip As CCMToolTipCtrl
    ''' <summary>
    ''' Firm list bound to the firm grid; handlers use grid row handles as its row indexes, which
    ''' match only while the grid shows its rows in table order.
    ''' </summary>
    Dim mDtNoFirmInfo2 As DataTable
    ''' <summary>
    ''' Firms that a query links to the record chosen in GetFirmNumberGrid; their first column is
    ''' matched against mDtNoFirmInfo2 to tick rows.
    ''' </summary>
    Dim mDtNoFirm As DataTable

#End Region

#Region "Controls"

#End Region

#Region "Event"

#Region "LeExchange Validating"
    Private Sub LeExchange_Validating(sender As Object, e As CancelEventArgs) Handles LeExchange.Validating
        'Validates if Exchange code is empty and displays the tooltip, otherwise displays nothing.
        If LeExchange.Text = "" Then
            ' Setting Cancel keeps focus in the dropdown until an exchange is chosen.
            mctooltip.ShowToolTip(LeExchange, PromptTitleParameter.err_Blankfield.ToString, SystemIcons.Exclamation.ToBitmap, ToolTipLocation.LeftCenter, True)
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "GrVwFirmNumber Lost Focus"
    Private Sub GrVwFirmNumber_LostFocus(sender As Object, e As EventArgs) Handles GrVwFirmNumber.LostFocus
        'Firm numbers that are ticked in the grid
        Dim selectedFirms = From row In mDtNoFirmInfo2
                            Where row(Flag.flg.ToString).ToString() = "1"
                            Select row

        ' The tick check only applies when the grid has rows; an empty grid lets focus leave
        ' freely.
        If GrVwFirmNumber.RowCount > 0 Then
            If selectedFirms.Count = 0 Then
                ' The warning points at the tick column of the focused row, focus is pulled back
                ' and the column is made editable so a firm can be ticked; Exit Sub skips the jump
                ' to the exchange dropdown.
                mctooltip.ShowToolTip("", GrVwFirmNumber, GrVwFirmNumber.FocusedRowHandle, GrVwFirmNumber.Columns(Flag.flg.ToString), SystemIcons.Exclamation.ToBitmap)
                GrVwFirmNumber.Focus()
                GrVwFirmNumber.Columns(Flag.flg.ToString).OptionsColumn.AllowEdit = True
                Exit Sub
            End If
        End If

        'Moves to the Exchange dropdown when leaving the last firm row
        If GrVwFirmNumber.GetRowCellValue(GrVwFirmNumber.FocusedRowHandle, FirmInfo.firm_no.ToString) = GrVwFirmNumber.GetRowCellValue(GrVwFirmNumber.RowCount - 1, FirmInfo.firm_no.ToString) Then
            ' The check compares firm_no values, not row positions, so if the last firm number
            ' also appears on an earlier row, leaving that row moves focus here too.
            LeExchange.Focus()
        End If
    End Sub
#End Region

#Region "GrVwFirmNumber Focused Row Changed"
    ''' <summary>
    ''' Redraws the display grid for the newly focused firm and terminal number; errors are logged
    ''' rather than raised.
    ''' </summary>
    Private Sub GrVwFirmNumber_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles GrVwFirmNumber.FocusedRowChanged
        Try
            If GrVwFirmNumber.RowCount > 0 Then
                FillDisplayGrid(GrVwFirmNumber.GetFocusedRowCellValue(Field.Firm_No.ToString), cTxtTerminalNo.Text)
                If GrVwFirmNumber.GetRowCellValue(GrVwFirmNumber.FocusedRowHandle, Flag.flg.ToString) = 1 Then
                    ' Copies the firm number only when the focused row is ticked, using the row
                    ' handle as the index into mDtNoFirmInfo2.
                    cTxtFirmNumber.Text = mDtNoFirmInfo2.Rows(GrVwFirmNumber.FocusedRowHandle)(FirmInfo.firm_no.ToString).ToString()
                End If
            End If
        Catch ex As Exception : ErrorLog(ex, Me)
        End Try
    End Sub
#End Region

#End Region

#Region "Method"

#Region "GETFIRMNUMBERLISTING"
    ''' <summary>
    ''' Reloads the firm list into a new table and rebinds it, so any ticks in the previous table no
    ''' longer show.
    ''' </summary>
    Private Sub GetFirmNumberListing()

        ' Declaration for variable.
        Dim sqlcondition As String = ""
        Dim sErrorMessage As String = ""

        sqlcondition = SQRQueries.GetSQRSetting.GETFIRMNUMBERLISTING
        'Call select query
        mDtNoFirmInfo2 = DBConnection.Retrieve(sqlcondition, SessionProperties.Username,
                                                SessionProperties.Password, SessionProperties.DBServer()(0), sErrorMessage, Nothing)

        'Bind information on Firm Number Grid
        GrConFirmNumber.DataSource = mDtNoFirmInfo2

    End Sub
#End Region

#Region "Method (GetFirmNumberGrid)"
    ''' <summary>
    ''' Loads the firm list as GetFirmNumberListing does. When lncount is zero or more, it also
    ''' queries the firms linked to row lncount of mDtNoFirmInfo, ticks the matching grid rows and
    ''' shows the first match in the text box; a negative lncount only reloads the list.
    ''' </summary>
    Public Sub GetFirmNumberGrid(lncount As Integer)

        ' Declaration for variable.
        Dim sqlcondition As String = ""
        Dim sErrorMessage As String = ""

        Try

            sqlcondition = SQRQueries.GetSQRSetting.GETFIRMNUMBERLISTING
            'Call select query
            mDtNoFirmInfo2 = DBConnection.Retrieve(sqlcondition, SessionProperties.Username,
                                                    SessionProperties.Password, SessionProperties.DBServer()(0), sErrorMessage, Nothing)

            'Bind information on Firm Number Grid
            GrConFirmNumber.DataSource = mDtNoFirmInfo2

            If lncount >= 0 Then

                'Declaration for variables.
                Dim sqlconditionFirm As String = ""
                Dim sErrorMessageFirm As String = ""

                'Call up the select query
                sqlconditionFirm += SQRQueries.GetSQRSetting.GetFirmNumberListing3
                sqlconditionFirm += SQRQueries.GetSQRSetting.GetFirmNumberListing4
                sqlconditionFirm += SQRQueries.GetSQRSetting.GetFirmNumberListing5
                ' Doubling single quotes keeps the firm number inside a SQL string literal, e.g.
                ' A'B becomes A''B.
                sqlconditionFirm += SQRQueries.GetSQRSetting.GetFirmNumberListing6 & Replace(mDtNoFirmInfo.Rows(lncount)(FirmInfo.firm_no.ToString).ToString, "'", "''") & SQRQueries.GetSQRSetting.GetFirmNumberListing7
                sqlconditionFirm += SQRQueries.GetSQRSetting.GetFirmNumberListing8

                mDtNoFirm = DBConnection.Retrieve(sqlconditionFirm,
                                                    Username,
                                                    Password,
                                                    DBServer()(0), sErrorMessageFirm, Nothing)

                If mDtNoFirm IsNot Nothing Then
                    ' The tick step runs only when the linked-firm query returns a table with at
                    ' least one row.
                    Select Case mDtNoFirm.Rows.Count > 0

                        Case True

                            'Iterate through the rows and change the value of the checkbox to 1
                            For index As Integer = 0 To mDtNoFirm.Rows.Count
                                With RepositoryItemCheckEdit1
                                    ' The editor treats decimal 1 as ticked; 0, grayed and null
                                    ' values all show as an inactive unticked box.
                                    .ValueChecked = 1D
                                    .ValueUnchecked = 0D
                                    .ValueGrayed = 0D
                                    .NullStyle = StyleIndeterminate.Inactive
                                    .NullText = 0D
                                End With

                                ' Rows are matched on the first column of each table; a firm
                                ' listed twice in mDtNoFirm is simply ticked twice.
                                Dim join = From dtable2 As DataRow In mDtNoFirmInfo2.Rows
                                           Join dtable In mDtNoFirm On dtable2(0) Equals dtable(0)
                                           Select dtable2

                                For Each drow As DataRow In join.ToList
                                    drow.Item(Flag.flg.ToString) = 1
                                Next

                                GrConFirmNumber.DataSource = mDtNoFirmInfo2
                                GrVwFirmNumber.Columns(Flag.flg.ToString).ColumnEdit = RepositoryItemCheckEdit1
                            Next

                            ' The text box receives the trimmed firm number of the first linked
                            ' row.
                            cTxtFirmNumber.Text = mDtNoFirm.Rows(0).Item(FirmInfo.firm_no.ToString).ToString.Trim
                    End Select
                End If
            End If

        Catch ex As Exception : ErrorLog(ex, Me)
        End Try

    End Sub
#End Region

#Region "GetProuductCategoryInformation"
    'Populates data in Terminal Parameters screen Sub Category dropdown
    Private Sub GetProuductCategoryInformation()
        ' Builds the product category query from the firm numbers ticked in the grid, reading each
        ' ticked row's number from mDtNoFirmInfo2 at the same index, and binds the result to the
        ' dropdown.
        Try
            With LeProductCategory
                'Declaration of variables
                Dim FirmNumbers As String = ""
                Dim FirmCount As Integer = 0

                'Collects the firm numbers that are ticked in the grid
                For lnRows As Integer = 0 To GrVwFirmNumber.RowCount - 1
                    If GrVwFirmNumber.GetRowCellValue(lnRows, Flag.flg.ToString) = 1 Then
                        FirmCount += 1
                        FirmNumbers = FirmNumbers & Replace(mDtNoFirmInfo2.Rows(lnRows)(Field.Firm_No.ToString).ToString, "'", "''") & ""
                    End If
                Next

                Dim MDTProductCategory As New DataTable
                Dim SqlCondition As String = ""
                Dim ErrorMessage As String = ""

                'Data must be taken via SQL script from DB_PRODUCT_CATEGORY table
                SqlCondition += SQRQueries.GetSQRSetting.GetProductCategory
                ' With no firm ticked, FirmNumbers is empty, so Substring(0, -1) throws; the Catch
                ' logs it and the dropdown keeps its old data.
                If FirmCount > 1 Then
                    SqlCondition += String.Format("", Replace(FirmNumbers, "", ""))
                Else
                    SqlCondition += String.Format(FirmNumbers.Substring(0, FirmNumbers.Length - 1))
                End If

                'DO NOT populate datasource with multiline SQL script
                MDTProductCategory = DBConnection.Retrieve(SqlCondition, Username, Password, DBServer()(0), ErrorMessage, Nothing)

                'Checks if dataset has rows retrieved from database. If row count is > 0
                'this means that the data retrieval from table DB_PRODUCT_CATEGORY was successful
                If MDTProductCategory.Rows.Count > 0 Then
                    ' The list is rebound only when rows come back; an empty result leaves the
                    ' previous source in place.
                    .Properties.DataSource = MDTProductCategory
                    .Properties.DisplayMember = ProductCategoryInfo.table_desc.ToString
                    .Properties.ValueMember = ProductCategoryInfo.table_desc.ToString
                    ' table_desc serves as both display and value, so the edit value is the
                    ' description text.
                    .SelectedText = CStr(1)
                End If
            End With
        Catch ex As Exception : ErrorLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "GETDBEXCHANGEINFO"

    ''' <summary>
    ''' Loads the exchange list and binds it with tree_desc as both display and value. An empty
    ''' result leaves the old list in place, and a missing table raises an error that is logged.
    ''' </summary>
    Private Sub GetDBExchangeInfo()

        'Declaration of variables
        Dim SqlCondition As String = ""
        Dim ErrorMessage As String = ""
        Dim MDTExchange As New DataTable

        Try

            'Call up the select query
            SqlCondition += SQRQueries.GetSQRSetting.GETDBEXCHANGEINFO

            MDTExchange = DBConnection.Retrieve(SqlCondition, Username, Password, DBServer()(0), ErrorMessage, Nothing)

            With LeExchange
                'Selects all values from DB_EXCHANGE_INFO
                If MDTExchange.Rows.Count > 0 Then
                    .Properties.DataSource = MDTExchange
                    .Properties.DisplayMember = DbExchangeInfo.tree_desc.ToString
                    .Properties.ValueMember = DbExchangeInfo.tree_desc.ToString
                End If
            End With

        Catch ex As Exception : ErrorLog(ex, Me)

        End Try

    End Sub

#End Region


#End Region

#Region "Sub"
#Region "GridViewFirm Number"
    ''' <summary>
    ''' Queries the details of one firm number, with quotes doubled, and binds them to the firm
    ''' grid. Handlers that index mDtNoFirmInfo2 by row handle keep reading that table, not the one
    ''' bound here.
    ''' </summary>
    Private Sub InintializedFirmNumber(sFirmNumber As String)
        Try
            'Declaration of variable
            Dim SqlCondition As String = ""
            Dim ErrorMessage As String = ""

            SqlCondition += ""
            SqlCondition += SQRQueries.GetSQRSetting.GetFirmNumberListing4
            SqlCondition += SQRQueries.GetSQRSetting.GetFirmNumberListing5
            SqlCondition += SQRQueries.GetSQRSetting.GetFirmNumberListing6 & Replace(sFirmNumber, "'", "''") & SQRQueries.GetSQRSetting.GetFirmNumberListing7
            SqlCondition += SQRQueries.GetSQRSetting.GetFirmNumberListing8

            mDtFirmNumber = DBConnection.Retrieve(SqlCondition, Username, Password, DBServer()(0), ErrorMessage, Nothing)

            'Bind information on Firm Number Grid
            GrConFirmNumber.DataSource = mDtFirmNumber

            ' The string "293" is converted implicitly to the Integer column width.
            GrVwFirmNumber.Columns(FirmInfo.firm_no.ToString).Width = "293"
        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub
#End Region

#Region "Fill Display Navigator"
    ''' <summary>
    ''' Fills mDtNoFirmInfo, which is shown in the navigator and later indexed by GetFirmNumberGrid,
    ''' so this must run before that method is called with a non-negative count.
    ''' </summary>
    Private Sub FillDisplayNavigator()
        Try
            'Declaration of variable
            Dim SqlCondition As String = ""
            Dim ErrorMessage As String = ""

            SqlCondition += ""
            mDtNoFirmInfo = DBConnection.Retrieve(SqlCondition, Username, Password, DBServer()(0), ErrorMessage, Nothing)

            'Bind information on the display navigator
            dnFillDisplay.DataSource = mDtNoFirmInfo
        Catch ex As Exception : ErrorLog(ex, Me)
        End Try
    End Sub
#End Region

#End Region

End Class
