' Fills the form's five detail grids and its product list with rows read through LD_DataTable from
' tables reached over the cmldlink database link. SetRepoGridLookupEdit loads one grid with every
' master code and blank selection columns. FillGridDetails loads all five grids with the rows
' stored for one product code. FillDNFillDisplay loads the code and name list. All three reuse the
' form-level lcSql buffer. SetRepoGridLookupEdit and FillGridDetails both give the shared check
' editor its "1"/"0" values before binding it to the string flag columns. Option Compare Text
' makes the Select Case on the grid name ignore case.
Option Compare Text
Imports DevExpress.XtraEditors.Repository
Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "RepoUsingVariable"

    ''' <summary>
    ''' Picks one grid by name, such as "ProductSms" or "productsms", and binds every row of its
    ''' master table as a new, unselected entry. A name that matches no case binds nothing, but
    ''' loDatatable is still cleared.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String)

        Try
            ' lcSql is built with +=, so it must be emptied first or the previous query text would
            ' be prefixed to this one.
            loDatatable = Nothing
            lcSql = ""
            ' The flag columns are strings, so a cell holding "1" shows ticked and unticking it
            ' writes "0" back. Setting these values before the columns are bound keeps the first
            ' paint correct.
            loRepositoryItemCheckEditchargeselect.ValueChecked = "1"
            loRepositoryItemCheckEditchargeselect.ValueUnchecked = "0"
            ' Restricts typed charge amounts to numbers in every grid that uses this editor.
            loRepolemfProductTextedit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
            Select Case Repositoryname
                Case "ProductTradeplatform"

                        ' The quoted aliases keep the names uppercase, so they match the
                        ' Columns("NSELECT") lookups below. The constant '0', '' and 0 give each
                        ' code an unticked, blank-account, zero-amount starting row.
                        lcSql += "select CPLATFORMCODE , '0' as ""NSELECT"" ,'' as ""CACCOUNTTYPE"" , 0 as ""NCHARGEAMOUNT"" from tblplatform@CMLDLINK "
                        ' lcResult is passed along with the query. Whatever LD_DataTable returns,
                        ' even Nothing, is bound directly to the grid.
                        loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)

                        grConTradeplatform.DataSource = loDatatable
                        grvwTradePlatform.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect
                        grvwTradePlatform.Columns("NCHARGEAMOUNT").ColumnEdit = loRepolemfProductTextedit

                Case "ProductDpscheme"

                        lcSql += "select CDPSCHEME ,'0' as ""NSELECT"",'' as ""CACCOUNTTYPE"" ,0 as ""NCHARGEAMOUNT"" from tbldpscheme@CMLDLINK "
                        loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                        grConDpScheme.DataSource = loDatatable
                        grvwDpscheme.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect
                        grvwDpscheme.Columns("NCHARGEAMOUNT").ColumnEdit = loRepolemfProductTextedit
                Case "Productchargecode"

                        ' Charges also get an NINCLUSIVE flag, which starts at '0' and shares the
                        ' same "1"/"0" check editor as NSELECT.
                        lcSql += "select CCHARGESCODE , CCHARGESDESCRIPTION, '0' as ""NSELECT"",'' as ""CACCOUNTTYPE"", '0' as ""NINCLUSIVE"",0 as ""NCHARGEAMOUNT""  from tblchargesplan@CMLDLINK "
                        loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                        grConCharge.DataSource = loDatatable
                        grvwCharge.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect
                        grvwCharge.Columns("NINCLUSIVE").ColumnEdit = loRepositoryItemCheckEditchargeselect
                        grvwCharge.Columns("NCHARGEAMOUNT").ColumnEdit = loRepolemfProductTextedit
                Case "ProductEmail"

                        ' The email and SMS grids both read tblemailsmsplan, so they start with
                        ' the same list of schemes and durations.
                        lcSql += "select CEMAILSMSSCHEME ,NDURATION ,'0' as ""NSELECT"" , '0' as ""NINCLUSIVE"",0 as ""NCHARGEAMOUNT"" from tblemailsmsplan@CMLDLINK "
                    loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                        grConEmail.DataSource = loDatatable
                        grvwEmail.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect
                        grvwEmail.Columns("NINCLUSIVE").ColumnEdit = loRepositoryItemCheckEditchargeselect
                        grvwEmail.Columns("NCHARGEAMOUNT").ColumnEdit = loRepolemfProductTextedit
                Case "ProductSms"

                        lcSql += "select CEMAILSMSSCHEME ,NDURATION,'0' as ""NSELECT"" , '0' as ""NINCLUSIVE"",0 as ""NCHARGEAMOUNT"" from tblemailsmsplan@CMLDLINK "
                    loDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
                        grConSMS.DataSource = loDatatable
                        grvwSms.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect
                        grvwSms.Columns("NINCLUSIVE").ColumnEdit = loRepositoryItemCheckEditchargeselect
                        grvwSms.Columns("NCHARGEAMOUNT").ColumnEdit = loRepolemfProductTextedit

            End Select
        Catch ex As Exception
            ' Any failure, such as a query error or a missing grid column, goes to CatchOperations
            ' with this form, and the remaining steps are skipped.
            Call CatchOperations(ex, Me)
        End Try
    End Sub


#End Region

#Region "DeclarationForEachCase"
    ''' <summary>
    ''' Replaces the contents of all five grids with the rows saved for lcProductcode. The grids are
    ''' filled in a fixed order, and an exception partway leaves the earlier grids rebound and the
    ''' later ones unchanged.
    ''' </summary>
    Private Sub FillGridDetails(ByVal lcProductcode As String)

        Try
            loRepositoryItemCheckEditchargeselect.ValueChecked = "1"
            loRepositoryItemCheckEditchargeselect.ValueUnchecked = "0"
            'For Fill Dp Scheme
            fillDatatable = Nothing
            lcSql = ""
            ' to_char turns the numeric flag into text so it matches the check editor's string
            ' values "1" and "0".
            lcSql += " select to_char(tblproductdp.nselect) as nselect,tblproductdp.caccounttype, "
            lcSql += " tblproductdp.cdpscheme, tblproductdp.nchargeamount "
            lcSql += " from tblproductdp@cmldlink tblproductdp "
            ' Doubling single quotes keeps a code such as O'NEIL inside the literal as 'O''NEIL'.
            ' A code with no saved rows gives an empty grid.
            lcSql += " where tblproductdp.cproductcode = '" & Replace(lcProductcode, "'", "''") & "' "

            fillDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            ' Binding DefaultView rather than the table lets the grid sort and filter through the
            ' view.
            grConDpScheme.DataSource = fillDatatable.DefaultView
            grvwDpscheme.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect

            'For Fill Platform Details
            fillDatatable = Nothing
            lcSql = ""
            lcSql += " select to_char(tblproductplatform.nselect) as nselect , tblproductplatform.caccounttype ,  "
            lcSql += " tblproductplatform.cplatformcode , tblproductplatform.nchargeamount "
            lcSql += " from tblproductplatform@cmldlink tblproductplatform "
            lcSql += " where tblproductplatform.cproductcode = '" & Replace(lcProductcode, "'", "''") & "' "

            fillDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            grConTradeplatform.DataSource = fillDatatable.DefaultView
            grvwTradePlatform.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect

            'For FillCharge
            fillDatatable = Nothing
            lcSql = ""
            ' Both flag columns are converted with to_char, so NSELECT and NINCLUSIVE can each use
            ' the string check editor.
            lcSql += " select to_char(tblproductcharge.nselect) as nselect , tblproductcharge.caccounttype , tblproductcharge.cchargescode ,  "
            lcSql += " tblproductcharge.cchargesdescription , tblproductcharge.nchargeamount ,to_char(tblproductcharge.ninclusive) as ninclusive "
            lcSql += " from tblproductcharge@cmldlink tblproductcharge "
            lcSql += " where tblproductcharge.cproductcode = '" & Replace(lcProductcode, "'", "''") & "' "

            fillDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            grConCharge.DataSource = fillDatatable.DefaultView
            grvwCharge.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect
            grvwCharge.Columns("NINCLUSIVE").ColumnEdit = loRepositoryItemCheckEditchargeselect

            'For Fill Email
            fillDatatable = Nothing
            lcSql = ""
            ' Email rows keep their duration and amount as stored, and only the two flags are
            ' converted to text.
            lcSql += " select to_char(tblproductemail.nselect) as nselect  , tblproductemail.cemailsmsscheme , tblproductemail.nduration, "
            lcSql += " tblproductemail.nchargeamount , to_char(tblproductemail.ninclusive) as ninclusive "
            lcSql += " from tblproductemail@cmldlink tblproductemail "
            lcSql += " where tblproductemail.cproductcode = '" & Replace(lcProductcode, "'", "''") & "' "

            fillDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            grConEmail.DataSource = fillDatatable.DefaultView
            grvwEmail.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect
            grvwEmail.Columns("NINCLUSIVE").ColumnEdit = loRepositoryItemCheckEditchargeselect

            'For Fill Sms
            fillDatatable = Nothing
            lcSql = ""
            lcSql += " select to_char(tblproductsms.nselect) as nselect , tblproductsms.cemailsmsscheme , tblproductsms.nduration , "
            lcSql += " tblproductsms.nchargeamount , to_char(tblproductsms.ninclusive) as ninclusive "
            lcSql += " from tblproductsms@cmldlink tblproductsms "
            lcSql += " where tblproductsms.cproductcode = '" & Replace(lcProductcode, "'", "''") & "' "

            fillDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            grConSMS.DataSource = fillDatatable.DefaultView
            grvwSms.Columns("NSELECT").ColumnEdit = loRepositoryItemCheckEditchargeselect
            grvwSms.Columns("NINCLUSIVE").ColumnEdit = loRepositoryItemCheckEditchargeselect

        Catch ex As Exception
            ' The same handler as in SetRepoGridLookupEdit. Grids already rebound before the
            ' failure keep their new data.
            Call CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Loads every product code and name into moDatatable for dnFillDisplay.
    ''' </summary>
    Private Sub FillDNFillDisplay()
        Try
            lcSql = ""
            ' Ordering by Cproductcode gives the display a stable, code-sorted sequence.
            lcSql += " select Cproductcode , Cproductname from tblProductscheme@cmldlink  tblProductscheme Order by tblProductscheme.Cproductcode "

            moDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            ' moDatatable stays assigned after binding, so the same table object is what
            ' dnFillDisplay shows.
            dnFillDisplay.DataSource = moDatatable

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

#Region "DeclarationForfrmEvents"

#End Region


End Class
