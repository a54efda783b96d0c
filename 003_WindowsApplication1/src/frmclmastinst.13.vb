' Builds the in-cell editors for this form's detail grids and fills the country lookup. When
' SetRepoGridLookupEdit is asked for sales-person data, it loads the sub-broker, jobber and
' main-broker code lists for the firm chosen in leldfirmname and binds each to column 2 of its own
' grid. When asked for the client category, it fills a fixed list of categories instead. The
' repository-item fields declared here are shared state and must exist before the method runs.
' geneditcont switches all six grids between editable and read-only, and the country lookup loads
' its list the first time its handle is created. Option Compare Text makes string tests, such as
' the Select Case on Repositoryname and the _Oracle check, ignore case.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR
Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Status editor placed in column 1 of the product grid; it is configured on every call to
    ''' SetRepoGridLookupEdit, whatever case is chosen.
    ''' </summary>
    Private rpstatus As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    ''' <summary>
    ''' The sub-broker, jobber and main-broker lookups receive a fresh DataView on each sales-person
    ''' load, so the previous list is replaced rather than merged.
    ''' </summary>
    Private repoSubBroker As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repoJobber As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repoMainBroker As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Category editor for column 2 of the product grid; its item list is cleared and rebuilt on
    ''' each client-category call.
    ''' </summary>
    Private repoccatcategory As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Supplies the country lookup query; it must be assigned before leGencorrecountry's handle is
    ''' created.
    ''' </summary>
    Private cbolookup As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' Repositoryname selects the case, and lcfirmcode and lccalledfromMultifirm are not read. Any
    ''' name matching neither case leaves everything except rpstatus untouched.
    ''' </summary>
    Public Sub SetRepoGridLookupEdit(ByRef Repositoryname As String, ByRef lcfirmcode As String, ByRef lccalledfromMultifirm As String)
        Dim lctblsegLookupedit As DataTable
        Dim lcsql As String = ""
        Dim lcerrormessage As String = ""
        Dim lcRetVal As String = ""
        Dim N As Integer = 0
        ' These two lines sit outside the Try, so if rpstatus is Nothing the exception reaches the
        ' caller instead of gpShowError.
        Me.rpstatus.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.rpstatus.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

        Dim rpGridLookEditSubBroker As New RepositoryItemGridLookUpEdit
        Dim rpGridLookEditJobber As New RepositoryItemGridLookUpEdit
        Dim rpGridLookEditMainBroker As New RepositoryItemGridLookUpEdit
        Try
            Select Case Repositoryname
                Case StringReturn.SalesPerson
                    '''''''''''''''''''''''''' SALES PERSON INFORMATION ''''''''''''''''''''''''''''''''''''
                    lctblsegLookupedit = Nothing
                    ' Mode 8 with the firm code from leldfirmname builds the sub-broker query. If
                    ' EditValue is Nothing, ToString throws, the Catch shows the error, and the
                    ' jobber and main-broker lists are not loaded either.
                    lcsql = objMasterother.getClientBrokUpdation(gpServiceTitle, 8, "", "", Me.leldfirmname.EditValue.ToString.Trim, "", 0, StringReturn.SubBroker, Nothing)
                    ' Only a central service appends the firm-filter clause from gpProc. Other
                    ' service modes use the query as returned.
                    If gpServiceCentric = ServiceCentric.Central Then lcsql += gpProc(StringImp.SubBrokerTable, StringImp.cu_firmcode, Me.leldfirmname.EditValue.ToString.Trim)
                    lcsql = lcsql + StringImp._complex_fin_params_length1_char_ret
                    ' For Oracle, a fresh Rnd value is appended after the firm clause and the
                    ' whole text is passed through EncryptSql before execution. Other providers
                    ' run the plain text.
                    If gpServiceProvider = StringImp._Oracle Then
                        gpRandomKey = Rnd()
                        lcsql = lcsql + StringImp._and_to_char_firmcode + gpRandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "clsmastins_1_Oracle" + " : " + lcsql)
                        lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "YOUR_SQL_ENCRYPTION_KEY")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "clsmastins_1" + " : " + lcsql)
                    End If
                    ' lcRetVal receives any message from FillDataTable and is not inspected
                    ' afterwards. A Nothing or empty table leaves column 2 with whatever editor it
                    ' had before.
                    lctblsegLookupedit = Database.FillDataTable(lcsql, gpServerTypeIndex, gpDatabaseIndex, gpserversByGuid(0), lcRetVal, gpServiceProvider)
                    If Not lctblsegLookupedit Is Nothing Then
                        If lctblsegLookupedit.Rows.Count > 0 Then
                            With Me.repoSubBroker
                                ' Value and display both use the branch-code column, so the grid
                                ' cell stores exactly the code shown in the drop-down.
                                .ValueMember = Trim(StringReturn.cu_branchcode)
                                .DisplayMember = Trim(StringReturn.cu_branchcode)
                                .DataSource = lctblsegLookupedit.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            ' Column 2 is addressed by position, so the column order of the
                            ' jobbing grid must keep the sub-broker field third.
                            Me.grvwldjobbingbrokerage.Columns(2).ColumnEdit = Me.repoSubBroker
                        End If
                    End If
                    lctblsegLookupedit = Nothing
                    ' Same sequence as the sub-broker block, using the jobber table, its firm-code
                    ' column and its own suffix. The result goes to the turnover grid.
                    lcsql = objMasterother.getClientBrokUpdation(gpServiceTitle, 8, "", "", Me.leldfirmname.EditValue.ToString.Trim, "", 0, StringReturn.Jobber, Nothing)
                    If gpServiceCentric = ServiceCentric.Central Then lcsql += gpProc(StringImp.JobberTable, StringImp.jb_firmcode, Me.leldfirmname.EditValue.ToString.Trim)
                    lcsql = lcsql + StringImp._jobber_char_ret
                    If gpServiceProvider = StringImp._Oracle Then
                        gpRandomKey = Rnd()
                        lcsql = lcsql + StringImp._and_to_char_firmcode + gpRandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "clsmastins_1_Oracle" + " : " + lcsql)
                        lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "YOUR_SQL_ENCRYPTION_KEY")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "clsmastins_1" + " : " + lcsql)
                    End If
                    lctblsegLookupedit = Database.FillDataTable(lcsql, gpServerTypeIndex, gpDatabaseIndex, gpserversByGuid(0), lcRetVal, gpServiceProvider)
                    If Not lctblsegLookupedit Is Nothing Then
                        If lctblsegLookupedit.Rows.Count > 0 Then
                            With Me.repoJobber
                                .ValueMember = Trim(StringReturn.cu_jobbercode)
                                .DisplayMember = Trim(StringReturn.cu_jobbercode)
                                .DataSource = lctblsegLookupedit.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            Me.grvwldturnoverbrokerage.Columns(2).ColumnEdit = Me.repoJobber
                        End If
                    End If
                    lctblsegLookupedit = Nothing
                    ' Same sequence again for main brokers, bound to column 2 of the
                    ' extra-brokerage grid. The three loads run in order, so a failure in one
                    ' skips the ones after it.
                    lcsql = objMasterother.getClientBrokUpdation(gpServiceTitle, 8, "", "", Me.leldfirmname.EditValue.ToString.Trim, "", 0, StringReturn.MainBroker, Nothing)
                    If gpServiceCentric = ServiceCentric.Central Then lcsql += gpProc(StringImp.MainBrokerTable, StringImp.mb_firmcode, Me.leldfirmname.EditValue.ToString.Trim)
                    lcsql = lcsql + StringImp._mainbroker_char_ret
                    If gpServiceProvider = StringImp._Oracle Then
                        gpRandomKey = Rnd()
                        lcsql = lcsql + StringImp._and_to_char_firmcode + gpRandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "clsmastins_1_Oracle" + " : " + lcsql)
                        lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, "YOUR_SQL_ENCRYPTION_KEY")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "clsmastins_1" + " : " + lcsql)
                    End If
                    lctblsegLookupedit = Database.FillDataTable(lcsql, gpServerTypeIndex, gpDatabaseIndex, gpserversByGuid(0), lcRetVal, gpServiceProvider)
                    If Not lctblsegLookupedit Is Nothing Then
                        If lctblsegLookupedit.Rows.Count > 0 Then
                            With Me.repoMainBroker
                                .ValueMember = Trim(StringReturn.cu_mainbrokercode)
                                .DisplayMember = Trim(StringReturn.cu_mainbrokercode)
                                .DataSource = lctblsegLookupedit.DefaultView
                                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                                .NullText = ""
                            End With

                            Me.grvwextrabrokerage.Columns(2).ColumnEdit = Me.repoMainBroker
                        End If
                    End If
                    lctblsegLookupedit = Nothing

                Case StringReturn.ClientCategory
                    '''''''''''''''''''''''''' Client Category '''''''''''''''''''''''''''''''''''''''
                    With Me.repoccatcategory
                        .Items.Clear()
                        ' Each item uses the same text as value and description, with image
                        ' indexes 0 to 3 in list order. For example, choosing the second entry
                        ' stores BA with image 1.
                        .Items.AddRange(New Object() _
                            {New ImageComboBoxItem(StringReturn.AB, StringReturn.AB, 0), _
                            New ImageComboBoxItem(StringReturn.BA, StringReturn.BA, 1), _
                            New ImageComboBoxItem(StringReturn.BB, StringReturn.BB, 2), _
                            New ImageComboBoxItem(StringReturn.CA, StringReturn.CA, 3)})
                        .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                        .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                        .NullText = ""

                    End With

                    ' Columns 1 and 2 are also positional here: the status column must come second
                    ' and the category column third.
                    Me.grvwldproductinformation.Columns(1).ColumnEdit = rpstatus
                    Me.grvwldproductinformation.Columns(2).ColumnEdit = repoccatcategory
            End Select
        Catch ex As Exception
            ' Errors are shown to the user and swallowed, so callers cannot tell whether any
            ' lookup was bound.
            gpShowError(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Passing False makes all six grids read-only, and True makes them all editable. No other form
    ''' state changes.
    ''' </summary>
    Private Sub geneditcont(ByVal lceditvar As Boolean)

        Me.grvwextrabrokerage.OptionsBehavior.Editable = lceditvar

        Me.Grvwldexchsettings.OptionsBehavior.Editable = lceditvar
        Me.grvwldjobbingbrokerage.OptionsBehavior.Editable = lceditvar
        Me.grvwldproductinformation.OptionsBehavior.Editable = lceditvar
        Me.grvwldsegmentinformation.OptionsBehavior.Editable = lceditvar
        Me.grvwldturnoverbrokerage.OptionsBehavior.Editable = lceditvar

    End Sub
    ''' <summary>
    ''' sender is used late-bound as the lookup editor. The Nothing check on DataSource means the
    ''' list is queried and columns are added only once, even if the handle is recreated.
    ''' </summary>
    Private Sub leGencorrecountry_HandleCreated(sender As Object, e As System.EventArgs) Handles leGencorrecountry.HandleCreated
        Dim lcsqlstring As String = ""
        Dim lcErrorMessage As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                lcsqlstring = Me.cbolookup.getCountryLookup(gpServiceTitle, 6, gpServiceProvider)
                With sender
                    ' If FillDataTable returns Nothing, DefaultView throws and the Catch reports
                    ' it. The DataSource stays Nothing, so the next handle creation tries again.
                    .Properties.DataSource = Database.FillDataTable(lcsqlstring, gpServerTypeIndex, gpDatabaseIndex, gpserversByGuid(0), lcErrorMessage, gpServiceProvider).DefaultView
                    .Properties.DropMode = False
                    ' AutoComplete with the drop-down set to Never lets the user pick a country
                    ' only by typing, completing against the loaded list.
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' A single country column, 40 wide, is added. Display and value both use it,
                    ' so the editor's value is the country text itself rather than a separate
                    ' code.
                    .Properties.Columns.Add(New LookUpColumnInfo(StringReturn.cl_countrycode_country, 40, StringReturn.cl_countrycode_caption))
                    .Properties.DisplayMember = StringReturn.cl_countrycode_country
                    .Properties.ValueMember = StringReturn.cl_countrycode_country
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            gpShowError(ex, Me)
        End Try
    End Sub
End Class
