' Supports a multi-firm details user control by loading its bank, product and effective-date
' lookups and a grid from SQL run through dbclass.Getdata, and by keeping one grid flag column in
' step with another. Each lookup's HandleCreated handler builds its SQL text, picks the bank firm
' code when it is set and the company code otherwise, encrypts the text when mOnBehalfOf is 1, and
' binds the result's DefaultView. The bank-name lookup's GotFocus handler clears that lookup and
' reruns its HandleCreated handler, so its list is reloaded on each focus. Option Compare Text
' makes every string comparison here, such as the checks against "", case-insensitive.
Option Compare Text

Imports System.Data
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Binds the rows from Getdata to dbgrid and applies the shared grid features. When
    ''' validateExisting is True and IsFirmPresent returns True, nothing is fetched. When the result
    ''' is Nothing or has no rows, the grid keeps its previous data source.
    ''' </summary>
    Private Sub GridLookUpEdit(ByVal FirmCode As String, ByRef SqlTxt As String, ByVal dbgrid As DevExpress.XtraGrid.GridControl, ByVal namelookup As String, _
                               Optional ByVal append As Boolean = False, Optional ByVal validateExisting As Boolean = False, Optional ByVal filtertypeid As String = Nothing, Optional ByVal whereclause As String = Nothing)

        If validateExisting = True Then
            If BackOfficeFormMaster.mobjFirmMaster.IsFirmPresent(dbgrid, namelookup, filtertypeid) = True Then
                Exit Sub
            End If
        End If

        Dim dtpaging As DataTable
        dtpaging = dbclass.Getdata(FirmCode, msession, moffsetty, mschema(0), SqlTxt, whereclause)
        If (Not dtpaging Is Nothing AndAlso dtpaging.Rows.Count > 0) Then
            If append = True Then
                ' With append set, MergeData gets the grid and the new table before the grid is
                ' rebound to that table's view.
                BackOfficeFormMaster.mobjFirmMaster.MergeData(dbgrid, dtpaging)
            End If
            dbgrid.DataSource = dtpaging.DefaultView
            BackOfficeFormMaster.mobjFirmMaster.SetCLmastGridFeatures(dbgrid.DefaultView)
            Dim view As GridView = TryCast(dbgrid.MainView, GridView)
            ' When the result has the lcAccountNo column, that column is moved to the first
            ' visible position.
            If dtpaging.Columns.Contains(lcAccountNo) Then
                view.Columns.Item(lcAccountNo).VisibleIndex = 0
            End If
        End If

    End Sub
    Private Sub leMFbankname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles leMFbankname.GotFocus
        Try
            ' Clearing the data source first means the HandleCreated handler always rebuilds and
            ' requeries the list.
            leMFbankname.Properties.DataSource = Nothing
            leMFbankname_HandleCreated(sender, e)
            BackOfficeFormMaster.mobjFirmMaster.SetRepoGridLookupEdit("CLBANKMASFBS", BackOfficeFormMaster.mobjFirmMaster.mcbankfirmcode, "N", "")
        Catch ex As Exception
            ' Errors are only logged, so a failed reload does not stop the focus change.
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub
    Private Sub leMFbankname_HandleCreated(sender As Object, e As EventArgs) Handles leMFbankname.HandleCreated
        Dim SqlTxt As String = ""
        Dim whereclause As String = ""
        ' Because the source is cleared here, the Nothing check below always passes, so each call
        ' requeries.
        leMFbankname.Properties.DataSource = Nothing
        Try
            With leMFbankname
                If .Properties.DataSource Is Nothing Then
                    SqlTxt = ""
                    SqlTxt &= "SELECT BANK_NAME,product "
                    ' The entity subquery uses the bank firm code when it is non-empty and the
                    ' company code otherwise. Single quotes are doubled, so a code A'B is sent as
                    ' 'A''B'.
                    If BackOfficeFormMaster.mobjFirmMaster.mcbankfirmcode <> "" Then
                        SqlTxt = SqlTxt & ",(SELECT description  FROM clfirmmast WHERE firm_no ='" & Replace(BackOfficeFormMaster.mobjFirmMaster.mcbankfirmcode, "'", "''") & "' ) entity "
                    Else
                        SqlTxt = SqlTxt & ",(SELECT description  FROM clfirmmast WHERE firm_no ='" & Replace(BackOfficeFormMaster.mobjFirmMaster.mccompanycode, "'", "''") & "' ) entity "
                    End If

                    SqlTxt &= "FROM BANKMASTFBS "

                    ' When mOnBehalfOf is 1, a Rnd value is appended after " and ", the plain text
                    ' is logged, and the text is encrypted before Getdata. The same mOnBehalfOf
                    ' value is then passed to Getdata.
                    If mOnBehalfOf = 1 Then
                        mPasswordRandom = Rnd()
                        SqlTxt = SqlTxt & "  and " & mPasswordRandom
                        Logger.WriteLog(LogCategory.CRY_SET_DEC, "SQL : " & SqlTxt)
                        SqlTxt = CommonCryptoEngine.EncryptSql(SqlTxt, "LogIn")
                    End If
                    .Properties.DataSource = dbclass.Getdata(SqlTxt, msession, moffsetty, mschema(0), whereclause, mOnBehalfOf).DefaultView

                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Columns are added only on the first load, so the reloads triggered from
                    ' GotFocus do not duplicate them. The Entity caption is bound to the
                    ' lcAccountNo field.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("BANK_NAME", 30, "Bank Name"))
                        Dim columid As Integer = .Properties.Columns.Add(New LookUpColumnInfo("product", 10, "Product Type"))
                        .Properties.Columns.Add(New LookUpColumnInfo(lcAccountNo, 20, "Entity"))
                    End If
                    .Properties.DisplayMember = "BANK_NAME"
                    ' The list shows the bank name, but the selected value is the product.
                    .Properties.ValueMember = "product"

                End If
            End With
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try

    End Sub
    Private Sub leMFbankproduct_HandleCreated(sender As Object, e As EventArgs) Handles leMFbankproduct.HandleCreated
        Dim SqlTxt As String = ""
        Dim whereclause As String = ""
        Try
            With leMFbankproduct
                ' Unlike the bank-name lookup, this one queries only while it has no data source,
                ' so it loads once per handle.
                If .Properties.DataSource Is Nothing Then
                    SqlTxt &= "SELECT * "
                    SqlTxt &= " FROM MFPRODUCTS "
                    If BackOfficeFormMaster.mobjFirmMaster.mcbankfirmcode <> "" Then
                        ' This uses the same entity choice and quote doubling as the bank-name
                        ' subquery. Only rows whose reference type is FUND_RECONCILIATION are
                        ' kept.
                        SqlTxt = SqlTxt & "WHERE ENTITY='" & Replace(BackOfficeFormMaster.mobjFirmMaster.mcbankfirmcode, "'", "''") & "' "
                    Else
                        SqlTxt = SqlTxt & "WHERE ENTITY='" & Replace(BackOfficeFormMaster.mobjFirmMaster.mccompanycode, "'", "''") & "' "
                    End If
                    SqlTxt &= "AND PRODUCT_REFERENCE_TYPE ='FUND_RECONCILIATION' "
                    If .Properties.Columns.Count = 0 Then
                        Dim namecolumn As Integer = .Properties.Columns.Add(New LookUpColumnInfo("PRODUCT_NAME", 20, "Product Name"))
                        Dim codecolumn As Integer = .Properties.Columns.Add(New LookUpColumnInfo("PRODUCT_SHORT_CODE", 10, "Short Code"))
                    End If
                    If mOnBehalfOf = 1 Then
                        mPasswordRandom = Rnd()
                        SqlTxt = SqlTxt & "  and " & mPasswordRandom
                        Logger.WriteLog(LogCategory.CRY_SET_DEC, "SQL : " & SqlTxt)
                        SqlTxt = CommonCryptoEngine.EncryptSql(SqlTxt, "LogIn")
                    End If
                    .Properties.DataSource = dbclass.Getdata(SqlTxt, msession, moffsetty, mschema(0), whereclause, mOnBehalfOf).DefaultView

                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.DisplayMember = "PRODUCT_NAME"
                    .Properties.ValueMember = "PRODUCT_SHORT_CODE"
                    ' The short code stays the value member while its column is hidden, so users
                    ' see only product names.
                    .Properties.Columns(("PRODUCT_SHORT_CODE")).Visible = False
                End If
            End With
            ' Focus moves to btnMFnewbank after every handle creation, even when no query ran, and
            ' before any error is logged.
            btnMFnewbank.Focus()
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub
    Private Sub leMFbankpoa_HandleCreated(sender As Object, e As EventArgs) Handles leMFbankpoa.HandleCreated
        Dim SqlTxt As String = ""
        Dim whereclause As String = ""
        Try
            With leMFbankpoa
                If .Properties.DataSource Is Nothing Then
                    ' The date is formatted as dd-MON-yyyy text, so both the display and the value
                    ' below are strings rather than dates.
                    SqlTxt &= "select to_char(FOLIO_EFF_START_DATE,'dd-MON-yyyy') effective_date"
                    If mOnBehalfOf = 1 Then
                        mPasswordRandom = Rnd()
                        SqlTxt = SqlTxt & "  and " & mPasswordRandom
                        Logger.WriteLog(LogCategory.CRY_SET_DEC, "SQL : " & SqlTxt)
                        SqlTxt = CommonCryptoEngine.EncryptSql(SqlTxt, "LogIn")
                    End If
                    .Properties.DataSource = dbclass.Getdata(SqlTxt, msession, moffsetty, mschema(0), whereclause, mOnBehalfOf).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("effective_date", 8, "Effective Date"))
                    .Properties.DisplayMember = "effective_date"
                    .Properties.ValueMember = "effective_date"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The handler does nothing when no client is selected, when the view has no data source or
    ''' when it has no rows.
    ''' </summary>
    Private Sub grVwMFDpDetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwMFDpDetails.CellValueChanged
        Try
            If BackOfficeFormMaster.mobjFirmMaster.mcselectedclient = "" Then Exit Sub
            If grVwMFDpDetails.DataSource Is Nothing Then Exit Sub
            If grVwMFDpDetails.RowCount = 0 Then Exit Sub
            If e.Column.FieldName = "demat_active_flg" Then
                ' A flag of 1 sets the indicator to "Y". Any other value, including 0 or Nothing,
                ' sets it to "N". Writing demat_active_ind raises this event again, but with a
                ' different field name, so it does not loop.
                If e.Value = 1 Then
                    grVwMFDpDetails.SetRowCellValue(e.RowHandle, "demat_active_ind", "Y")
                Else
                    grVwMFDpDetails.SetRowCellValue(e.RowHandle, "demat_active_ind", "N")
                End If
            End If
        Catch ex As Exception
            ' Errors are logged and not rethrown, so the edit itself still stands.
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub

End Class
