' Lets a user view, browse and prepare changes to master POA records on a DevExpress form, using
' Oracle SQL that joins local POA tables with lookup and clearing-member tables over the
' CMCDSLLINK database link. Toolbar clicks become form events. The Add, Edit and Delete handlers
' each check a role permission, set the mode flag mCucat to I, U or D, and switch controls and
' toolbar state. Browse opens a picker over the POA records and passes the chosen id to
' DisplayRecords. DisplayRecords fills the fields from one row and then binds a grid of
' clearing-member accounts marked Y or N as mapped to that POA. Option Compare Text makes every
' string = comparison here case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.Math
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports WindowsApplication1.CDSL_Import_Export_CM

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Display POA Account Details"
    ''' <summary>
    ''' Runs two queries for one master POA id. The first fills the detail controls from row 0. The
    ''' second binds the CM mapping grid. The id is taken ByRef but never reassigned here.
    ''' </summary>
    Private Sub DisplayRecords(ByRef LcPOAInternalRefid As String)
        Try
            Dim lcSqlStr As String
            lcSqlStr = ""
            Dim lcErrStr As String = ""
            ' VB string comparison treats Nothing and "" as equal, so an empty id also returns
            ' without querying, while an id of only spaces does not.
            If (LcPOAInternalRefid = Nothing) Then
                Return
            End If
            lcSqlStr = ""
            ' Every control's data comes from this one select. Each alias must match a name read
            ' from odt.Rows(0) below, or that read throws and the error goes to CatchOperations.
            lcSqlStr = lcSqlStr + " SELECT  TBLCDSLMASTERPOA.NDPID AS NDPID," +
                                  "TBLCDSLMASTERPOA.CPOAINTERNALREFID AS CPOAINTERNALREFID,TBLCDSLMASTERPOA.CMASTERPOAID AS CMASTERPOAID, "
            lcSqlStr = lcSqlStr + " TBLCDSLMASTERPOA.CCONFIRMATIONWAIVED AS CCONFIRMATIONWAIVED,TBLCDSLMASTERPOA.NSTATEMENTFREQUENCY AS NSTATEMENTFREQUENCY, "
            lcSqlStr = lcSqlStr + " TBLSTATEMENTFREQUENCYLOOKUP.CSTATEMENTDESCRIPTION AS CSTATEMENTDESCRIPTION," +
                       "TBLCDSLMASTERPOA.CPANNUMBER AS CPANNUMBER, "
            lcSqlStr = lcSqlStr + " TBLCDSLMASTERPOA.NCUSTOMEROCCUPATION AS NCUSTOMEROCCUPATION," +
                       "TBLCUSTOMEROCCUPATIONLOOKUP.CCUSTOMEROCCUPATIONTYPE AS CCUSTOMEROCCUPATIONTYPE, "
            lcSqlStr = lcSqlStr + " TBLCDSLMASTERPOA.NNUMBEROFSIGNS AS NNUMBEROFSIGNS, TBLCDSLMASTERPOA.NCUSTOMERSTATUSCODE AS NCUSTOMERSTATUSCODE, "
            lcSqlStr = lcSqlStr + " TBLCUSTOMERSTATUSLOOKUP.CCUSTOMERSTATUS AS CCUSTOMERSTATUS," +
                       " TBLCDSLMASTERPOA.NCUSTOMERSUBSTATUSCODE AS NCUSTOMERSUBSTATUSCODE, "
            lcSqlStr = lcSqlStr + " TBLCUSTOMERSUBSTATUSLOOKUP.CCUSTOMERSTATUS AS CCUSTOMERSUBSTATUS," +
                       " TBLCDSLMASTERPOA.CUSERFIELD4 AS CUSERFIELD4,TBLCDSLMASTERPOA.CTITLE AS CTITLE, "
            lcSqlStr = lcSqlStr + " TBLCDSLMASTERPOA.CSUFFIX AS CSUFFIX,TBLCDSLMASTERPOA.CACCOUNTNAME AS CFIRSTNAME,TBLCDSLMASTERPOA.CMIDDLENAME AS CMIDDLENAME, "
            lcSqlStr = lcSqlStr + " TBLCDSLMASTERPOA.CLASTNAME AS CLASTNAME,TBLCDSLMASTERPOA.CADDRESS1 AS CADDRESS1,TBLCDSLMASTERPOA.CADDRESS2 AS CADDRESS2, "
            lcSqlStr = lcSqlStr + " TBLCDSLMASTERPOA.CADDRESS3 AS CADDRESS3,TBLCDSLMASTERPOA.CSTATE AS CSTATENAME,TBLCDSLMASTERPOA.CCITY AS CCITY, "
            lcSqlStr = lcSqlStr + " TBLCDSLMASTERPOA.CCOUNTRY AS CCOUNTRY,TBLCDSLMASTERPOA.CPIN AS CPIN,TBLCDSLMASTERPOA.CFAX AS CFAX, "
            lcSqlStr = lcSqlStr + " TBLCDSLMASTERPOA.CTELEPHONE AS CTELEPHONE,TBLCDSLMASTERPOA.CEMAIL AS CEMAIL," +
                       " TBLCDSLPOAMULTIPLESIGNS.PSCANNEDIMAGE AS PSCANNEDIMAGE, "
            ' Oracle decode maps values to labels. POA type 'C' becomes 'CM POA' and any other
            ' value becomes 'Regular POA'. Mapping flag 1 and 3 get their own labels, and any
            ' other value, such as 2, gives '2-Unmap CM Accounts'. These strings are later put
            ' into the two combo boxes as text.
            lcSqlStr = lcSqlStr +
                       " decode(TBLCDSLMASTERPOA.CMASTERPOATYPE,'C','CM POA','Regular POA') as CMASTERPOATYPE," +
                       "decode(TBLCDSLMASTERPOA.NMAPPINGFLAG,1,'1-Map CM Accounts',3,'3-MAP all CM accounts','2-Unmap CM Accounts') as CMAPPINGFLAG "
            lcSqlStr = lcSqlStr + " FROM TBLCDSLMASTERPOA TBLCDSLMASTERPOA, " +
                       "DPCDSL.TBLSTATEMENTFREQUENCYLOOKUP@CMCDSLLINK TBLSTATEMENTFREQUENCYLOOKUP,TBLCDSLPOAMULTIPLESIGNS, "
            lcSqlStr = lcSqlStr + " DPCDSL.TBLCUSTOMEROCCUPATIONLOOKUP@CMCDSLLINK TBLCUSTOMEROCCUPATIONLOOKUP," +
                       "DPCDSL.TBLCUSTOMERSTATUSLOOKUP@CMCDSLLINK TBLCUSTOMERSTATUSLOOKUP,"
            ' The statement-frequency join has no (+) marker, so it is an inner join: a POA whose
            ' frequency code is missing from that lookup returns no row and the method returns
            ' early.
            lcSqlStr = lcSqlStr + " DPCDSL.TBLCUSTOMERSUBSTATUSLOOKUP@CMCDSLLINK TBLCUSTOMERSUBSTATUSLOOKUP WHERE TBLCDSLMASTERPOA.NSTATEMENTFREQUENCY = TBLSTATEMENTFREQUENCYLOOKUP.NSTATEMENTFREQUENCY "
            ' The (+) markers make occupation, status and sub-status outer joins. A missing code
            ' still returns the row, with null descriptions that ToString turns into empty text.
            lcSqlStr = lcSqlStr + " AND TBLCDSLMASTERPOA.NCUSTOMEROCCUPATION=TBLCUSTOMEROCCUPATIONLOOKUP.NCUSTOMEROCCUPATION(+) "
            lcSqlStr = lcSqlStr + " AND TBLCDSLMASTERPOA.NCUSTOMERSTATUSCODE=TBLCUSTOMERSTATUSLOOKUP.NCUSTOMERSTATUSCODE(+) "
            lcSqlStr = lcSqlStr + " AND TBLCDSLMASTERPOA.NCUSTOMERSUBSTATUSCODE=TBLCUSTOMERSUBSTATUSLOOKUP.NCUSTOMERSUBSTATUSCODE(+) "
            ' Single quotes are doubled so the id stays one SQL literal. For example, A'1 becomes
            ' 'A''1'.
            lcSqlStr = lcSqlStr + " AND  TBLCDSLMASTERPOA.Cmasterpoaid='" + Replace(LcPOAInternalRefid.Trim(), "'", "''") + "' "
            ' This outer join to the signatures table can return one row per signature record.
            ' Only the first row is used below.
            lcSqlStr = lcSqlStr + " AND TBLCDSLMASTERPOA.CMASTERPOAID=TBLCDSLPOAMULTIPLESIGNS.CMASTERPOAID (+)"
            Dim odt As DataTable
            odt = GetDataTable(lcSqlStr)
            ' Returns quietly when no POA matched, leaving the controls as they were.
            If (odt.Rows.Count.ToString = 0) Then
                Return
            End If
            If (lcErrStr.Trim().Length >= 2) Then
                If (lcErrStr.Trim().Substring(0, 2) <> "99") Then
                    XtraMessageBox.Show(lcErrStr.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                End If
            End If
            If (odt.Rows.Count.ToString = 0) Then
                Return
            End If
            ' For each lookup edit, the key column goes into EditValue and the description column
            ' into Text.
            leDP.EditValue = odt.Rows(0)("NDPID").ToString.Trim()
            leDP.Text = odt.Rows(0)("NDPID").ToString.Trim()
            ctxtUniqueRef.Text = odt.Rows(0)("CPOAINTERNALREFID").ToString.Trim()
            ctxtMasterPOAID.Text = odt.Rows(0)("CMASTERPOAID").ToString.Trim()
            ' IIf yields 1 or 0, which converts to True or False. Under Option Compare Text, a
            ' lowercase y also counts as waived.
            chkConfWaived.Checked = IIf(odt.Rows(0)("CCONFIRMATIONWAIVED").ToString.Trim() = "Y", 1, 0)

            leStatement.EditValue = odt.Rows(0)("NSTATEMENTFREQUENCY").ToString.Trim()
            leStatement.Text = odt.Rows(0)("CSTATEMENTDESCRIPTION").ToString.Trim()

            leOccupation.EditValue = odt.Rows(0)("NCUSTOMEROCCUPATION").ToString.Trim()
            ctxtPANNumber.Text = odt.Rows(0)("CPANNUMBER").ToString.Trim()

            leOccupation.Text = odt.Rows(0)("CCUSTOMEROCCUPATIONTYPE").ToString.Trim()
            ntxtNoofSignatures.Text = odt.Rows(0)("NNUMBEROFSIGNS").ToString.Trim()

            leStatus.Text = odt.Rows(0)("CCUSTOMERSTATUS").ToString.Trim()
            leStatus.EditValue = odt.Rows(0)("NCUSTOMERSTATUSCODE").ToString.Trim()
            leSubStatus.Text = odt.Rows(0)("CCUSTOMERSUBSTATUS").ToString.Trim()
            leSubStatus.EditValue = odt.Rows(0)("NCUSTOMERSUBSTATUSCODE").ToString.Trim()
            ctxtPANExemption.Text = odt.Rows(0)("CUSERFIELD4").ToString.Trim()

            leTitle.Text = odt.Rows(0)("CTITLE").ToString.Trim()
            ctxtSuffix.Text = odt.Rows(0)("CSUFFIX").ToString.Trim()
            ' The account name column (aliased CFIRSTNAME in the query) is what fills the
            ' first-name box.
            ctxtFirstName.Text = odt.Rows(0)("CFIRSTNAME").ToString.Trim()
            ctxtMiddleName.Text = odt.Rows(0)("CMIDDLENAME").ToString.Trim()
            ctxtLastName.Text = odt.Rows(0)("CLASTNAME").ToString.Trim()
            ctxtAddress1.Text = odt.Rows(0)("CADDRESS1").ToString.Trim()
            ctxtAddress2.Text = odt.Rows(0)("CADDRESS2").ToString.Trim()
            ctxtAddress3.Text = odt.Rows(0)("CADDRESS3").ToString.Trim()
            ctxtCity.Text = odt.Rows(0)("CCITY").ToString.Trim()
            ' The state is stored by name, so the same value serves as both key and display text.
            leStatename.EditValue = odt.Rows(0)("CSTATENAME").ToString.Trim()
            leStatename.Text = odt.Rows(0)("CSTATENAME").ToString.Trim()

            ctxtPinCode.Text = odt.Rows(0)("CPIN").ToString.Trim()
            ctxtCountry.Text = odt.Rows(0)("CCOUNTRY").ToString.Trim()
            ctxtFaxNumber.Text = odt.Rows(0)("CFAX").ToString.Trim()
            ctxtTeleNumber.Text = odt.Rows(0)("CTELEPHONE").ToString.Trim()
            ctxtEmailID.Text = odt.Rows(0)("CEMAIL").ToString.Trim()
            cmbPOATypeFlag.Text = odt.Rows(0)("CMASTERPOATYPE").ToString.Trim()
            cmbMappingFlag.Text = odt.Rows(0)("CMAPPINGFLAG").ToString.Trim()
            ' Val turns the DP text into a number. For example, "12345" gives 12345 and an empty
            ' box gives 0.
            ShowscannedBosign(ctxtMasterPOAID.Text, Val(leDP.Text))

            'POA -CM mapping section

            GrConPOACMdetails.DataSource = Nothing
            lcSqlStr = ""
            ' The CTE pairs each exchange with its clearing-house detail rows so that every
            ' clearing member can be labelled with its exchange short code.
            lcSqlStr = lcSqlStr + " with exchdetails as(select tblexch.nexchangeid, tblexch.nclearinghouseid, tblexch.cexchshortcode,"
            lcSqlStr = lcSqlStr + " tblexchdetail.cclearinghousedescription "
            lcSqlStr = lcSqlStr + " from dpcdsl.tblexchangemaster@cmcdsllink tblexch, dpcdsl.tblexchangedetail@cmcdsllink tblexchdetail"
            lcSqlStr = lcSqlStr + " where tblexch.nexchangeid = tblexchdetail.nexchangeid)"

            lcSqlStr = lcSqlStr + " select exchdetails.cexchshortcode, tblcmmast.nclearinghouseid, tblcmmast.ccmid,"
            lcSqlStr = lcSqlStr + " tblcmmast.cunifiedsettaccount,"
            ' cmapcmid is Y when this POA has a mapping row that matches the member on exchange,
            ' clearing house, CM id and CM account, and N otherwise. Because the mapping subquery
            ' is outer-joined, unmapped members still appear.
            lcSqlStr = lcSqlStr + " case"
            lcSqlStr = lcSqlStr + "  when mappedpoa.ccmboid is null then"
            lcSqlStr = lcSqlStr + " 'N'"
            lcSqlStr = lcSqlStr + " else"
            lcSqlStr = lcSqlStr + " 'Y'"
            lcSqlStr = lcSqlStr + " end as cmapcmid, tblcmmast.ccmname, tblcmmast.nexchangeid,"
            lcSqlStr = lcSqlStr + " exchdetails.cclearinghousedescription"
            lcSqlStr = lcSqlStr + " from dpcdsl.tblcmmaster@cmcdsllink tblcmmast, exchdetails,"
            lcSqlStr = lcSqlStr + " (select tblcdslpoacm.ndpid, tblcdslpoacm.cmasterpoaid,"
            lcSqlStr = lcSqlStr + " tblcdslpoacm.nexchid, tblcdslpoacm.nchid, tblcdslpoacm.ccmid,"
            lcSqlStr = lcSqlStr + " tblcdslpoacm.ccmboid "
            lcSqlStr = lcSqlStr + " from tblcdslpoacm tblcdslpoacm"
            ' The mapping rows are filtered by the DP shown in leDP, which the first query filled,
            ' so this query must run after those fields are set.
            lcSqlStr = lcSqlStr + " where tblcdslpoacm.ndpid = " + CStr(Val(leDP.Text))
            lcSqlStr = lcSqlStr + " and tblcdslpoacm.cmasterpoaid = '" + Replace(LcPOAInternalRefid, "'", "''") + "') mappedpoa"
            lcSqlStr = lcSqlStr + " where tblcmmast.nexchangeid = exchdetails.nexchangeid"
            lcSqlStr = lcSqlStr + " and tblcmmast.nclearinghouseid = exchdetails.nclearinghouseid"
            lcSqlStr = lcSqlStr + " and tblcmmast.nexchangeid = mappedpoa.nexchid(+)"
            lcSqlStr = lcSqlStr + " and tblcmmast.nclearinghouseid = mappedpoa.nchid(+)"
            lcSqlStr = lcSqlStr + " and tblcmmast.ccmid = mappedpoa.ccmid(+)"
            lcSqlStr = lcSqlStr + " and tblcmmast.cunifiedsettaccount = mappedpoa.ccmboid(+)"
            ' Only clearing members whose name starts with the first six characters of firm number
            ' 1's company name are listed. For example, a company name of ABCDEF Ltd gives the
            ' pattern ABCDEF%.
            lcSqlStr = lcSqlStr + " and tblcmmast.ccmname like"
            lcSqlStr = lcSqlStr + " (select substr(tblcompany.ccompanyname, 1, 6) || '%'"
            lcSqlStr = lcSqlStr + " from dpcdsl.tblcompanymaster@cmcdsllink tblcompany"
            lcSqlStr = lcSqlStr + "  where tblcompany.nfirmnumber = 1)"
            lcSqlStr = lcSqlStr + " order by tblcmmast.nexchangeid, tblcmmast.nclearinghouseid"

            ' The grid column keys below are the uppercase names Oracle returns for these unquoted
            ' aliases.
            Dim dtPOACM As DataTable = GetDataTable(lcSqlStr)
            If Not dtPOACM Is Nothing Then
                GrConPOACMdetails.DataSource = dtPOACM
                GrVwPOACMdetails.Columns("CEXCHSHORTCODE").Caption = "Exch"
                ' Identity columns are made read-only. CMAPCMID gets no such setting and uses the
                ' repoleYorN editor, so Map is the column meant for editing. The name, exchange id
                ' and clearing-house description columns are hidden.
                GrVwPOACMdetails.Columns("CEXCHSHORTCODE").OptionsColumn.AllowEdit = False
                GrVwPOACMdetails.Columns("NCLEARINGHOUSEID").Caption = "CHID"
                GrVwPOACMdetails.Columns("NCLEARINGHOUSEID").OptionsColumn.AllowEdit = False
                GrVwPOACMdetails.Columns("CCMID").Caption = "CCMID"
                GrVwPOACMdetails.Columns("CCMID").OptionsColumn.AllowEdit = False
                GrVwPOACMdetails.Columns("CUNIFIEDSETTACCOUNT").Caption = "CM Account"
                GrVwPOACMdetails.Columns("CUNIFIEDSETTACCOUNT").OptionsColumn.AllowEdit = False
                GrVwPOACMdetails.Columns("CMAPCMID").Caption = "Map"
                GrVwPOACMdetails.Columns("CMAPCMID").ColumnEdit = repoleYorN
                GrVwPOACMdetails.Columns("CCMNAME").Visible = False
                GrVwPOACMdetails.Columns("NEXCHANGEID").Visible = False
                GrVwPOACMdetails.Columns("CCLEARINGHOUSEDESCRIPTION").Visible = False
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Menu Events"

    ''' <summary>
    ''' Converts a toolbar click into the form event with the same name. Names are compared without
    ''' regard to case, and any other item name is ignored.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()
            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()
            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()
            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()
            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()
            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()
            ElseIf e.Item.Name = "Find" Then
                RaiseEvent frmFind()
            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the form for a new POA. The permission check runs before anything is cleared, so a
    ''' refusal leaves the form unchanged.
    ''' </summary>
    Private Sub frmMasterPOA_frmAdd() Handles Me.frmAdd
        Try
            Dim lcPermissionCode As String
            lcPermissionCode = "CDSLMasterPOAadd"
            Dim lcReturnValue As String = ""

            ' Checkrole returns False for a user without the named permission. The handler then
            ' stops without any message of its own.
            If Checkrole(lcPermissionCode, lcReturnValue) = False Then
                Exit Sub
            End If

            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
            ' Refresh and Exit stay disabled while adding, in addition to whatever the "New"
            ' toolbar state sets.
            For Each tls As Object In brMainMenu.Items
                If (tls.name = "Refresh" Or tls.name = "Exit") Then
                    tls.enabled = False
                End If
            Next
            mCucat = "I"
            DNFillDisplay.Enabled = False
            ctxtMasterPOAID.Enabled = False
            ' Defaults go into the lookups' display Text after LD_ClearControls, so each new
            ' record starts with these choices shown.
            leStatus.Text = "Individual"
            leStatement.Text = "Monthly"
            leSubStatus.Text = "Individual-Resident"
            leOccupation.Text = "Service"
            leStatename.Text = "MAHARASHTRA"
            leTitle.Text = "M/s"
            chkConfWaived.Checked = False
            leDP.Focus()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a modal picker over the POA list. If the user picks a row, that POA is loaded and the
    ''' navigator is moved to the row's position.
    ''' </summary>
    Private Sub frmMasterPOA_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcSqlStr As String
            Dim lcFrmBrow As New FrmCommonBrowse
            lcSqlStr = ""
            ' DISTINCT removes duplicate rows from the join. The lookup joins have no (+) markers,
            ' so a POA whose DP, status, sub-status or occupation code has no lookup match is not
            ' listed.
            lcSqlStr = lcSqlStr + "select distinct tblcdslmasterpoa.cmasterpoaid as ""POA ID"",dpcdsl.tblcompanymaster.ndpid as ""DP ID"","
            lcSqlStr = lcSqlStr + "  tblcdslmasterpoa.caccountname as ""A/c Name"","
            lcSqlStr = lcSqlStr + "tblcdslmasterpoa.cpoainternalrefid as ""Unique Ref. ID"", tblcdslmasterpoa.caddress1 as ""Address1"", "
            lcSqlStr = lcSqlStr + "tblcdslmasterpoa.caddress2 as ""Address2"", tblcdslmasterpoa.caddress3 as ""Address3"","
            lcSqlStr = lcSqlStr + "tblcdslmasterpoa.ccity as ""City"", tblcdslmasterpoa.cstate as ""State"", "
            lcSqlStr = lcSqlStr + "tblcdslmasterpoa.ccountry as ""Country"", tblcdslmasterpoa.cpin as ""Pin"","
            lcSqlStr = lcSqlStr + "tblcdslmasterpoa.ctelephone as ""Telephone"", tblcdslmasterpoa.cfax as ""Fax"", "
            lcSqlStr = lcSqlStr + "tblcdslmasterpoa.cemail as ""E- Mail"", tblcdslmasterpoa.nnumberofsigns as ""No. of signs"","
            lcSqlStr = lcSqlStr + "tblcdslmasterpoa.cstatusflag as ""Status Flag"", dpcdsl.tblcustomerstatuslookup.ccustomerstatus as ""Customer Status"","
            lcSqlStr = lcSqlStr + "dpcdsl.tblcustomersubstatuslookup.ccustomerstatus as ""Sub Status"","
            lcSqlStr = lcSqlStr + "dpcdsl.tblcustomeroccupationlookup.ccustomeroccupationtype as ""Customer Occupation Type"" "
            lcSqlStr = lcSqlStr + "from tblcdslmasterpoa, dpcdsl.tblcompanymaster@cmcdsllink, dpcdsl.tblcustomerstatuslookup@cmcdsllink,"
            lcSqlStr = lcSqlStr + "dpcdsl.tblcustomersubstatuslookup@cmcdsllink, dpcdsl.tblcustomeroccupationlookup@cmcdsllink "
            lcSqlStr = lcSqlStr + "Where tblcdslmasterpoa.ndpid = dpcdsl.tblcompanymaster.ndpid "
            lcSqlStr = lcSqlStr + "and tblcdslmasterpoa.ncustomerstatuscode = dpcdsl.tblcustomerstatuslookup.ncustomerstatuscode "
            lcSqlStr = lcSqlStr + "and tblcdslmasterpoa.ncustomerstatuscode = dpcdsl.tblcustomersubstatuslookup.ncustomerstatuscode "
            lcSqlStr = lcSqlStr + "and tblcdslmasterpoa.ncustomersubstatuscode = dpcdsl.tblcustomersubstatuslookup.ncustomersubstatuscode "
            lcSqlStr = lcSqlStr + "and tblcdslmasterpoa.ncustomeroccupation = dpcdsl.tblcustomeroccupationlookup.ncustomeroccupation "
            lcSqlStr = lcSqlStr + "order by dpcdsl.tblcompanymaster.ndpid, tblcdslmasterpoa.caccountname"
            ' The picker gets its caption, column widths, query and search column, and opens at a
            ' fixed screen point.
            With lcFrmBrow
                .pcBrowFormCap = "Browse : " & Me.Text
                .pcColWidth = "100,200,100,200"
                .pcBrowQuery = lcSqlStr
                .pcBrowseInputString = "cmasterpoaid"
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(10, 200)
                .ShowDialog(Me)
                ' A Nothing return string means no row was chosen, so nothing is loaded.
                If Not .pcBrowRetString Is Nothing Then
                    DisplayRecords(lcFrmBrow.pcBrowRetString)
                    ' pnNetPosition is converted with CInt to set the navigator position after the
                    ' record has been shown.
                    Me.DNFillDisplay.Position = CInt(.pnNetPosition)
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Delete checks the permission and that a master POA id is loaded, then sets the mode to "D"
    ''' and frees Save, which sends it.
    ''' </summary>
    Private Sub frmMasterPOA_frmDelete() Handles Me.frmDelete
        Try
            Dim lcPermissionCode As String
            lcPermissionCode = "CDSLMasterPOAdel"
            Dim lcReturnValue As String = ""

            If Checkrole(lcPermissionCode, lcReturnValue) = False Then
                Exit Sub
            End If

            ' A blank or space-only id counts as no record loaded.
            If ctxtMasterPOAID.Text.Trim = "" Then
                XtraMessageBox.Show("Nothing to delete", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If
            ' Unlike Edit, no LD_EnableChange call is made here, so the fields keep their current
            ' enabled state while the delete is pending.
            mCucat = "D"
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Edit needs at least one row in moDataTable. Otherwise it shows a message and leaves the mode
    ''' unchanged.
    ''' </summary>
    Private Sub frmMasterPOA_frmEdit() Handles Me.frmEdit
        Try
            Dim lcPermissionCode As String
            lcPermissionCode = "CDSLMasterPOAedit"
            Dim lcReturnValue As String = ""

            If Checkrole(lcPermissionCode, lcReturnValue) = False Then
                Exit Sub
            End If

            If (moDataTable.Rows.Count > 0) Then
                mCucat = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                For Each tls As Object In brMainMenu.Items
                    If (tls.name = "Refresh" Or tls.name = "Exit") Then
                        tls.enabled = False
                    End If
                Next
                ' The DP, unique reference and master POA id stay locked during an update, so the
                ' record's key fields cannot be changed.
                leDP.Enabled = False

                ctxtUniqueRef.Enabled = False
                ctxtMasterPOAID.Enabled = False
                chkConfWaived.Focus()
            Else
                XtraMessageBox.Show("No Master POA Assignment Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation. Only a Yes answer re-enables the main-menu entries and closes the
    ''' form.
    ''' </summary>
    Private Sub frmMasterPOA_frmExit() Handles Me.frmExit
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' IsExiting is set before Close, so the closing events raised by Close run with
                ' the flag already True.
                IsExiting = True
                ' These main-menu items on frmMenu are switched back on when this form exits.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .cdslpoa.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

End Class
