' Loads beneficiary account records over a database link and shows them in a summary grid, a
' record navigator, a set of edit controls and a firm checklist. FillGrid fills the summary grid,
' and FillDataNavigator fills the shared moDataTable that the navigator and Refresh read.
' DisplayRecords copies one account into the edit controls, and GetFirmNumberGrid ticks the firms
' that hold a given beneficiary code. Refresh reads the first row of moDataTable, so
' FillDataNavigator must run first. With Option Compare Text, string tests such as the "Y" check
' compare without regard to case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Data.OleDb

Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Being Private, these events can only be raised or handled from inside this class.
    ''' </summary>
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler
    Dim moLdToolBar As New LDToolBar
    Dim moldCommonFunction As New LDcommonFunctions
    Dim moDTFirmNumber As New DataTable
    ''' <summary>
    ''' Holds the current action code; Refresh sets it to "R".
    ''' </summary>
    Dim mcuact As String = ""
    Private moCcmToolTip As New CCMToolTipCtrl
    Dim moAllFirm As New DataTable
    Dim lcDeleteRow As String = ""
    Public Sub New()
        ' The wait indicator is set before InitializeComponent, so it is up while the controls are
        ' built.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()


    End Sub


#Region "Function"
    ''' <summary>
    ''' The same DataTable is bound to both the firm grid and the combo, so both controls list the
    ''' same rows. The combo shows the firm name and returns the firm number as its value.
    ''' </summary>
    Private Sub GetAllFirmNumber()
        Try

            Dim lcStrSql As String = ""
            Dim lcErrStr As String = ""
            ' The constant 0 gives every firm row an unticked Select column, which
            ' GetFirmNumberGrid later sets to 1 for matching firms.
            lcStrSql = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = LD_DataTable(lcStrSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            grConFirmNumber.DataSource = moAllFirm
            With CmbFirmName
                .Properties.DataSource = moAllFirm
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the full firm list, then ticks the firms that hold BenCode, optionally narrowed to
    ''' one firm. For example, with firms F1, F2 and F3 and the code held by F1 and F3, only rows F1
    ''' and F3 end with Select = 1. An empty BenCode leaves every row unticked.
    ''' </summary>
    Private Sub GetFirmNumberGrid(BenCode As String, Optional Firm As String = Nothing)
        Try

            Dim lcStrSql As String = ""
            Dim lcErrStr As String = ""
            lcStrSql = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            ' Reloading the firm list, rather than reusing it, clears earlier ticks because each
            ' load starts Select at 0.
            moAllFirm = LD_DataTable(lcStrSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            grConFirmNumber.DataSource = moAllFirm
            If BenCode <> "" Then
                lcStrSql = ""
                lcErrStr = ""
                ' Firm lookup only runs once FillDataNavigator has loaded moDataTable.
                If moDataTable IsNot Nothing Then
                    lcStrSql += "  SELECT distinct trim(tblben.cfirmnumber) as ""FirmNumber"","
                    lcStrSql += " trim(TBLFIRMCREATION.CFIRMNAME) as ""Firm"""
                    ' Single quotes are doubled so that a value containing an apostrophe cannot
                    ' end the SQL literal early.
                    lcStrSql += " FROM ldbo.TBLFIRMCREATION@cmldlink , ldbo.tblbeneficiarymaster@cmldlink tblben where  tblben.Cbendpcode='" & Replace(BenCode, "'", "''") & " '"
                    If Firm <> "" Then
                        lcStrSql += " and tblben.cfirmnumber='" & Replace(Firm, "'", "''") & "'"
                    End If
                    ' Joins beneficiary rows to firm names by firm number; distinct collapses
                    ' repeated firm rows for the same code.
                    lcStrSql += " and tblben.cfirmnumber=tblfirmcreation.cuserfirmcode "
                    moDTFirmNumber = LD_DataTable(lcStrSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    If moDTFirmNumber.Rows.Count <> 0 Then
                        For i = 0 To moDTFirmNumber.Rows.Count
                            With RepositoryItemCheckEdit2
                                ' Maps 1 to ticked and 0 or null to unticked, matching the 0/1
                                ' values held in the Select column.
                                .ValueChecked = CDec(1)
                                .ValueUnchecked = CDec(0)
                                .ValueGrayed = CDec(0)
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = CStr(CDec(0))
                            End With

                            ' Matches the trimmed FirmNumber (column 1) of moAllFirm against
                            ' column 0 of moDTFirmNumber, which the query already trimmed.
                            Dim querybasedonfirm = From mQuyrowobj As DataRow In moAllFirm.Rows
                                                   Join mQuyrowFirm In moDTFirmNumber
                                        On Trim(mQuyrowobj.Item(1)) Equals mQuyrowFirm.Item(0)
                                                   Select mQuyrowobj

                            ' The matches are materialised with ToList before writing. Setting
                            ' Select changes the rows of moAllFirm itself, which the grid and
                            ' combo are bound to.
                            For Each dr In querybasedonfirm.ToList()
                                dr("Select") = 1
                            Next

                            grConFirmNumber.DataSource = moAllFirm
                            grVwFirmNumber.Columns("Select").ColumnEdit = RepositoryItemCheckEdit2
                        Next
                        ' The combo is set to the name of the first firm found for the code.
                        CmbFirmName.Text = ""
                        CmbFirmName.Text = moDTFirmNumber.Rows(0).Item("Firm").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every beneficiary account, ordered by code, into the summary grid. Grid features are
    ''' applied only when a table comes back.
    ''' </summary>
    Private Sub FillGrid()
        Try
            Dim lcstrsql As String = ""
            Dim lcErrStr As String = ""
            lcstrsql += " select distinct tblben.Cfirmnumber as ""Firm Number"" ,tblben.cbendpid as ""Beneficiary Id"","
            lcstrsql += " tblben.cbendpcode          as ""Beneficiary Code"","
            lcstrsql += " tblben.cdescription        as ""Description"","
            lcstrsql += " tblben.cmarginaccount      as ""Margin Account"","
            lcstrsql += " tblben.csegment            as ""Segment"","
            lcstrsql += " tblben.nnbfcapprovedscrips as ""NBFC Approved"","
            lcstrsql += " tblben.cmarginexchange     as ""Margin Exchange"","
            lcstrsql += " TBLPRODUCTINFORMATION.CPRODUCTDESCRIPTION as ""Product Category"","
            lcstrsql += " tblben.npledgeaccount as ""Pledge Account"","
            lcstrsql += " tblben.NCMACCOUNT as ""CM Account"""
            lcstrsql += " from ldbo.tblbeneficiarymaster@cmldlink tblben,ldbo.TBLPRODUCTINFORMATION@cmldlink "
            ' The (+) marks an Oracle outer join, so accounts with no matching product still
            ' appear with a blank Product Category.
            lcstrsql += " where tblben.nproductcode=tblproductinformation.nproductcode(+)"
            lcstrsql += " order by tblben.cbendpcode"
            moDtFillgrid = LD_DataTable(lcstrsql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If moDtFillgrid IsNot Nothing Then
                grConBeneficiaryDetails.DataSource = moDtFillgrid
                SetGridFeatures(grVwBenefiaryAcc)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the three key columns (firm number, code, id) that DisplayRecords needs into
    ''' moDataTable, sorted by code, and binds them to the navigator.
    ''' </summary>
    Private Sub FillDataNavigator()
        Try
            Dim lcstrsql As String = ""
            Dim lcErrStr As String = ""
            lcstrsql += " select distinct tblbenMaster.Cfirmnumber,"
            lcstrsql += " tblbenMaster.Cbendpcode,"
            lcstrsql += " tblbenMaster.Cbendpid"
            lcstrsql += " from ldbo.tblbeneficiarymaster@cmldlink tblbenMaster"
            lcstrsql += " order by tblbenmaster.cbendpcode"
            moDataTable = LD_DataTable(lcstrsql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            dnFillDisplay.DataSource = moDataTable
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Fetches the single account matching all three keys and copies its first row into the edit
    ''' controls. If no row matches, the controls keep their current values.
    ''' </summary>
    Private Sub DisplayRecords(ByVal FirmNumber As String, ByVal BenCode As String, ByVal BenId As String)
        Try
            Dim lcStrSql As String = ""
            Dim lcErrStr As String = ""
            Dim lcPrdDesc As String = ""
            ' The Item lookups below use these aliases exactly as written here, so renaming one
            ' means changing both places.
            lcStrSql += " select distinct tblben.cfirmnumber         as ""Firm Number"","
            lcStrSql += " tblben.cbendpid            as ""Beneficuiary Id"","
            lcStrSql += " tblben.cbendpcode          as ""Benefiary Code"","
            lcStrSql += " tblben.cdescription        as ""Description"","
            lcStrSql += " tblben.cmarginaccount      as ""Margin Account"","
            lcStrSql += " tblben.csegment            as ""Segment"","
            ' This column has no alias, so it is read back by its own name, cproductdescription.
            lcStrSql += " tblproductinformation.cproductdescription ,"
            lcStrSql += " tblben.nnbfcapprovedscrips as ""NBFC Approved"","
            lcStrSql += " tblben.cmarginexchange     as ""Margin Exchange"","
            lcStrSql += " tblben.npledgeaccount as ""Pledge Account"","
            lcStrSql += " tblben.NCMACCOUNT as ""CM Account"""
            lcStrSql += " from ldbo.tblbeneficiarymaster@cmldlink tblben,ldbo.tblproductinformation@cmldlink"
            lcStrSql += " where tblben.cfirmnumber='" & Replace(FirmNumber, "'", "''") & "'"
            lcStrSql += " and tblben.cbendpcode='" & Replace(BenCode, "'", "''") & "'"
            lcStrSql += " and tblben.cbendpid='" & Replace(BenId, "'", "''") & "'"
            ' Like the grid query this is an outer join, so an account without a matching
            ' product still returns its row with a blank product description.
            lcStrSql += " and tblben.nproductcode=tblproductinformation.nproductcode(+)"
            Dim dt As New DataTable
            dt = LD_DataTable(lcStrSql, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If dt.Rows.Count > 0 Then
                ' Keeps the firm number of the account now on screen.
                moFirmNumber = dt.Rows(0).Item("Firm Number").ToString.Trim
                cTxtBeneficiaryId.Text = dt.Rows(0).Item("Beneficuiary Id").ToString.Trim
                cTxtBenCode.Text = dt.Rows(0).Item("Benefiary Code").ToString.Trim
                cTxtAccDescription.Text = dt.Rows(0).Item("Description").ToString.Trim
                CmbSegmentSelection.Text = dt.Rows(0).Item("Segment").ToString.Trim
                lcPrdDesc = dt.Rows(0).Item("cproductdescription").ToString.Trim
                LeProductCategory.Text = lcPrdDesc
                LeMarginExchange.Text = dt.Rows(0).Item("Margin Exchange").ToString.Trim

                ' A "Y" flag sets EditValue to the negation of CanSelect; any other value sets it
                ' to CanSelect itself. The two cases therefore always get opposite values.
                ChkMarginAcc.EditValue = IIf(dt.Rows(0).Item("Margin Account").ToString.Trim = "Y", Not ChkMarginAcc.CanSelect, ChkMarginAcc.CanSelect)
                ' A blank NBFC flag leaves the checkbox as it was; otherwise it is ticked only for
                ' "1".
                If dt.Rows(0).Item("NBFC Approved").ToString.Trim <> "" Then
                    ChkNBFCApproved.Checked = (dt.Rows(0).Item("NBFC Approved").ToString.Trim = "1")
                End If
                ' These two flags are compared untrimmed, so only an exact "1" ticks the box.
                ChkPledgeAccount.Checked = IIf(dt.Rows(0).Item("Pledge Account").ToString = "1", System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                chkCMaccount.Checked = IIf(dt.Rows(0).Item("CM Account").ToString = "1", System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Acts only after the user answers Yes; No changes nothing. It locks the Select column, sets
    ''' the action code to "R", enables the navigator and grid, and turns off editing through
    ''' LD_EnableChange. It then shows the first navigator record and its firm ticks.
    ''' </summary>
    Private Sub Refresh()
        Try
            If XtraMessageBox.Show("Do You want to Refresh .", "ZENSATRO -Beneficiary Master", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                grVwFirmNumber.Columns("Select").OptionsColumn.AllowEdit = False
                mcuact = "R"
                dnFillDisplay.Enabled = True
                grConBeneficiaryDetails.Enabled = True
                moldCommonFunction.LD_EnableChange(Me, False)
                ' An empty moDataTable skips the redisplay, but the toolbar is still updated.
                If moDataTable.Rows.Count > 0 Then
                    ' Because FillDataNavigator sorts by code, row 0 is the account with the
                    ' lowest beneficiary code.
                    DisplayRecords(CType(moDataTable.Rows(0).Item("Cfirmnumber"), String), CType(moDataTable.Rows(0).Item("Cbendpcode"), String), CType(moDataTable.Rows(0).Item("Cbendpid"), String))
                    ' Passing the firm number narrows the checklist so that only that firm is
                    ' ticked.
                    GetFirmNumberGrid(CType(moDataTable.Rows(0).Item("Cbendpcode"), String), CType(moDataTable.Rows(0).Item("Cfirmnumber"), String))
                End If
                moLdToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region


End Class
