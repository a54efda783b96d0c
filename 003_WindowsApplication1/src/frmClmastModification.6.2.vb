' Copies DP detail rows stored against a dummy client into the DP details grid, or re-flags grid
' rows that match them. It also switches the form into edit mode according to login type and
' request status, and builds a DataSet of lookup lists. setstockbendp and checkdpdetailsfromdummy
' follow the same path. Each looks up the dummy client's ncommonclientnumber from
' mccassigneddummyrecord, then queries tblLDClDpDetails joined to product information over a
' database link, then compares the results with lousrDpDetails.grVwdpdetails by column name.
' Option Compare Text makes every string "=" here case-insensitive, so checks such as "Y", "T" and
' "Branch" also match lower-case values. frmSubEdit sets the shared mCucat and oneditclick flags,
' and getdata stores its result in the form-level dst.
Option Compare Text
Imports DevExpress.XtraEditors
Imports WindowsApplication1.ModDataCall

Partial Public Class frmClmastModification
    Inherits XtraForm
#Region "variable Settings"

    ''' <summary>
    ''' Adds only the dummy client's first DP row, the one with the lowest NTRANNUMBER, to the grid,
    ''' and skips it if any grid row already has the same CDPCODE and CDPID. Values are written to
    ''' the handle passed in as row, not to the row that AddNewRow creates, so the caller decides
    ''' which row receives them.
    ''' </summary>
    Private Sub setstockbendp(ByVal row As Integer)
        Dim rowcount1 As Integer = 0
        Dim lsSql As String = ""
        Dim lskey As String = ""
        Dim lsErrMsg As String = ""
        Dim lsTemp As String = ""
        Dim lidummycommonclientnumber As String = ""
        Dim ntransnumber As Integer = 0
        Dim odttable_dp As New DataTable
        Dim lbDuplicate As Boolean = False
        lsSql = ""
        ' Doubling single quotes lets the dummy code sit inside the SQL string literal.
        lsSql = "select ncommonclientnumber from tblclmast where  CCLIENTCODE = '" & Replace(mccassigneddummyrecord, "'", "''") & "' "
        lidummycommonclientnumber = movalidate.GetRecord(lsSql)
        ' An empty lookup result is treated as the dummy code not being set, so the user is told
        ' and nothing is added.
        If lidummycommonclientnumber = "" Then
            XtraMessageBox.Show("Please enter Dummy Code in Company parameter ")
        Else
            lidummycommonclientnumber = lidummycommonclientnumber
            lsSql = ""
            lsSql = lsSql & "Select tblLDClDpDetails.cdpcode,tblLDClDpDetails.cdpid,tblLDClDpDetails.cbenificiaryaccount,tblLDClDpDetails.cexchangecode,tblLDClDpDetails.cbenaccount,"
            lsSql = lsSql & "tblLDClDpDetails.cpoagiven,tblLDClDpDetails.crestrict,ldbo.tblproductinformation.cproductdescription,tblLDClDpDetails.cmarginbenifit,tblLDClDpDetails.nproductioncode, "
            ' The constant columns DEL = 0, DEL1 = 'Y' and COLDRECORD = 'N' give each copied row
            ' fixed default flags for the grid.
            lsSql = lsSql & "0 as ""DEL"" ,'Y' AS ""DEL1"", tblLDClDpDetails.NTRANNUMBER as ""NTRANNUMBER""  "
            lsSql = lsSql & " ,tblLDClDpDetails.CWMSField as ""CWMSFIELD"" , tblLDClDpDetails.CDPRECOVERYFLAG as ""CDPRECOVERYFLAG"" , tblLDClDpDetails.ddprecoverydate as ""DDPRECOVERYDATE"" ,'N' as  ""COLDRECORD"" "
            lsSql = lsSql & "from tblLDClDpDetails,ldbo.tblproductinformation@cmldlink "
            lsSql = lsSql & "where tblLDClDpDetails.ncommonclientnumber = " & lidummycommonclientnumber & " "
            lsSql = lsSql & "and tblLDClDpDetails.nproductioncode=ldbo.tblproductinformation.nproductcode "
            lsSql = lsSql & "and ldbo.tblproductinformation.cfirmnumber='" & Replace(CurrentFirmNumber, "'", "''") & "' "
            lsSql = lsSql & "and tblLDClDpDetails.cfirmnumber='" & Replace(CurrentFirmNumber, "'", "''") & "' "
            ' When this company-info entry has that value, only dummy rows with cdefault = 'Y' are
            ' read.
            If gCompanyinfo(16) = "0035" Then
                lsSql = lsSql & " and tblLDClDpDetails.cdefault = 'Y' "
            End If
            ' The ordering makes Rows(0) the row with the lowest transaction number, which is the
            ' only row used below.
            lsSql = lsSql & "order by tblLDClDpDetails.NTRANNUMBER "
            odttable_dp = LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lsErrMsg)
            If odttable_dp.Rows.Count > 0 Then
                ' The first grid row that matches on both CDPCODE and CDPID leaves the method at
                ' once, so nothing is added and the grid is not refreshed.
                For rowcount As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                    If lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CDPCODE").ToString.Trim = odttable_dp.Rows(0)("CDPCODE").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CDPID").ToString.Trim = odttable_dp.Rows(0)("CDPID").ToString.Trim Then
                        rowcount1 += 1
                    End If
                    If rowcount1 >= 1 Then
                        lbDuplicate = True
                        Exit Sub
                    End If
                Next
                If lbDuplicate = False Then
                    ' The new row is added and committed first, and only then are the cells of
                    ' handle row filled.
                    lousrDpDetails.grVwdpdetails.AddNewRow()
                    lousrDpDetails.grVwdpdetails.UpdateCurrentRow()
                    With lousrDpDetails.grVwdpdetails
                        .SetRowCellValue(row, "CDPCODE", odttable_dp.Rows(0)("CDPCODE").ToString.Trim)
                        .SetRowCellValue(row, "CDPID", odttable_dp.Rows(0)("CDPID").ToString.Trim)
                        .SetRowCellValue(row, "CBENIFICIARYACCOUNT", odttable_dp.Rows(0)("CBENIFICIARYACCOUNT").ToString.Trim)
                        .SetRowCellValue(row, "CEXCHANGECODE", odttable_dp.Rows(0)("CEXCHANGECODE").ToString)
                        .SetRowCellValue(row, "CBENACCOUNT", odttable_dp.Rows(0)("CBENACCOUNT").ToString.Trim)
                        .SetRowCellValue(row, "CPOAGIVEN", odttable_dp.Rows(0)("CPOAGIVEN").ToString.Trim)
                        .SetRowCellValue(row, "CRESTRICT", odttable_dp.Rows(0)("CRESTRICT").ToString.Trim)
                        .SetRowCellValue(row, "CMARGINBENIFIT", odttable_dp.Rows(0)("CMARGINBENIFIT").ToString.Trim)
                        ' NPRODUCTIONCODE and NTRANNUMBER are passed as raw values so they keep
                        ' their database type, while the other columns go in as trimmed strings.
                        .SetRowCellValue(row, "NPRODUCTIONCODE", odttable_dp.Rows(0)("NPRODUCTIONCODE"))
                        .SetRowCellValue(row, "DEL1", odttable_dp.Rows(0)("DEL1").ToString.Trim)
                        .SetRowCellValue(row, "NTRANNUMBER", odttable_dp.Rows(0)("NTRANNUMBER"))
                        .SetRowCellValue(row, "CWMSFIELD", odttable_dp.Rows(0)("CWMSFIELD").ToString.Trim)
                        .SetRowCellValue(row, "CDPRECOVERYFLAG", odttable_dp.Rows(0)("CDPRECOVERYFLAG").ToString.Trim)
                        .SetRowCellValue(row, "COLDRECORD", odttable_dp.Rows(0)("COLDRECORD").ToString.Trim)
                    End With
                End If
                ' Both refreshes are needed so the grid shows the values just written.
                lousrDpDetails.grConDpDetails.RefreshDataSource()
                lousrDpDetails.grVwdpdetails.RefreshData()
            End If
        End If
    End Sub


    ''' <summary>
    ''' For every grid row that matches a dummy DP row on ten columns, sets DEL1 from that row's
    ''' CDEFAULT and the cpoagiven argument. If no dummy client is found, it quietly falls back to
    ''' CurrentCommonClientNumber, so grid rows are compared with the current client's own stored
    ''' rows. Unlike setstockbendp, it shows no message and does not filter on cdefault.
    ''' </summary>
    Private Sub checkdpdetailsfromdummy(ByVal cpoagiven As String)
        Dim rowcount1 As Integer = 0
        Dim lsSql As String = ""
        Dim lskey As String = ""
        Dim lsErrMsg As String = ""
        Dim lsTemp As String = ""
        Dim lidummycommonclientnumber As String = ""
        Dim ntransnumber As Integer = 0
        Dim odttable_dp As New DataTable
        lsSql = ""
        lsSql = "select ncommonclientnumber from tblclmast  where  CCLIENTCODE = '" & Replace(mccassigneddummyrecord, "'", "''") & "' "
        lidummycommonclientnumber = movalidate.GetRecord(lsSql)
        If lidummycommonclientnumber = "" Then
            lidummycommonclientnumber = CurrentCommonClientNumber
        Else
            lidummycommonclientnumber = lidummycommonclientnumber
        End If
        lsSql = ""
        lsSql = lsSql & "Select tblLDClDpDetails.cdpcode,tblLDClDpDetails.cdpid,tblLDClDpDetails.cbenificiaryaccount,tblLDClDpDetails.cexchangecode,tblLDClDpDetails.cbenaccount,"
        lsSql = lsSql & "tblLDClDpDetails.cpoagiven,tblLDClDpDetails.crestrict,tblLDClDpDetails.cmarginbenifit,tblLDClDpDetails.nproductioncode, "
        lsSql = lsSql & "0 as ""DEL"" ,'Y' AS ""DEL1"", tblLDClDpDetails.NTRANNUMBER as ""NTRANNUMBER"" , tblLDClDpDetails.CDEFAULT "
        lsSql = lsSql & " ,tblLDClDpDetails.CWMSField as ""CWMSFIELD"" , tblLDClDpDetails.CDPRECOVERYFLAG as ""CDPRECOVERYFLAG"" , tblLDClDpDetails.ddprecoverydate as ""DDPRECOVERYDATE"" "
        lsSql = lsSql & "from tblLDClDpDetails,ldbo.tblproductinformation@cmldlink "
        lsSql = lsSql & "where tblLDClDpDetails.ncommonclientnumber = " & lidummycommonclientnumber & " "
        lsSql = lsSql & "and tblLDClDpDetails.nproductioncode=ldbo.tblproductinformation.nproductcode "
        lsSql = lsSql & "and ldbo.tblproductinformation.cfirmnumber='" & Replace(CurrentFirmNumber, "'", "''") & "' "
        lsSql = lsSql & "and tblLDClDpDetails.cfirmnumber='" & Replace(CurrentFirmNumber, "'", "''") & "' "
        lsSql = lsSql & "order by tblLDClDpDetails.NTRANNUMBER "
        odttable_dp = LD_DataTable(lsSql, gcUserId, gcUserPass, gcDataString(0), lsErrMsg)
        ' Every dummy row is checked against every grid row without an early exit. A grid row
        ' matched by several dummy rows therefore keeps the DEL1 value set by the last match in
        ' NTRANNUMBER order.
        If odttable_dp.Rows.Count > 0 Then
            For rowcounttable As Integer = 0 To odttable_dp.Rows.Count - 1
                For rowcount As Integer = 0 To lousrDpDetails.grVwdpdetails.RowCount - 1
                    ' All ten columns are compared as trimmed strings, including DDPRECOVERYDATE.
                    ' The date match therefore depends on the grid value and the table value
                    ' turning into the same text.
                    If lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CDPCODE").ToString.Trim = odttable_dp.Rows(rowcounttable)("CDPCODE").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CDPID").ToString.Trim = odttable_dp.Rows(rowcounttable)("CDPID").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CBENIFICIARYACCOUNT").ToString.Trim = odttable_dp.Rows(rowcounttable)("CBENIFICIARYACCOUNT").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CEXCHANGECODE").ToString.Trim = odttable_dp.Rows(rowcounttable)("CEXCHANGECODE").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CBENACCOUNT").ToString.Trim = odttable_dp.Rows(rowcounttable)("CBENACCOUNT").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CMARGINBENIFIT").ToString.Trim = odttable_dp.Rows(rowcounttable)("CMARGINBENIFIT").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "NPRODUCTIONCODE").ToString.Trim = odttable_dp.Rows(rowcounttable)("NPRODUCTIONCODE").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CWMSFIELD").ToString.Trim = odttable_dp.Rows(rowcounttable)("CWMSFIELD").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "CDPRECOVERYFLAG").ToString.Trim = odttable_dp.Rows(rowcounttable)("CDPRECOVERYFLAG").ToString.Trim And lousrDpDetails.grVwdpdetails.GetRowCellValue(rowcount, "DDPRECOVERYDATE").ToString.Trim = odttable_dp.Rows(rowcounttable)("DDPRECOVERYDATE").ToString.Trim Then


                        ' CDEFAULT 'Y' always forces DEL1 to "Y". For example, CDEFAULT 'N' with
                        ' cpoagiven "N" gives DEL1 "N". Any other CDEFAULT value, such as blank,
                        ' leaves DEL1 unchanged.
                        If odttable_dp.Rows(rowcounttable)("CDEFAULT").ToString.Trim = "Y" Then
                            lousrDpDetails.grVwdpdetails.SetRowCellValue(rowcount, "DEL1", "Y")
                        End If
                        If odttable_dp.Rows(rowcounttable)("CDEFAULT").ToString.Trim = "N" Then
                            If cpoagiven = "Y" Then
                                lousrDpDetails.grVwdpdetails.SetRowCellValue(rowcount, "DEL1", "Y")
                            Else
                                lousrDpDetails.grVwdpdetails.SetRowCellValue(rowcount, "DEL1", "N")
                            End If

                        End If
                    End If
                Next
            Next
        End If
    End Sub


    ''' <summary>
    ''' Puts the form into update mode (mCucat = "U") along one of two paths. Branch logins get
    ''' every toolbar item except "New" enabled, and are stopped if the request was already
    ''' verified. Other logins get the section panels of the ticked checkboxes enabled, and then the
    ''' edit controls, unless tblclupdate shows status T or U. If tblclupdate has no row for the
    ''' client, the panels are enabled but the edit controls are not.
    ''' </summary>
    Private Sub frmSubEdit()
        Try
            If gLoginType.ToString.Trim = "Branch" Then
                mCucat = "U"
                ' mitem is typed Object, so name and enabled are resolved by late binding at run
                ' time.
                For Each mitem As Object In brMainMenu.Items
                    If mitem.name = "New" Then

                        mitem.enabled = False
                    Else
                        mitem.enabled = True
                    End If
                Next
                Dim lsqlquery As String = ""
                lsqlquery = ""
                lsqlquery = " SELECT * FROM tblclupdaterequest WHERE CFIRMNUMBER = '" & Replace(CurrentFirmNumber, "'", "''") & "' AND NCOMMONCLIENTNUMBER = " & CurrentCommonClientNumber & "AND " & _
                                " ntrannumber = " & CurrentTransNumber & " and Cstatusflag = 'V' "

                Dim odt_edit As DataTable = GetDataTable(lsqlquery)
                ' A row with status 'V' blocks editing. Otherwise the Branch path ends here
                ' without enabling any section panels.
                If odt_edit.Rows.Count > 0 Then
                    XtraMessageBox.Show("After Verified at H.O. you can not edit the request", "Profile Modification")
                    Exit Sub
                End If
            Else
                mCucat = "U"
                oneditclick = True
                ' oneditclick has just been set True, so each of these checks depends only on its
                ' checkbox.
                If chkContactDetails.Checked = True And oneditclick = True Then
                    loUsrcontactDetails.LayoutControlGroup2.Enabled = True
                End If
                If chkAddressDetails.Checked = True And oneditclick = True Then
                    lousraddressDetails.LayoutControlGroup1.Enabled = True
                End If
                If chkClientDetails.Checked = True And oneditclick = True Then
                    lousrClientDetails.LayoutControlGroup1.Enabled = True
                End If
                If chkSegmentdetails.Checked = True And oneditclick = True Then
                    lousrsegmentdetails.LayoutControlGroup1.Enabled = True
                End If
                If chkbankdetails.Checked = True And oneditclick = True Then
                    lousrBankDetails.LayoutControlGroup1.Enabled = True
                End If
                If chkDpDetails.Checked = True And oneditclick = True Then
                    lousrDpDetails.LayoutControlGroup1.Enabled = True
                End If
                If chkProxyDetails.Checked = True And oneditclick = True Then
                    lousrproxyDetails.LayoutControlGroup1.Enabled = True
                End If
                If chkNomineeDetails.Checked = True And oneditclick = True Then
                    lousrNomineeDetails.LayoutControlGroup1.Enabled = True
                End If
                ' The other-details panel opens if any one of these nine checkboxes is ticked.
                If oneditclick = True And (chkAnnualIncome.Checked = True Or chkauthorequest.Checked = True Or chkclstatus.Checked = True Or chkMarginTrading.Checked = True Or chkMobileTrading.Checked = True Or chkpromotional.Checked = True Or chkOnlineDiet.Checked = True Or chkSchemecode.Checked = True Or chkSebiretain.Checked = True) Then
                    lousrOtherDetails.LayoutControlGroup1.Enabled = True
                End If
                If chkCheckEntry.Checked = True And oneditclick = True Then
                    lousrcheckentry.LayoutControlGroup1.Enabled = True
                End If
                ' This check comes after the panels are enabled, so they stay enabled even when no
                ' client is selected and the method exits.
                If CheckClientSelected(True) = False Then Exit Sub
                Dim lssql As String = ""
                lssql = ""
                lssql = "select cstatusflag from tblclupdate where ntrannumber = '" & CurrentTransNumber & "' and ncommonclientnumber = '" & CurrentCommonClientNumber & "' and cfirmnumber= '" & Replace(CurrentFirmNumber, "'", "''") & "'"
                Dim odttable As DataTable = GetDataTable(lssql)
                Dim lscstatusflag As String = ""
                If odttable.Rows.Count > 0 Then
                    lscstatusflag = odttable.Rows(0)(0).ToString.Trim
                    ' Only "T" and "U" block editing. Any other status, including blank, enables
                    ' the edit controls.
                    If lscstatusflag = "T" Then

                        ZensatroShowMessage("After update in ld you can not edit the data", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

                    ElseIf lscstatusflag = "U" Then
                        ZensatroShowMessage("At Received at HO stage you can not edit the data", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Else
                        mCucat = "U"
                        ' The whole panel is enabled first, and then the identity fields are made
                        ' read-only again, so this order matters.
                        moLdcommFunc.LD_EnableChange(PanelControl2, True)
                        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                        Me.ctxtFormNumber.ReadOnly = True
                        Me.ctxtClientName.ReadOnly = True
                        Me.ctxtLdBackoffCode.ReadOnly = True
                        Me.ctxtPcrNumber.ReadOnly = True
                        Me.leactype.ReadOnly = True
                        ' Checkboxes ticked before edit stay usable and unticked ones are
                        ' disabled, which limits the edit to sections already chosen. The full
                        ' type name is compared exactly, so controls derived from CheckEdit are
                        ' skipped.
                        For Each l As Object In PanelControl2.Controls
                            If l.GetType.FullName = "DevExpress.XtraEditors.CheckEdit" Then
                                If l.checked = True Then
                                    l.enabled = True
                                Else
                                    l.enabled = False
                                End If
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception in either path goes to CatchOperations, leaving the form in whatever
            ' state it had reached.
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the SQL text for each lookup list into one ArrayList and hands it to LD_DataSet in
    ''' a single call. Each string ends with ¥ followed by a name such as TBLSTATE. The DataSet is
    ''' stored in the form-level dst and returned. On an exception the function jumps to moExit
    ''' without assigning getdata, so the caller gets Nothing.
    ''' </summary>
    Function getdata() As DataSet
        Try
            Dim lsSql As String
            Dim lskey As String
            Dim oalSqlQuery As New ArrayList
            Dim oErrMsg As String = String.Empty
            ' The ORDER BY uses the quoted alias, so states sort by their trimmed upper-case text.
            lsSql = "SELECT upper(trim(TBLCCMKRASTATES.CSTATEDESC)) AS ""CCORROSSTATE"" FROM TBLCCMKRASTATES ORDER BY ""CCORROSSTATE""¥TBLSTATE"
            oalSqlQuery.Add(lsSql)

            lsSql = "SELECT upper(trim(CSTATE))  AS  ""CSERVICESTATE""  FROM LDBO.TBLSTATELOOKUP@CMLDLINK¥TBLSERVICESTATE"
            oalSqlQuery.Add(lsSql)

            lsSql = "SELECT CRELATIONSHIPDESC AS CRELATION FROM LDBO.TBLLDRELATIONSHIPLOOKUP@CMLDLINK¥TBLLDPANRELATIONSHIP"
            oalSqlQuery.Add(lsSql)

            ' A fixed list built from dual rows, each carrying a numeric code. For example,
            ' 'Spouse' is 1 and 'AOP/CP' is 4.
            lsSql = "SELECT 'Self' as CRELATION , 0 as crelationnumber  from dual union all " & _
                    "SELECT 'Spouse' as CRELATION  , 1 as crelationnumber from dual union all " & _
                    "SELECT 'Dependent Children' as CRELATION  , 2 as crelationnumber  from dual union all " & _
                    "SELECT 'Dependent Parents' as CRELATION  , 3 as crelationnumber from dual union all " & _
                    " SELECT 'AOP/CP' as CRELATION , 4 as crelationnumber from dual ¥TBLEMAILMOBRELATION"
            oalSqlQuery.Add(lsSql)

            lsSql = "Select 'Sms' as ""CUCCSERVICE"" from dual union all Select 'Email' as ""CUCCSERVICE"" from dual " & _
                      " union all Select 'Sms+Email' as ""CUCCSERVICE"" from dual union all Select 'None' as ""CUCCSERVICE"" from dual¥TBLSERVICE"
            oalSqlQuery.Add(lsSql)
            '*******************************************
            '   TBLCLPERSONALDETAILS
            '*******************************************
            lsSql = "Select ' ' as ""CPREFIX"" from dual union all Select 'M/S' as ""CPREFIX"" from dual union all select 'Master' as ""CPREFIX"" from dual union all select 'Miss' as ""CPREFIX"" from dual "
            lsSql = lsSql & " union all select 'Mr' as ""CPREFIX"" from dual union all select 'Mrs' as ""CPREFIX""  from dual¥TBlPREFIX"
            oalSqlQuery.Add(lsSql)

            lsSql = "Select upper(trim(dpcdsl.tblgeneralcategory.CCATDESC)) as ""FHGENDER"",dpcdsl.tblgeneralcategory.CCATDESC from dpcdsl.tblgeneralcategory@cmcdsllink "
            lsSql = lsSql & " where dpcdsl.tblgeneralcategory.ncatcd=3¥TBLGENDER"

            oalSqlQuery.Add(lsSql)

            lsSql = "SELECT  TRIM(CNATIONALITYDESC) as ""CNATIONALITYDESC"",TRIM(CNATIONALITYCODE) as ""CNATIONALITYCODE"" FROM TBLCCMKRANATIONALITY¥TBLNATIONALITY"
            oalSqlQuery.Add(lsSql)

            lsSql = "SELECT  TRIM(COCCUPATIONDESC) as ""COCCUPATIONDESC"",TRIM(COCCUPATIONCODE) as ""COCCUPATIONCODE"" FROM TBLCCMKRAOCCUPATION¥TBLOCCUPATION"
            oalSqlQuery.Add(lsSql)

            lsSql = "SELECT  trim(CMARITALSTATUSDESC) as ""CMARITALSTATUSDESC"",trim(CMARITALSTATUSCODE) as ""CMARITALSTATUSCODE""  FROM TBLCCMKRAMARITALSTATUS¥TBLMARITALSTATUS"
            oalSqlQuery.Add(lsSql)
            '******************************************
            '   Where Would There Be a Father Spouse Flag
            '******************************************
            lsSql = "Select '01' as ""CFATHERSPOUSEFLAG"" , 'Father' as ""CFATHERSPOUSE"" from dual  " & _
                    " union all select '02' as ""CFATHERSPOUSEFLAG"" , 'Spouse' as ""CRISKCATDESC"" from dual¥TBLFATHERSPOUSE"
            oalSqlQuery.Add(lsSql)


            ' The same prefixes as TBlPREFIX but in upper case, kept as a separate list for the
            ' father or spouse prefix.
            lsSql = "SELECT ' ' AS ""CPREFIX"" FROM DUAL UNION ALL SELECT 'M/S' AS ""CPREFIX"" FROM DUAL UNION ALL SELECT 'MASTER' AS ""CPREFIX"" FROM DUAL UNION ALL SELECT 'MISS' AS ""CPREFIX"" FROM DUAL "
            lsSql = lsSql & " UNION ALL SELECT 'MR' AS ""CPREFIX"" FROM DUAL UNION ALL SELECT 'MRS' AS ""CPREFIX""  FROM DUAL¥TBLFATHERSPPREFIX"
            oalSqlQuery.Add(lsSql)

            lsSql = "select 'Active' as CSTATUS from dual union all select 'Closed' as CSTATUS from dual union all " & _
                    " select 'Dormant' as CSTATUS from dual union all select 'Suspended' as CSTATUS from dual¥TBLLDSTATUS"
            oalSqlQuery.Add(lsSql)

            ' NVL turns null codes and descriptions into a single space, so the list never holds
            ' nulls.
            lsSql = "Select nvl(Trim(caicode),' ')  as CAICODE, nvl(Trim(caidesc),' ')  as CAIDESC from tblccmkraannualincome¥TBLANNUALINCOME"
            oalSqlQuery.Add(lsSql)

            lsSql = "Select 'Daily' as ""CAUTHORIZATIONTYPE"" from dual union all select 'Monthly' as ""CAUTHORIZATIONTYPE"" from dual union all select 'Quarterly' as ""CAUTHORIZATIONTYPE"" from dual¥TBLAUTHOTYPE"
            oalSqlQuery.Add(lsSql)

            ' Plain UNION removes duplicates and does not promise that YES comes before NO.
            lsSql = "select 'YES' AS CKAFFLAG , 'Y' AS CKRAFLAGCODE from dual  union select 'NO' AS CKAFFLAG , 'N' AS CKRAFLAGCODE from dual¥TBLYESNO"
            oalSqlQuery.Add(lsSql)

            ' The last option is a single space, which allows a blank KRA status.
            lsSql = "SELECT 'Register' as CKRASTATUS from dual union all select 'Under process' as CKRASTATUS from dual union all select 'On hold'  as CKRASTATUS from dual union all select 'Reject'  as CKRASTATUS from dual union all select ' ' as CKRASTATUS from dual¥TBLSTOCKKRASTATUS"
            oalSqlQuery.Add(lsSql)

            lsSql = "SELECT 'Single' as CTYPE from dual union all select 'Joint' as CTYPE from dual¥TBLSTOCKHOLDINGTYPE"
            oalSqlQuery.Add(lsSql)

            lsSql = "Select 'Son' as CRELATION from dual UNION ALL select 'Daughter' as CRELATION from dual UNION ALL select 'Spouse' as CRELATION from dual UNION ALL "
            lsSql = lsSql & "Select 'Mother' as CRELATION from dual UNION ALL select 'Father' as CRELATION from dual UNION ALL select 'Brother' as CRELATION from dual UNION ALL "
            lsSql = lsSql & "Select 'Sister' as CRELATION from dual UNION ALL select 'Other' as CRELATION from dual¥TBLPROXYRELATION"
            oalSqlQuery.Add(lsSql)

            lsSql = "Select 'B2B' as CCLIENTPAYCATEGORY from dual union all select 'R-C' as CCLIENTPAYCATEGORY from dual¥TBLPAYCATEGORY"
            oalSqlQuery.Add(lsSql)
            ' oErrMsg is passed to LD_DataSet but not read afterwards, so callers must check the
            ' returned DataSet themselves.
            dst = LD_DataSet(oalSqlQuery, oErrMsg)
            getdata = dst
        Catch ex As Exception
            CatchOperations(ex, Me)
            GoTo moExit
        End Try
moExit:
    End Function

#End Region

End Class
