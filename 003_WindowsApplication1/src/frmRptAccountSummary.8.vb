' Builds and shows an account summary report. The user checks firms, can narrow the report by
' zone, region, branch and user through linked multi-select lists, picks grouping options and a
' date range, and the grid shows counts of accounts punched, opened and rejected and of inward
' entries for each group. Load fills the firm list and the fixed report options. Checking firms
' runs FillCombos to fill the zone, region, branch and user lists, and changing the zone or region
' re-queries the next list down. Refresh gets one Oracle SQL string from LoadDataTable, runs it
' through LD_DataTable with the shared gcUserId, gcUserPass and gcDataString(0) values, and binds
' the result. Option Compare Text makes the = and <> tests on list values in this file
' case-insensitive.
Option Compare Text
Imports DevExpress.Xpo.DB.Exceptions
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Public Class frmRptAccountSummary
    ''' <summary>
    ''' Set to True in cmdExit_Click, and only after the user confirms the exit prompt.
    ''' </summary>
    Private isExiting As Boolean = False
    ''' <summary>
    ''' Appearance schemes read from DevExpress.XtraGrid.Appearances.xml in the application's
    ''' startup folder when the form is built. Its FormatNames fill cboWindowSetting, and LoadScheme
    ''' applies the chosen scheme to the grid view.
    ''' </summary>
    Dim moapp As New DevExpress.XtraGrid.Design.XAppearances(System.Windows.Forms.Application.StartupPath & "\DevExpress.XtraGrid.Appearances.xml")

    ''' <summary>
    ''' Asks for confirmation first. On Yes it re-enables the listed items on frmMenu, closes this
    ''' form and then records an Exit action against mnuldclbrokchange. On No nothing changes and
    ''' the form stays open.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                isExiting = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuldclbrokchange.Enabled = True
                    ' Close is called inside the With block, but the handler carries on
                    ' afterwards, so the audit call below still runs once the form has closed.
                    Me.Close()
                End With
                ' The action is registered only on the Yes path, after the menu items are enabled
                ' and Close has returned.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.[Exit], frmMenu.mnuldclbrokchange)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the filter controls: both dates default to today, the grid is made read-only, and
    ''' the scheme list, firm list and five report options are filled. The zone, region, branch and
    ''' user lists stay empty here, because FillCombos runs only from the firm list's change
    ''' handler.
    ''' </summary>
    Private Sub frmRptAccountSummary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim dtUser As New DataTable
            Dim stSqlQuery As String = ""
            Dim Errormessage As String = String.Empty
            dtpFromdate.DateTime = Today
            dtpToDate.DateTime = Today
            ' The grid is read-only, so the report rows are shown but cannot be edited in place.
            grvAccountSummary.OptionsBehavior.Editable = False
            grvAccountSummary.BestFitColumns()
            cboWindowSetting.Properties.Items.Clear()
            With cboWindowSetting
                .Properties.Items.AddRange(moapp.FormatNames)
                ' A scheme is preselected only when more than one name exists. With exactly one
                ' name nothing is selected. When index 0 is set, the change handler finds no grid
                ' data source yet and does not apply the scheme.
                If .Properties.Items.Count > 1 Then .SelectedIndex = 0
            End With
            ' Firm codes and names come over the cmldlink database link, sorted by name. The
            ' double-quoted aliases keep their mixed case, which is what DisplayMember and
            ' ValueMember below refer to.
            stSqlQuery = " Select tblfirmcreation.CUSERFIRMCODE as ""FirmNumber"", tblfirmcreation.CFIRMNAME as ""FirmName"" from tblfirmcreation@cmldlink "
            stSqlQuery += " order by tblfirmcreation.CFIRMNAME "
            dtUser = LD_DataTable(stSqlQuery, gcUserId, gcUserPass, gcDataString(0), Errormessage)
            ' Once bound, the list shows FirmName, and its EditValue carries the checked
            ' FirmNumber values as one comma-separated string. FillCombos and LoadDataTable split
            ' that string.
            cboFirmNumber.Properties.DataSource = dtUser
            With cboFirmNumber
                .Properties.DisplayMember = "FirmName"
                .Properties.ValueMember = "FirmNumber"
            End With
            ' LoadDataTable searches for these exact captions with String.Contains. If one is
            ' renamed here it must also be renamed there, or its grouping columns disappear from
            ' the report.
            cboReportOption.Properties.Items.Add("Zone Wise")
            cboReportOption.Properties.Items.Add("Region Wise")
            cboReportOption.Properties.Items.Add("Branch Wise")
            cboReportOption.Properties.Items.Add("User Wise")
            cboReportOption.Properties.Items.Add("Date Wise")
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the zone, region, branch and user lists for the firms now checked in cboFirmNumber.
    ''' In each of the first three lists, the cmldlink table is restricted to the checked firms and
    ''' unioned with the two linked sources, which are added without any firm condition. The user
    ''' list always holds every name in dba_users.
    ''' </summary>
    Private Sub FillCombos()
        Try
            Dim dtUser As New DataTable
            Dim stSqlQuery As String = ""
            Dim Errormessage As String = String.Empty
            ' When no firm is checked, nothing is rebuilt and the earlier lists stay bound.
            If cboFirmNumber.EditValue.ToString <> "" Then
                stSqlQuery = "select distinct czocode ""ZoneCode"", cast(czocode as varchar2(30)) || ' - ' || czoname ""ZoneDesc"" from tblzonalmaster@cmldlink"
                ' Splits the comma-separated EditValue and trims each part, so that a value such
                ' as "01, 02" becomes {"01","02"} with no leading space on the second code.
                Dim stfirmnumber As String() = Array.ConvertAll(Of String, String)(cboFirmNumber.EditValue.ToString().Split(","), Function(s) s.Trim())
                stSqlQuery += " where CFirmNumber in("
                For i As Integer = 0 To UBound(stfirmnumber)
                    ' Each code is put in single quotes, with any quote inside it doubled so it
                    ' stays within the literal, and a comma follows.
                    stSqlQuery += "'" & stfirmnumber(i).ToString().Replace("'", "''") & "',"
                Next
                ' Drops the trailing comma and closes the list. For firms 01 and 02 the text ends
                ' in where CFirmNumber in('01','02').
                stSqlQuery = stSqlQuery.Substring(0, Len(stSqlQuery) - 1) & ")"
                ' The two linked zone sources are appended with no WHERE clause, so they add their
                ' zones whatever firms are checked.
                stSqlQuery += " Union All select distinct czocode ""ZoneCode"", cast(czocode as varchar2(30)) || ' - ' || czoname ""ZoneDesc"" from dpnsdl.tblzonemaster@cmnsdllink"
                ' This branch returns the bare zone name as ZoneDesc, while the other two build
                ' "code - name".
                stSqlQuery += " Union All select distinct czocode ""ZoneCode"", czoname ""ZoneDesc"" from dpcdsl.tblzonemaster@cmcdsllink"
                dtUser = LD_DataTable(stSqlQuery, gcUserId, gcUserPass, gcDataString(0), Errormessage)
                cboZone.Properties.DataSource = dtUser
                With cboZone
                    .Properties.DisplayMember = "ZoneDesc"
                    .Properties.ValueMember = "ZoneCode"
                End With
                ' Region list, built the same way: the cmldlink table filtered by the checked
                ' firms, then the two linked region tables unfiltered.
                stSqlQuery = " select Distinct CroCode ""RegionCode"", cast(CroCode as varchar2(30)) || ' - ' || CRoName ""RegionDesc"" from tblregionmaster@cmldlink"
                If cboFirmNumber.EditValue.ToString <> "" Then
                    stSqlQuery += " where CFirmNumber in("
                    For i As Integer = 0 To UBound(stfirmnumber)
                        stSqlQuery += "'" & stfirmnumber(i).ToString().Replace("'", "''") & "',"
                    Next
                    stSqlQuery = stSqlQuery.Substring(0, Len(stSqlQuery) - 1) & ")"
                End If
                stSqlQuery += " Union All select Distinct CroCode ""RegionCode"", cast(CroCode as varchar2(30)) || ' - ' || CRoName ""RegionDesc"" from dpcdsl.tblregionmaster@ cmcdsllink "
                stSqlQuery += " Union All select Distinct CroCode ""RegionCode"", cast(CroCode as varchar2(30)) || ' - ' || CRoName ""RegionDesc"" from dpnsdl.tblregionmaster@ cmnsdllink"
                dtUser = LD_DataTable(stSqlQuery, gcUserId, gcUserPass, gcDataString(0), Errormessage)
                cboRegion.Properties.DataSource = dtUser
                With cboRegion
                    .Properties.DisplayMember = "RegionDesc"
                    .Properties.ValueMember = "RegionCode"
                End With

                ' Branch list, built the same way. The local table's firm column here is
                ' FirmNumber rather than CFirmNumber.
                stSqlQuery = "Select Distinct BranchCode ""BranchCode"",cast(BranchCode as varchar2(30)) || ' - ' || BranchName ""BranchnDesc"" from branch@cmldlink "
                If cboFirmNumber.EditValue.ToString <> "" Then
                    stSqlQuery += " where FirmNumber in("
                    For i As Integer = 0 To UBound(stfirmnumber)
                        stSqlQuery += "'" & stfirmnumber(i).ToString().Replace("'", "''") & "',"
                    Next
                    stSqlQuery = stSqlQuery.Substring(0, Len(stSqlQuery) - 1) & ")"
                End If
                ' The linked branches alias their code as CBranchCode, but a UNION takes its
                ' column names from its first SELECT. The result column is therefore still
                ' BranchCode, which matches ValueMember.
                stSqlQuery += " Union all select Distinct CBranchCode ""CBranchCode"",cast(CBranchCode as varchar2(30)) || ' - ' || CBranchName ""BranchnDesc"" from dpcdsl.tblbranchmaster@cmcdsllink "
                stSqlQuery += " Union all select Distinct CBranchCode ""CBranchCode"",cast(CBranchCode as varchar2(30)) || ' - ' || CBranchName ""BranchnDesc""  from dpnsdl.tblbranchmaster@cmnsdllink"
                dtUser = LD_DataTable(stSqlQuery, gcUserId, gcUserPass, gcDataString(0), Errormessage)
                cboBranch.Properties.DataSource = dtUser
                With cboBranch
                    .Properties.DisplayMember = "BranchnDesc"
                    .Properties.ValueMember = "BranchCode"
                End With

                ' Lists every account name in dba_users. The column is unquoted, so Oracle returns
                ' it upper-cased as USERNAME, and DisplayMember and ValueMember must use that
                ' spelling.
                stSqlQuery = "Select Distinct UserName from dba_users"
                dtUser = LD_DataTable(stSqlQuery, gcUserId, gcUserPass, gcDataString(0), Errormessage)
                cboUser.Properties.DataSource = dtUser
                With cboUser
                    .Properties.DisplayMember = "USERNAME"
                    .Properties.ValueMember = "USERNAME"
                End With
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When zones are checked, reloads the region list from all three sources with only the regions
    ''' whose zone is checked. If every zone is checked, no condition is added and all regions come
    ''' back.
    ''' </summary>
    Private Sub cboZone_Properties_EditValueChanged(sender As Object, e As EventArgs) Handles cboZone.EditValueChanged
        Try
            If cboZone.EditValue <> "" Then
                Dim dtUser As New DataTable
                Dim stSqlQuery As String = String.Empty
                Dim Errormessage As String = String.Empty
                Dim stZone As String()
                Dim iSelected As Integer = 0
                Dim icount As Integer = 0
                stSqlQuery = "Select Distinct cast(CROCODE as varchar2(30)) || ' - ' || CRONAME ""RegionDesc"", CROCODE ""RegionCode"" From tblregionmaster@cmldlink"
                Dim stRegion As String = cboZone.EditValue.ToString()
                ' Splits the checked zone codes on commas and trims each part, as in FillCombos.
                stZone = Array.ConvertAll(Of String, String)(stRegion.Split(","), Function(s) s.Trim())
                ' iSelected is compared with icount to detect "everything checked". For example, 3
                ' of 3 zones adds no WHERE clause, while 'A' and 'B' out of 3 add where CZOCODE
                ' in('A','B').
                iSelected = stZone.Count
                icount = cboZone.Properties.Items.Count
                ' A WHERE clause applies to only one SELECT, so the same condition is built again
                ' after each UNION ALL branch. That way all three sources are narrowed alike.
                If cboZone.EditValue.ToString() <> "" And iSelected <> icount Then
                    stSqlQuery += " where CZOCODE in("
                    For i As Integer = 0 To UBound(stZone)
                        stSqlQuery += "'" & stZone(i).ToString().Replace("'", "''") & "',"
                    Next
                    stSqlQuery = stSqlQuery.Substring(0, Len(stSqlQuery) - 1) & ")"
                End If

                ' Second source. It gets its own copy of the zone condition below, matched on its
                ' own CZOCODE column.
                stSqlQuery += " Union all Select Distinct cast(CROCODE as varchar2(30)) || ' - ' || CRONAME ""RegionDesc"", CROCODE ""RegionCode"" From dpcdsl.tblregionmaster@cmcdsllink"

                If cboZone.EditValue.ToString() <> "" And iSelected <> icount Then
                    stSqlQuery += " where CZOCODE in("
                    For i As Integer = 0 To UBound(stZone)
                        stSqlQuery += "'" & stZone(i).ToString().Replace("'", "''") & "',"
                    Next
                    stSqlQuery = stSqlQuery.Substring(0, Len(stSqlQuery) - 1) & ")"
                End If

                ' Third source, narrowed the same way.
                stSqlQuery += " Union all Select Distinct cast(CROCODE as varchar2(30)) || ' - ' || CRONAME ""RegionDesc"", CROCODE ""RegionCode"" From dpnsdl.tblregionmaster@cmnsdllink"

                If cboZone.EditValue.ToString() <> "" And iSelected <> icount Then
                    stSqlQuery += " where CZOCODE in("
                    For i As Integer = 0 To UBound(stZone)
                        stSqlQuery += "'" & stZone(i).ToString().Replace("'", "''") & "',"
                    Next
                    stSqlQuery = stSqlQuery.Substring(0, Len(stSqlQuery) - 1) & ")"
                End If

                ' The new table replaces the region list that FillCombos bound, so the region
                ' choices now follow the zone choice.
                dtUser = LD_DataTable(stSqlQuery, gcUserId, gcUserPass, gcDataString(0), Errormessage)
                cboRegion.Properties.DataSource = dtUser
                With cboRegion
                    .Properties.DisplayMember = "RegionDesc"
                    .Properties.ValueMember = "RegionCode"
                End With
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' When regions are checked, reloads the branch list from all three sources with only the
    ''' branches whose region code is checked. If every region is checked, all branches are
    ''' returned.
    ''' </summary>
    Private Sub cboRegion_EditValueChanged(sender As Object, e As EventArgs) Handles cboRegion.EditValueChanged
        Try
            If cboRegion.EditValue <> "" Then
                Dim dtUser As New DataTable
                Dim stSqlQuery As String = ""
                Dim Errormessage As String = String.Empty
                Dim stRegion As String()
                Dim iSelected As Integer
                Dim icount As Integer = 0
                Dim stRegionCode As String = cboRegion.EditValue.ToString()
                ' Region codes are split on commas and trimmed, so "R1, R2" gives {"R1","R2"}.
                stRegion = Array.ConvertAll(Of String, String)(stRegionCode.Split(","), Function(s) s.Trim())
                ' If the count of checked codes equals the list's item count, every region is
                ' treated as checked and no filter is added.
                iSelected = stRegion.Count
                icount = cboRegion.Properties.Items.Count
                stSqlQuery = "Select Distinct cast(BRANCHCODE as varchar2(30)) || ' - ' || BRANCHNAME ""BranchnDesc"", BRANCHCODE ""BranchCode"" From branch@cmldlink"
                ' Each of the three SELECTs gets its own CROCODE condition, because a WHERE clause
                ' does not carry across UNION ALL.
                If cboRegion.EditValue.ToString() <> "" And iSelected <> icount Then
                    stSqlQuery += " where CROCODE in("
                    For i As Integer = 0 To UBound(stRegion)
                        stSqlQuery += "'" & stRegion(i).ToString().Replace("'", "''") & "',"
                    Next
                    stSqlQuery = stSqlQuery.Substring(0, Len(stSqlQuery) - 1) & ")"
                End If
                stSqlQuery += " Union All Select Distinct cast(CBRANCHCODE as varchar2(30)) || ' - ' || CBRANCHNAME ""BranchnDesc"", CBRANCHCODE ""BranchCode"" From dpcdsl.tblbranchmaster@cmcdsllink"
                If cboRegion.EditValue.ToString() <> "" And iSelected <> icount Then
                    stSqlQuery += " where CROCODE in("
                    For i As Integer = 0 To UBound(stRegion)
                        stSqlQuery += "'" & stRegion(i).ToString().Replace("'", "''") & "',"
                    Next
                    stSqlQuery = stSqlQuery.Substring(0, Len(stSqlQuery) - 1) & ")"
                End If
                stSqlQuery += " Union All Select Distinct cast(CBRANCHCODE as varchar2(30)) || ' - ' || CBRANCHNAME ""BranchnDesc"", CBRANCHCODE ""BranchCode"" From dpnsdl.tblbranchmaster@cmnsdllink"
                If cboRegion.EditValue.ToString() <> "" And iSelected <> icount Then
                    stSqlQuery += " where CROCODE in("
                    For i As Integer = 0 To UBound(stRegion)
                        stSqlQuery += "'" & stRegion(i).ToString().Replace("'", "''") & "',"
                    Next
                    stSqlQuery = stSqlQuery.Substring(0, Len(stSqlQuery) - 1) & ")"
                End If
                ' The branch list is rebound with the narrowed rows. It keeps BranchCode as its
                ' value column, so LoadDataTable receives branch codes.
                dtUser = LD_DataTable(stSqlQuery, gcUserId, gcUserPass, gcDataString(0), Errormessage)
                cboBranch.Properties.DataSource = dtUser
                With cboBranch
                    .Properties.DisplayMember = "BranchnDesc"
                    .Properties.ValueMember = "BranchCode"
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checks that at least one firm and one report option are chosen, builds the query with
    ''' LoadDataTable, runs it and binds the result to the grid. Otherwise it shows a message.
    ''' SetGridFeatures is applied after every path, including the ones that fail validation.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Dim Errormessage As String
        grvAccountSummary.BestFitColumns()
        Dim SqlQury As String = ""
        Dim dtDetail As New DataTable
        ' Header auto-height is turned off before loading. The loop below sets wrap and a fixed
        ' width instead.
        grvAccountSummary.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.False
        Try
            ' These checks use Option Compare Text. An empty EditValue skips the query and shows
            ' the matching prompt instead.
            If cboFirmNumber.EditValue <> "" Then
                If cboReportOption.EditValue <> "" Then
                    ' LoadDataTable reads every filter list, both dates and the report options at
                    ' this moment, so the query reflects the controls as they are when Refresh is
                    ' clicked.
                    SqlQury = LoadDataTable()
                    dtDetail = New DataTable
                    ' The wait indicator is switched on before the query runs and switched off in
                    ' each of the three outcomes below.
                    WaitForm.Instance("Loading...") = True
                    dtDetail = LD_DataTable(SqlQury, gcUserId, gcUserPass, gcDataString(0), Errormessage)
                    ' Clearing the columns lets the grid build a fresh set from the new table. The
                    ' table's columns change with the report options chosen, so old columns must
                    ' not be reused.
                    grvAccountSummary.Columns.Clear()
                    If Not IsNothing(dtDetail) Then
                        If dtDetail.Rows.Count > 0 Then
                            grAccountSummary.DataSource = dtDetail
                            ' This is the row count after the pivot, so it counts report groups
                            ' (for example, one row per zone and date), not accounts.
                            lblTotal.Text = dtDetail.Rows.Count
                            ' Grid columns are addressed by the table's column positions, which
                            ' relies on the freshly generated columns matching the table one to
                            ' one. Each gets width 105 and wrapped, centred headers.
                            For i As Integer = 0 To dtDetail.Columns.Count - 1
                                grvAccountSummary.Columns(i).Width = 105
                                grvAccountSummary.Columns(i).AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                                grvAccountSummary.Columns(i).AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                                grvAccountSummary.Columns(i).AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                            Next
                            WaitForm.Instance("Connecting...") = False
                        Else
                            WaitForm.Instance("Connecting...") = False
                            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                        End If
                    Else
                        WaitForm.Instance("Connecting...") = False
                        XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                    End If
                Else
                    XtraMessageBox.Show("Please select at least one report option", "ZENSATRO")
                End If
            Else
                XtraMessageBox.Show("Please select at least one firmnumber", "ZENSATRO")
            End If
            ' Runs whether or not data was loaded.
            SetGridFeatures(grvAccountSummary)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Returns one Oracle query that counts four kinds of events in the date range for each chosen
    ''' grouping: accounts punched by open date, accounts opened by first transmit date with status
    ''' 'T', rejections by latest audit change into 'R', and inward entries by entry date with
    ''' document type '1'. Two CTEs map records to branch, region, zone and creating user: tblMain
    ''' for client master rows and tblInwardDetails for inward rows. On an exception,
    ''' CatchOperations runs and the function returns Nothing.
    ''' </summary>
    Private Function LoadDataTable() As String
        Dim stsqlquery As String
        Try
            Dim stFirmNumber As String() = cboReportOption.EditValue.ToString().Split(",")
            stsqlquery = ""
            ' tblMain: for each common client number, its branch, region, zone and user, taken
            ' from three sources joined with FULL OUTER JOIN.
            stsqlquery += "WITH tblMain As("
            ' COALESCE takes the first non-null value of the three sources. A client found in the
            ' local source therefore keeps the local branch, region, zone and user, even if a
            ' linked source also has it.
            stsqlquery += "                  select COALESCE(ldDetails.NCOMMONCLIENTNUMBER,cdslDetails.NCOMMONCLIENTNUMBER,nsdlDetails.NCOMMONCLIENTNUMBER) NCOMMONCLIENTNUMBER,"
            stsqlquery += "                         COALESCE(ldDetails.BRANCHCODE,cdslDetails.CBRANCHCODE,nsdlDetails.CBRANCHCODE) BranchCode,"
            stsqlquery += "                         COALESCE(ldDetails.BRANCHNAME,cdslDetails.CBRANCHNAME,nsdlDetails.CBRANCHNAME) BranchName,"
            stsqlquery += "                         COALESCE(ldDetails.CROCODE,cdslDetails.CROCODE,nsdlDetails.CROCODE) RegionCode,"
            stsqlquery += "                         COALESCE(ldDetails.CRONAME,cdslDetails.CRONAME,nsdlDetails.CRONAME) RegionName,"
            stsqlquery += "                         COALESCE(ldDetails.CZOCODE,cdslDetails.CZOCODE,nsdlDetails.CZOCODE) ZoneCode,"
            stsqlquery += "                         COALESCE(ldDetails.CZONAME,cdslDetails.CZONAME,nsdlDetails.CZONAME) ZoneName,"
            stsqlquery += "                         COALESCE(ldDetails.UserName,cdslDetails.UserName,nsdlDetails.UserName) UserCode"
            stsqlquery += "                  from("
            ' Local source: client master rows linked through tblldcldpbank to branch, region and
            ' zone over cmldlink, matched on firm at each step and limited to the listed account
            ' types.
            stsqlquery += "                         select DISTINCT A.NCOMMONCLIENTNUMBER,C.BRANCHCODE,C.BRANCHNAME,D.CROCODE,D.CRONAME,E.CZOCODE,E.CZONAME,U.UserName "
            stsqlquery += "                         from tblclmast A "
            stsqlquery += "                         JOIN tblldcldpbank B ON A.NCOMMONCLIENTNUMBER = B.NCOMMONCLIENTNUMBER "
            stsqlquery += "                         JOIN branch@cmldlink C ON B.CBRANCHCODE = C.BRANCHCODE AND B.CFIRMNUMBER = C.FIRMNUMBER "
            stsqlquery += "                         JOIN tblregionmaster@cmldlink D ON C.CROCODE = D.CROCODE AND C.FIRMNUMBER = D.CFIRMNUMBER "
            stsqlquery += "                         JOIN tblzonalmaster@cmldlink E ON D.czocode = E.czocode AND D.CFIRMNUMBER = E.CFIRMNUMBER "
            ' cmaker is compared with the user name right-padded with spaces to ten characters.
            ' For example, 'ABC' becomes 'ABC' followed by seven spaces, so cmaker must be stored
            ' in that padded form to match.
            stsqlquery += "                         JOIN dba_users U ON A.cmaker = rpad(U.UserName, 10)"
            stsqlquery += "                         WHERE A.NACCOUNTTYPE IN(1,3,5)"
            ' The split here does not trim; each part is wrapped in SQL trim() instead, which
            ' removes the space the list separator leaves before each value.
            Dim stZone As String() = cboZone.EditValue.ToString().Split(",")
            ' A filter is added only when some, but not all, values are checked.
            ' GetCheckedValues.Count equal to Items.Count means everything is checked and no
            ' condition is needed. The same rule repeats for every list and every source below.
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                stsqlquery += "                          and trim(E.czocode) in("
                For Each n As String In stZone
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                ' The string "0" is converted to the integer start index. The call drops the final
                ' comma before the closing parenthesis is added.
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If

            Dim stRegion As String() = cboRegion.EditValue.ToString().Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                stsqlquery += "                          and trim(D.crocode) in("
                For Each n As String In stRegion
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            Dim stBranch As String() = cboBranch.EditValue.ToString().Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                stsqlquery += "                          and trim(C.branchcode) in("
                For Each n As String In stBranch
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            Dim stUser As String() = cboUser.EditValue.ToString().Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                stsqlquery += "                          and trim(U.UserName) in("
                For Each n As String In stUser
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            Dim stActiveitem As String() = cboFirmNumber.EditValue.ToString().Split(",")
            ' The firm condition is placed in this first source only. The two linked sources in
            ' tblMain have no firm filter.
            If cboFirmNumber.EditValue <> "" And cboFirmNumber.Properties.Items.GetCheckedValues.Count <> cboFirmNumber.Properties.Items.Count Then
                stsqlquery += "                          and trim(b.cfirmnumber) in("
                For Each n As String In stActiveitem
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stsqlquery += "                  )ldDetails"
            ' A full outer join keeps clients found in any one source. Columns from a source that
            ' has no row for the client are null, and the COALESCE above fills them from the next
            ' source.
            stsqlquery += "                  Full Outer Join"
            stsqlquery += "                  ("
            ' Second source: client master rows linked through tblcdslcldetails to the linked
            ' company, branch, region and zone tables, matched on nfirmnumber.
            stsqlquery += "                      select DISTINCT F.NCOMMONCLIENTNUMBER,I.CBRANCHCODE,I.CBRANCHNAME,J.CROCODE,J.CRONAME,K.CZOCODE,K.CZONAME,U.UserName "
            stsqlquery += "                      from tblclmast F "
            stsqlquery += "                      JOIN tblcdslcldetails G ON F.NCOMMONCLIENTNUMBER = G.NCOMMONCLIENTNUMBER "
            stsqlquery += "                      JOIN dpcdsl.tblcompanymaster@cmcdsllink H ON G.NDPID = H.ndpid "
            stsqlquery += "                      JOIN dpcdsl.tblbranchmaster@cmcdsllink I ON G.CBRANCHCODE = I.CBRANCHCODE AND I.nfirmnumber = H.nfirmnumber "
            stsqlquery += "                      JOIN dpcdsl.tblregionmaster@cmcdsllink J ON I.CROCODE = J.CROCODE AND I.nfirmnumber = J.nfirmnumber "
            stsqlquery += "                      JOIN dpcdsl.tblzonemaster@cmcdsllink K ON K.CZOCODE = J.CZOCODE AND K.nfirmnumber = J.nfirmnumber "
            stsqlquery += "                      JOIN dba_users U ON F.cmaker = rpad(U.UserName, 10) "
            stsqlquery += "                      WHERE F.NAccountType IN(2,6,7)"
            stZone = cboZone.EditValue.ToString().Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                stsqlquery += "                        and trim(K.czocode) in("
                For Each n As String In stZone
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If

            stRegion = cboRegion.EditValue.ToString().Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                stsqlquery += "                       and trim(J.crocode) in("
                For Each n As String In stRegion
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stBranch = cboBranch.EditValue.ToString().Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                stsqlquery += "                      and trim(I.CBRANCHCODE) in("
                For Each n As String In stBranch
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stUser = cboUser.EditValue.ToString().Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                stsqlquery += "                     and trim(U.UserName) in("
                For Each n As String In stUser
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            ' This source joins on the local source's common client number.
            stsqlquery += "                  )cdslDetails on ldDetails.NCOMMONCLIENTNUMBER = cdslDetails.NCOMMONCLIENTNUMBER"
            stsqlquery += "                  Full Outer Join"
            stsqlquery += "                  ("
            ' Third source: client master rows linked through tblnsdlcldetails to the other linked
            ' company, branch, region and zone tables, for account type 4.
            stsqlquery += "                        SELECT DISTINCT L.NCOMMONCLIENTNUMBER,O.CBRANCHCODE,O.CBRANCHNAME,P.CROCODE,P.CRONAME,Q.CZOCODE,Q.CZONAME,U.UserName "
            stsqlquery += "                        FROM tblclmast L "
            stsqlquery += "                        JOIN tblnsdlcldetails M ON L.NCOMMONCLIENTNUMBER = M.NCOMMONCLIENTNUMBER "
            stsqlquery += "                        JOIN dpnsdl.tblcompanymaster@cmnsdllink N ON M.CDPID = N.CDPID "
            stsqlquery += "                        JOIN dpnsdl.tblbranchmaster@cmnsdllink O ON M.CBRANCHCODE = O.CBRANCHCODE AND O.nfirmnumber = N.nfirmnumber "
            stsqlquery += "                        JOIN dpnsdl.tblregionmaster@cmnsdllink P ON O.CROCODE = P.CROCODE AND N.nfirmnumber = P.nfirmnumber "
            stsqlquery += "                        JOIN dpnsdl.tblzonemaster@cmnsdllink Q ON Q.CZOCODE = P.CZOCODE AND Q.nfirmnumber = N.nfirmnumber "
            stsqlquery += "                        JOIN dba_users U ON L.cmaker = rpad(U.UserName, 10) "
            stsqlquery += "                        WHERE L.NACCOUNTTYPE = 4 "
            stZone = cboZone.EditValue.ToString().Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                stsqlquery += "                          and trim(Q.czocode) in("
                For Each n As String In stZone
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If

            stRegion = cboRegion.EditValue.ToString().Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                stsqlquery += "                          and trim(P.crocode) in("
                For Each n As String In stRegion
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stBranch = cboBranch.EditValue.ToString().Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                stsqlquery += "                         and trim(O.CBRANCHCODE) in("
                For Each n As String In stBranch
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stUser = cboUser.EditValue.ToString().Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                stsqlquery += "                         and trim(U.UserName) in("
                For Each n As String In stUser
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            ' The third source is also matched against ldDetails, so its rows join through the
            ' local source's client number.
            stsqlquery += "                  )nsdlDetails on ldDetails.NCOMMONCLIENTNUMBER = nsdlDetails.NCOMMONCLIENTNUMBER"
            stsqlquery += ")"
            ' tblInwardDetails: the same three-source pattern for tblclientinward rows. It is
            ' keyed on Cclientcode rather than the common client number, and its branches are
            ' joined by branch code.
            stsqlquery += ",tblInwardDetails As"
            stsqlquery += "("
            stsqlquery += "    select COALESCE(ldDetails.Cclientcode,cdslDetails.Cclientcode,nsdlDetails.Cclientcode) Cclientcode,"
            stsqlquery += "           COALESCE(ldDetails.BRANCHCODE,cdslDetails.CBRANCHCODE,nsdlDetails.CBRANCHCODE) BranchCode,"
            stsqlquery += "           COALESCE(ldDetails.BRANCHNAME,cdslDetails.CBRANCHNAME,nsdlDetails.CBRANCHNAME) BranchName,"
            stsqlquery += "           COALESCE(ldDetails.CROCODE,cdslDetails.CROCODE,nsdlDetails.CROCODE) RegionCode,"
            stsqlquery += "           COALESCE(ldDetails.CRONAME,cdslDetails.CRONAME,nsdlDetails.CRONAME) RegionName,"
            stsqlquery += "           COALESCE(ldDetails.CZOCODE,cdslDetails.CZOCODE,nsdlDetails.CZOCODE) ZoneCode,"
            stsqlquery += "           COALESCE(ldDetails.CZONAME,cdslDetails.CZONAME,nsdlDetails.CZONAME) ZoneName,"
            stsqlquery += "           COALESCE(ldDetails.UserName,cdslDetails.UserName,nsdlDetails.UserName) UserCode"
            stsqlquery += "    from"
            stsqlquery += "    ("
            stsqlquery += "        select DISTINCT A.Cclientcode,C.BRANCHCODE,C.BRANCHNAME,D.CROCODE,D.CRONAME,E.CZOCODE,E.CZONAME,U.UserName "
            stsqlquery += "        from tblclientinward A "
            ' The local branch join uses only the branch code. The firm condition further down
            ' restricts C.firmnumber instead.
            stsqlquery += "        JOIN branch@cmldlink C ON A.CBRANCHCODE = C.BRANCHCODE "
            stsqlquery += "        JOIN tblregionmaster@cmldlink D ON C.CROCODE = D.CROCODE AND C.FIRMNUMBER = D.CFIRMNUMBER "
            stsqlquery += "        JOIN tblzonalmaster@cmldlink E ON D.czocode = E.czocode AND D.CFIRMNUMBER = E.CFIRMNUMBER "
            stsqlquery += "        JOIN dba_users U ON A.cmaker = rpad(U.UserName, 10) "
            stsqlquery += "        WHERE A.NACCOUNTTYPE IN(1,3,5) "
            stZone = cboZone.EditValue.ToString().Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                stsqlquery += "          and trim(E.czocode) in("
                For Each n As String In stZone
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If

            stRegion = cboRegion.EditValue.ToString().Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                stsqlquery += "          and trim(D.crocode) in("
                For Each n As String In stRegion
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stBranch = cboBranch.EditValue.ToString().Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                stsqlquery += "         and trim(C.branchcode) in("
                For Each n As String In stBranch
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stUser = cboUser.EditValue.ToString().Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                stsqlquery += "         and trim(U.UserName) in("
                For Each n As String In stUser
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            ' As in tblMain, only this local inward source is narrowed by firm.
            stActiveitem = cboFirmNumber.EditValue.ToString().Split(",")
            If cboFirmNumber.EditValue <> "" And cboFirmNumber.Properties.Items.GetCheckedValues.Count <> cboFirmNumber.Properties.Items.Count Then
                stsqlquery += "         and trim(C.firmnumber) in("
                For Each n As String In stActiveitem
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stsqlquery += "    )ldDetails"
            stsqlquery += "    Full Outer Join"
            stsqlquery += "    ("
            ' Linked inward source, with no company table. The branch is matched on code alone,
            ' and region and zone are matched on nfirmnumber.
            stsqlquery += "        select DISTINCT F.Cclientcode,I.CBRANCHCODE,I.CBRANCHNAME,J.CROCODE,J.CRONAME,K.CZOCODE,K.CZONAME,U.UserName"
            stsqlquery += "        from tblclientinward F"
            stsqlquery += "        JOIN dpcdsl.tblbranchmaster@cmcdsllink I ON F.CBRANCHCODE = I.CBRANCHCODE "
            stsqlquery += "        JOIN dpcdsl.tblregionmaster@cmcdsllink J ON I.CROCODE = J.CROCODE AND I.nfirmnumber = J.nfirmnumber"
            stsqlquery += "        JOIN dpcdsl.tblzonemaster@cmcdsllink K ON K.CZOCODE = J.CZOCODE AND K.nfirmnumber = J.nfirmnumber "
            stsqlquery += "        JOIN dba_users U ON F.cmaker = rpad(U.UserName, 10) "
            stsqlquery += "        WHERE F.NAccountType IN(2,6,7) "
            stZone = cboZone.EditValue.ToString().Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                stsqlquery += "          and trim(K.czocode) in("
                For Each n As String In stZone
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If

            stRegion = cboRegion.EditValue.ToString().Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                stsqlquery += "          and trim(J.crocode) in("
                For Each n As String In stRegion
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stBranch = cboBranch.EditValue.ToString().Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                stsqlquery += "         and trim(I.CBRANCHCODE) in("
                For Each n As String In stBranch
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stUser = cboUser.EditValue.ToString().Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                stsqlquery += "         and trim(U.UserName) in("
                For Each n As String In stUser
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            ' Inward sources are matched on client code, with the third one also matched against
            ' ldDetails.
            stsqlquery += ")cdslDetails on ldDetails.Cclientcode = cdslDetails.Cclientcode"
            stsqlquery += " Full Outer Join"
            stsqlquery += "("
            stsqlquery += "    SELECT DISTINCT L.Cclientcode,O.CBRANCHCODE,O.CBRANCHNAME,P.CROCODE,P.CRONAME,Q.CZOCODE,Q.CZONAME,U.UserName "
            ' Third inward source, for account type 4.
            stsqlquery += "    FROM tblclientinward L"
            stsqlquery += "    JOIN dpnsdl.tblbranchmaster@cmnsdllink O ON L.CBRANCHCODE = O.CBRANCHCODE "
            stsqlquery += "    JOIN dpnsdl.tblregionmaster@cmnsdllink P ON O.CROCODE = P.CROCODE AND O.nfirmnumber = P.nfirmnumber "
            stsqlquery += "    JOIN dpnsdl.tblzonemaster@cmnsdllink Q ON Q.CZOCODE = P.CZOCODE AND Q.nfirmnumber = P.nfirmnumber "
            stsqlquery += "    JOIN dba_users U ON L.cmaker = rpad(U.UserName, 10) "
            stsqlquery += "    WHERE L.NACCOUNTTYPE = 4"
            stZone = cboZone.EditValue.ToString().Split(",")
            If cboZone.EditValue <> "" And cboZone.Properties.Items.GetCheckedValues.Count <> cboZone.Properties.Items.Count Then
                stsqlquery += "                          and trim(Q.czocode) in("
                For Each n As String In stZone
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If

            stRegion = cboRegion.EditValue.ToString().Split(",")
            If cboRegion.EditValue <> "" And cboRegion.Properties.Items.GetCheckedValues.Count <> cboRegion.Properties.Items.Count Then
                stsqlquery += "                          and trim(P.crocode) in("
                For Each n As String In stRegion
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stBranch = cboBranch.EditValue.ToString().Split(",")
            If cboBranch.EditValue <> "" And cboBranch.Properties.Items.GetCheckedValues.Count <> cboBranch.Properties.Items.Count Then
                stsqlquery += "                         and trim(O.CBRANCHCODE) in("
                For Each n As String In stBranch
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If
            stUser = cboUser.EditValue.ToString().Split(",")
            If cboUser.EditValue <> "" And cboUser.Properties.Items.GetCheckedValues.Count <> cboUser.Properties.Items.Count Then
                stsqlquery += "                         and trim(U.UserName) in("
                For Each n As String In stUser
                    stsqlquery += "trim('" & n.Replace("'", "''") & "'),"
                Next
                stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
                stsqlquery += ")"
            End If

            stsqlquery += ")nsdlDetails on ldDetails.Cclientcode = nsdlDetails.Cclientcode"
            stsqlquery += ")"
            ' Final query: four SELECTs joined by UNION ALL and wrapped as tblFinal for the PIVOT.
            ' Each grouping column is added under the same condition and in the same order (zone,
            ' region, branch, user, date) in all four. This keeps the union's columns lined up.
            stsqlquery += "SELECT * FROM ("
            stsqlquery += " SELECT "
            ' String.Contains is not affected by Option Compare Text, so the captions must match
            ' the ones added in Load exactly, including case.
            If cboReportOption.EditValue.ToString().Contains("Zone Wise") Then
                stsqlquery += "  B.ZoneCode ""ZoneCode"",B.ZoneName ""ZoneName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Region Wise") Then
                stsqlquery += "  B.RegionCode as ""RegionCode"",B.RegionName as ""RegionName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Branch Wise") Then
                stsqlquery += "  B.BranchCode as ""BranchCode"",B.BranchName as ""BranchName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("User Wise") Then
                stsqlquery += "  B.UserCode as ""UserCode"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Date Wise") Then
                stsqlquery += "  trunc(A.daccountopendon) as ""Date"","
            End If
            ' The Status literal marks which count each row feeds. Union column names come from
            ' the first SELECT, so this quoted alias names the column that the PIVOT refers to.
            stsqlquery += "      'nAcPunchedcount' as ""Status"""
            stsqlquery += " from tblclmast A"
            stsqlquery += " INNER JOIN tblMain B ON A.ncommonclientnumber = B.ncommonclientnumber"
            ' Dates are inserted as the date edits' text and parsed with dd/mm/yyyy, so that text
            ' must be in day/month/year order. trunc drops the time, so a row on the to-date
            ' itself is included.
            stsqlquery += " where trunc(A.daccountopendon) >=  to_date('" & dtpFromdate.Text.Replace("'", "''") & "', 'dd/mm/yyyy')"
            stsqlquery += "       and trunc(A.daccountopendon) <= to_date('" & dtpToDate.Text.Replace("'", "''") & "', 'dd/mm/yyyy')"
            stsqlquery += " UNION ALL"
            stsqlquery += " SELECT "
            If cboReportOption.EditValue.ToString().Contains("Zone Wise") Then
                stsqlquery += "  B.ZoneCode ""ZoneCode"",B.ZoneName ""ZoneName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Region Wise") Then
                stsqlquery += "  B.RegionCode as ""RegionCode"",B.RegionName as ""RegionName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Branch Wise") Then
                stsqlquery += "  B.BranchCode as ""BranchCode"",B.BranchName as ""BranchName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("User Wise") Then
                stsqlquery += "  B.UserCode as ""UserCode"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Date Wise") Then
                stsqlquery += "  trunc(A.dfirsttransmitdate) as ""Date"","
            End If
            ' Opened rows use the first transmit date and require cclientstatus = 'T'. The
            ' unquoted alias here does not matter, because the first SELECT names the column.
            stsqlquery += "      'nAcOpenedcount' as status"
            stsqlquery += " from tblclmast A"
            stsqlquery += " INNER JOIN tblMain B ON A.ncommonclientnumber = B.ncommonclientnumber"
            stsqlquery += " where trunc(A.dfirsttransmitdate) >=to_date('" & dtpFromdate.Text.Replace("'", "''") & "', 'dd/mm/yyyy')"
            stsqlquery += "       and trunc(A.dfirsttransmitdate) <= to_date('" & dtpToDate.Text.Replace("'", "''") & "', 'dd/mm/yyyy') and cclientstatus = 'T'"
            stsqlquery += " UNION ALL"
            stsqlquery += " SELECT "
            If cboReportOption.EditValue.ToString().Contains("Zone Wise") Then
                stsqlquery += "  C.ZoneCode ""ZoneCode"",C.ZoneName ""ZoneName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Region Wise") Then
                stsqlquery += "  C.RegionCode as ""RegionCode"",C.RegionName as ""RegionName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Branch Wise") Then
                stsqlquery += "  C.BranchCode as ""BranchCode"",C.BranchName as ""BranchName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("User Wise") Then
                stsqlquery += "  C.UserCode as ""UserCode"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Date Wise") Then
                ' For rejections, Date Wise groups by the latest qualifying audit date rather than
                ' by a date on the client record.
                stsqlquery += "  trunc(B.dmoddate) as ""Date"","
            End If
            stsqlquery += "      'nRejectcount' as ""Status"""
            stsqlquery += " from tblclmast A"
            stsqlquery += " INNER JOIN "
            stsqlquery += " ("
            ' For each client, the latest audit change in the range where the form status moved
            ' into 'R' from another status. Grouping counts a client once, even if it was rejected
            ' several times within the range.
            stsqlquery += "        select ncommonclientnumber, max(dmoddate) as dmoddate"
            stsqlquery += "        from tblauditclmast"
            stsqlquery += "        where trunc(tblauditclmast.dmoddate) >=to_date('" & dtpFromdate.Text.Replace("'", "''") & "', 'dd/mm/yyyy')"
            stsqlquery += "              and trunc(tblauditclmast.dmoddate) <= to_date('" & dtpToDate.Text.Replace("'", "''") & "', 'dd/mm/yyyy')"
            stsqlquery += "              and tblauditclmast.cnewformstatus = 'R'"
            stsqlquery += "              and tblauditclmast.coldformstatus != 'R'"
            stsqlquery += "        group by ncommonclientnumber) B ON A.ncommonclientnumber = B.ncommonclientnumber"
            ' tblMain is joined here as C, because B is already the audit subquery. That is why
            ' the grouping columns above read from C.
            stsqlquery += " INNER JOIN tblMain C ON A.ncommonclientnumber = C.ncommonclientnumber"
            stsqlquery += " UNION ALL"
            stsqlquery += " SELECT"
            If cboReportOption.EditValue.ToString().Contains("Zone Wise") Then
                stsqlquery += "  B.ZoneCode ""ZoneCode"",B.ZoneName ""ZoneName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Region Wise") Then
                stsqlquery += "  B.RegionCode as ""RegionCode"",B.RegionName as ""RegionName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Branch Wise") Then
                stsqlquery += "  B.BranchCode as ""BranchCode"",B.BranchName as ""BranchName"","
            End If
            If cboReportOption.EditValue.ToString().Contains("User Wise") Then
                stsqlquery += "  B.UserCode as ""UserCode"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Date Wise") Then
                stsqlquery += "  trunc(A.dentrydate) as ""Date"","
            End If
            ' Inward rows come from tblclientinward. They are dated by entry date, limited to
            ' cdoctype '1', and mapped through tblInwardDetails on client code.
            stsqlquery += "      'nInwardcount' Status"
            stsqlquery += "      FROM tblclientinward A"
            stsqlquery += "      INNER JOIN tblInwardDetails B ON A.cclientcode = B.cclientcode"
            stsqlquery += "      where trunc(A.dentrydate) >=to_date('" & dtpFromdate.Text.Replace("'", "''") & "', 'dd/mm/yyyy')"
            stsqlquery += "            and trunc(A.dentrydate) <= to_date('" & dtpToDate.Text.Replace("'", "''") & "', 'dd/mm/yyyy')"
            stsqlquery += "            and cdoctype = '1'"
            ' The ORDER BY sits inside tblFinal and sorts by date, branch, region, zone and user
            ' in that fixed order, whatever order the options were checked in.
            stsqlquery += " Order by "
            If cboReportOption.EditValue.ToString().Contains("Date Wise") Then
                stsqlquery += """Date"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Branch Wise") Then
                stsqlquery += " ""BranchCode"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Region Wise") Then
                stsqlquery += " ""RegionCode"","
            End If
            If cboReportOption.EditValue.ToString().Contains("Zone Wise") Then
                stsqlquery += " ""ZoneCode"","
            End If
            If cboReportOption.EditValue.ToString().Contains("User Wise") Then
                stsqlquery += " ""UserCode"","
            End If
            ' Removes the comma after the last sort column. With Zone Wise and Date Wise, the
            ' clause ends Order by "Date", "ZoneCode".
            stsqlquery = stsqlquery.Substring("0", stsqlquery.Length - 1)
            ' PIVOT groups by every column left over, which are the chosen grouping columns, and
            ' counts rows for each Status value, giving AccountPunched, AccountOpened,
            ' AccountRejected and InwardCount. For example, zone Z with three punched rows and one
            ' inward row yields 3, 0, 0, 1.
            stsqlquery += ")tblFinal pivot(count(*) for ""Status"" in('nAcPunchedcount' ""AccountPunched"""
            stsqlquery += "                                           ,'nAcOpenedcount' ""AccountOpened"""
            stsqlquery += "                                           ,'nRejectcount' ""AccountRejected"""
            stsqlquery += "                                           ,'nInwardcount' ""InwardCount""))"
            Return stsqlquery
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function
    ''' <summary>
    ''' Warns and returns focus when the start date is later than today, and warns when it is blank.
    ''' CDate parses the text using the current culture.
    ''' </summary>
    Private Sub dtpFromDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtpFromdate.Validating
        Try
            ' The blank case only shows a message. LoadDataTable would still receive the empty
            ' text if Refresh were clicked.
            If dtpFromdate.Text <> "" Then
                If CDate(dtpFromdate.Text) > Today Then
                    XtraMessageBox.Show("Start Date cannot be greater than today's date", "ZENSATRO")
                    dtpFromdate.Focus()
                End If
            Else
                XtraMessageBox.Show("FromDate cannot be blank", "ZENSATRO")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same checks for the end date. There is no comparison against the start date here.
    ''' </summary>
    Private Sub dtpToDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtpToDate.Validating
        Try
            If dtpToDate.Text <> "" Then
                If CDate(dtpToDate.Text) > Today Then
                    XtraMessageBox.Show("End Date cannot be greater than today's date", "ZENSATRO")
                    dtpToDate.Focus()
                End If
            Else
                XtraMessageBox.Show("ToDate cannot be blank", "ZENSATRO")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' ForceInitialize makes sure MainView exists before it is checked. The chosen scheme is
    ''' applied only once the grid has a data source, so picking one before Refresh has no visible
    ''' effect.
    ''' </summary>
    Private Sub cboWindowSetting_EditValueChanged(sender As Object, e As EventArgs) Handles cboWindowSetting.EditValueChanged
        grAccountSummary.ForceInitialize()
        If grAccountSummary.MainView.DataSource IsNot Nothing Then
            moapp.LoadScheme(cboWindowSetting.Text, grAccountSummary.MainView)
        End If
    End Sub

    ''' <summary>
    ''' Above 60000 rows, the grid is written through convertgridtocsv to a file chosen in the save
    ''' dialog, with "~" passed as the third argument. Otherwise it opens in FrmSpreadSheet.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If grvAccountSummary.RowCount > 60000 Then
                ' A cancelled dialog returns an empty string, and that empty path is passed on to
                ' convertgridtocsv unchanged.
                Dim path As String = ShowSaveFileDialog("AccountSummary")
                convertgridtocsv(grvAccountSummary, path, "~")
                XtraMessageBox.Show(Me, "File Save Sucessfully ", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Else
                FrmSpreadSheet.ShowDocument(grvAccountSummary, Me, True, Nothing, Nothing, False, True, False)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the path the user picked, or an empty string when the dialog is closed without OK.
    ''' The default file name is "*.csv".
    ''' </summary>
    Private Function ShowSaveFileDialog(ByVal title As String) As String
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Filter = "*.csv|"
        SaveFileDialog1.FileName = "*.csv"
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            Return SaveFileDialog1.FileName
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Refreshes the dependent lists whenever the firm selection changes to a non-empty value, and
    ''' leaves them unchanged when it is cleared. Errors raised in this handler are caught without a
    ''' message, while FillCombos reports its own errors through CatchOperations.
    ''' </summary>
    Private Sub cboFirmNumber_EditValueChanged(sender As Object, e As EventArgs) Handles cboFirmNumber.EditValueChanged
        Try
            If cboFirmNumber.EditValue <> "" Then
                FillCombos()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
