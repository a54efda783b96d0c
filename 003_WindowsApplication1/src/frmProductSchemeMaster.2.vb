' Loads product scheme data from the database into the form's five editable grids and one display
' control, and fits shared repository editors to their columns. Each method asks
' objclsldmaster.getLDProductSchemeMaster for query text in a numbered mode, fills a DataTable
' through clslddbinteraction.LdFillDataTableBySelect and binds the result. Mode 1 loads one grid
' chosen by key, mode 2 reloads all five grids for a product code, and mode 3 fills dnFillDisplay.
' All methods share StrSelectquery and the two repository items, which must already exist, because
' the code only sets their properties. With Option Compare Text, string comparisons here ignore
' case, including the Select Case on grid keys.
Option Compare Text

#Region "Imports"
Imports DevExpress.XtraEditors.Repository
#End Region
Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' A single numeric text editor instance, attached to the Value column of several grids, so a
    ''' change to its settings affects every grid using it.
    ''' </summary>
    Private ds_repositoryProductMaster As RepositoryItemTextEdit
    ''' <summary>
    ''' A single check editor instance, attached to StExclude and ProductMaster columns across
    ''' grids.
    ''' </summary>
    Private chkProductMaster As RepositoryItemCheckEdit
    ''' <summary>
    ''' Holds the table last loaded by SetRepoGridLookupEdit; only the grid bound most recently
    ''' keeps using it.
    ''' </summary>
    Dim GdtRepositoryTable As DataTable
    ''' <summary>
    ''' Query text shared by all three methods; each load overwrites or rebuilds it before use.
    ''' </summary>
    Dim StrSelectquery As String
    ''' <summary>
    ''' Passed to every fill call; nothing in these methods assigns it.
    ''' </summary>
    Dim StrDemoGridname As String
    Dim gDtProductScheme As DataTable
    ''' <summary>
    ''' Reused for all five loads in fillSelectedProductdetails, so after a run it refers to the
    ''' last table loaded.
    ''' </summary>
    Dim gdtShowinDatagrid As DataTable
    Dim objclsldmaster As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' Repositoryname is ByRef but never assigned, so the caller's variable is left unchanged. A
    ''' key matching no case loads and binds nothing and applies only the editor settings.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String)
        Try

            GdtRepositoryTable = Nothing
            ' Each case appends with &=, so without this reset a second call would run the
            ' previous query text with the new text joined to it.
            StrSelectquery = ""

            ' The check editor stores the ACTIVE and INACTIVE constants rather than booleans, so a
            ' cell shows checked only when its value matches ACTIVE.
            chkProductMaster.ValueChecked = Common.Ccommon.ACTIVE
            chkProductMaster.ValueUnchecked = Common.Ccommon.INACTIVE

            ' Value cells accept numeric input only.
            ds_repositoryProductMaster.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

            ' Each case passes its own key as the third argument of a mode-1 request and binds the
            ' result to the matching grid.
            Select Case Repositoryname
                Case "UcProductGrid"
                    StrSelectquery &= objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 1, "UcProductGrid", "", Common.Ccommon.FormCommandTimeOut)
                    GdtRepositoryTable = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

                    ' Binds the DataTable itself, whereas fillSelectedProductdetails binds each
                    ' table's DefaultView.
                    grConTradeplatform.DataSource = GdtRepositoryTable
                    ' These lookups by field name rely on the mode-1 result for this grid
                    ' containing StExclude and Value.
                    grvwTradePlatform.Columns("StExclude").ColumnEdit = chkProductMaster
                    grvwTradePlatform.Columns("Value").ColumnEdit = ds_repositoryProductMaster


                Case "UcProductDpGrid"
                    StrSelectquery &= objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 1, "UcProductDpGrid", "", Common.Ccommon.FormCommandTimeOut)
                    GdtRepositoryTable = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

                    grConDpScheme.DataSource = GdtRepositoryTable
                    grvwDpscheme.Columns("StExclude").ColumnEdit = chkProductMaster
                    grvwDpscheme.Columns("Value").ColumnEdit = ds_repositoryProductMaster

                Case "UcProductchargeGrid"
                    StrSelectquery &= objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 1, "UcProductchargeGrid", "", Common.Ccommon.FormCommandTimeOut)
                    GdtRepositoryTable = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

                    grConCharge.DataSource = GdtRepositoryTable
                    grvwCharge.Columns("StExclude").ColumnEdit = chkProductMaster
                    ' Only the charge, email and SMS grids also show ProductMaster as a check box.
                    grvwCharge.Columns("ProductMaster").ColumnEdit = chkProductMaster
                    grvwCharge.Columns("Value").ColumnEdit = ds_repositoryProductMaster

                Case "UcemailmasterGrid"
                    StrSelectquery &= objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 1, "UcemailmasterGrid", "", Common.Ccommon.FormCommandTimeOut)
                    GdtRepositoryTable = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

                    grConEmail.DataSource = GdtRepositoryTable
                    grvwEmail.Columns("StExclude").ColumnEdit = chkProductMaster
                    grvwEmail.Columns("ProductMaster").ColumnEdit = chkProductMaster
                    grvwEmail.Columns("Value").ColumnEdit = ds_repositoryProductMaster

                Case "UcsmsmasterGrid"
                    StrSelectquery &= objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 1, "UcsmsmasterGrid", "", Common.Ccommon.FormCommandTimeOut)
                    GdtRepositoryTable = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

                    grConSMS.DataSource = GdtRepositoryTable
                    grvwSms.Columns("StExclude").ColumnEdit = chkProductMaster
                    grvwSms.Columns("ProductMaster").ColumnEdit = chkProductMaster
                    grvwSms.Columns("Value").ColumnEdit = ds_repositoryProductMaster

            End Select

        Catch ex As Exception
            ' Every failure is reported here and the method returns normally, so the caller cannot
            ' tell whether the grid was loaded.
            Common.Ccommon.ClsErrorHanding(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs five mode-2 loads for C_Productcode, each with its own category constant, in this
    ''' order: ACTIVE to the Dp grid, Recursion to trade platform, Bank to charge, Region to email
    ''' and Branch to SMS. If one load fails, the catch skips the remaining loads and leaves those
    ''' grids as they were. Value columns get no numeric editor here.
    ''' </summary>
    Private Sub fillSelectedProductdetails(ByVal C_Productcode As String)

        Try

            ' Repeated so the check values are correct even when this method runs before
            ' SetRepoGridLookupEdit.
            chkProductMaster.ValueChecked = Common.Ccommon.ACTIVE
            chkProductMaster.ValueUnchecked = Common.Ccommon.INACTIVE

            gdtShowinDatagrid = Nothing
            StrSelectquery = objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 2, Common.Ccommon.ACTIVE, C_Productcode, Common.Ccommon.FormCommandTimeOut)
            gdtShowinDatagrid = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

            ' Each grid keeps a reference to its own table's view, so later reassignment of
            ' gdtShowinDatagrid does not change this grid.
            grConDpScheme.DataSource = gdtShowinDatagrid.DefaultView

            grvwDpscheme.Columns("StExclude").ColumnEdit = chkProductMaster

            gdtShowinDatagrid = Nothing
            StrSelectquery = objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 2, Common.Ccommon.Recursion, C_Productcode, Common.Ccommon.FormCommandTimeOut)
            gdtShowinDatagrid = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

            grConTradeplatform.DataSource = gdtShowinDatagrid.DefaultView

            grvwTradePlatform.Columns("StExclude").ColumnEdit = chkProductMaster

            gdtShowinDatagrid = Nothing
            StrSelectquery = objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 2, Common.Ccommon.Bank, C_Productcode, Common.Ccommon.FormCommandTimeOut)
            gdtShowinDatagrid = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

            grConCharge.DataSource = gdtShowinDatagrid.DefaultView

            grvwCharge.Columns("StExclude").ColumnEdit = chkProductMaster
            grvwCharge.Columns("ProductMaster").ColumnEdit = chkProductMaster

            gdtShowinDatagrid = Nothing
            StrSelectquery = objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 2, Common.Ccommon.Region, C_Productcode, Common.Ccommon.FormCommandTimeOut)
            gdtShowinDatagrid = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

            grConEmail.DataSource = gdtShowinDatagrid.DefaultView

            grvwEmail.Columns("StExclude").ColumnEdit = chkProductMaster
            grvwEmail.Columns("ProductMaster").ColumnEdit = chkProductMaster

            gdtShowinDatagrid = Nothing
            StrSelectquery = objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 2, Common.Ccommon.Branch, C_Productcode, Common.Ccommon.FormCommandTimeOut)
            gdtShowinDatagrid = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Nothing)

            grConSMS.DataSource = gdtShowinDatagrid.DefaultView

            grvwSms.Columns("StExclude").ColumnEdit = chkProductMaster
            grvwSms.Columns("ProductMaster").ColumnEdit = chkProductMaster

        Catch ex As Exception
            Common.Ccommon.ClsErrorHanding(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Mode 3 needs no grid key or product code, so both string arguments are empty.
    ''' </summary>
    Private Sub FillDisplayGrid()

        Try

            StrSelectquery = objclsldmaster.getLDProductSchemeMaster(Common.Ccommon.FormCompanyCode, 3, "", "", Common.Ccommon.FormCommandTimeOut)
            gDtProductScheme = clslddbinteraction.LdFillDataTableBySelect(StrSelectquery, Common.Ccommon.FormConnectionString, Common.Ccommon.FormExcTable, Common.Ccommon.Cls2str(0), StrDemoGridname, Common.Ccommon.FormCommandTimeOut)

            ' Replaces the whole data source on each call rather than merging rows, so a reload
            ' shows only the latest query result.
            dnFillDisplay.DataSource = gDtProductScheme

        Catch ex As Exception
            Common.Ccommon.ClsErrorHanding(ex, Me)
        End Try
    End Sub

End Class
