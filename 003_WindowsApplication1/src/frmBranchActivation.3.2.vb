' Handles the refresh of an operator's activation settings: it checks that an operator name is
' entered and at least one firm is ticked, then reads the operator's login flags and rebinds grids
' from Oracle-style queries. For the introducer, team leader, dealer, family, sub-family and RM
' login types it fills only the code-mapping grid and shows only that tab. Any other login type
' fills the branch, brokerage and profile grids instead. The shared field moDataTable is
' overwritten by each query, and a successful run disables Refresh, enables Save and sets mCuact
' to "I". Option Compare Text makes every string "=" below case-insensitive, so "dealer" matches
' "DEALER" and "y" matches "Y".
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Validates the input, builds a quoted firm list and an operator key, then picks one query set
    ''' by the login type text and binds the results. Each grid is rebound only when its query
    ''' returns a table.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click

        ' The three select-all boxes are reset before any grid is rebound, so no ticked state from
        ' the previous load carries over to the new rows.
        chkselectallBranch.CheckState = CheckState.Unchecked
        chkSelectAllBrok.CheckState = CheckState.Unchecked
        chkselectAllProfile.CheckState = CheckState.Unchecked
        Dim lcErrStr, sqlStr As String
        Dim moDataTableRelationshipOfficer As DataTable
        Dim lFirmFound As Integer
        Dim lnJ As Integer
        Dim lcClientString1, lcselClientstrg As String
        Dim lnRowCount As Integer
        Dim llok As Boolean
        Dim ex As Exception
        Dim i1 As Integer
        Dim sb As String()
        Dim i2 As Integer
        Dim grvw As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grvwBrok As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grvwProfile As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grvwUserBranch As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grVwBranchwise As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grvwPermit As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grvw1 As DevExpress.XtraGrid.Views.Grid.GridView
        Dim grvw5 As DevExpress.XtraGrid.Views.Grid.GridView
        Dim criterias As Object

        ' Trim makes a name of only spaces count as blank. Nothing else is touched before this
        ' exit.
        If ctxtOperatorname.Text.Trim = "" Then
            XtraMessageBox.Show("Operator Name Cannot be Blank", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Stops at the first row whose NSEL is 1. Finding one selected firm is enough to go on.
        lFirmFound = 0
        lnJ = 0
        For i1 = lnJ To grvwFirmDetail.RowCount - 1
            If grvwFirmDetail.GetRowCellValue(i1, "NSEL") = 1 Then
                lFirmFound = 1
                Exit For
            End If
        Next

        ' This guard also keeps the firm list built later from being empty, which the Substring
        ' call at the end of that loop depends on.
        If lFirmFound = 0 Then
            XtraMessageBox.Show("Please Select Firm", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The wait form is switched off on both exits, at the end of the Try and in the Catch.
        WaitForm.Instance("Refreshing...", Me) = True
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnubractivation)
        lcErrStr = ""
        Try

            ' Single quotes are doubled so the typed text stays inside the SQL literal, for
            ' example O'Neil becomes O''Neil.
            sqlStr = ""
            sqlStr = sqlStr + "select callowccmlogin , nsubsho from tblccminternetuser "
            sqlStr = sqlStr + "where coperator='" + ctxtOperatorname.Text.ToString.Trim.Replace("'", "''") + "' and cbranchcode = '" + ctxtBranchCode.Text.ToString.Trim.Replace("'", "''") + "' "
            moDataTable = LD_DataTable(sqlStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' When no row matches, both check boxes keep whatever state they had before this
            ' refresh.
            If Not moDataTable Is Nothing AndAlso moDataTable.Rows.Count > 0 Then
                ' Because text comparison is case-insensitive, a stored "y" also ticks the box.
                If moDataTable.Rows(0)("callowccmlogin").ToString() = "Y" Then
                    nchkAllowLogin.Checked = True
                Else
                    nchkAllowLogin.Checked = False
                End If
                ' Only a value of 1 checks Sub-HO. Any other value, or none, leaves it unchecked.
                If moDataTable.Rows(0)("nsubsho").ToString.Trim = "1" Then
                    nchkSubHO.Checked = True
                Else
                    nchkSubHO.Checked = False
                End If
            End If

            ' Builds the IN list from the selected rows. With three rows and rows 0 and 1 selected
            ' it becomes 'F0','F1', and the trailing comma is cut below. With rows 0 and 2
            ' selected it becomes 'F0','F2' and a space, and the trailing space is cut instead.
            lcClientString1 = ""
            For i1 = 0 To grvwFirmDetail.RowCount - 1
                If grvwFirmDetail.GetRowCellValue(i1, "NSEL") = 1 Then
                    ' The test is for the grid's last row, not the last selected row, and that
                    ' decides whether a space or a comma is appended.
                    If i1 = grvwFirmDetail.RowCount - 1 Then
                        lcClientString1 = lcClientString1 & "'" & grvwFirmDetail.GetRowCellValue(i1, "CFIRMNUMBER") & "' "
                    Else
                        lcClientString1 = lcClientString1 & "'" & grvwFirmDetail.GetRowCellValue(i1, "CFIRMNUMBER") & "',"
                    End If
                End If
            Next
            ' Drops the single trailing character, comma or space. The firm check above makes sure
            ' the string is not empty here.
            lcClientString1 = lcClientString1.Substring(0, lcClientString1.Length - 1)

            ' A value in the created-as field overrides the operator name as the key under which
            ' saved settings are read. Either way it is quote-escaped.
            If cTxtUserCreatedAS.Text.Trim = "" Then
                lcselClientstrg = ctxtOperatorname.Text.Trim.Replace("'", "''")
            Else
                lcselClientstrg = cTxtUserCreatedAS.Text.Trim.Replace("'", "''")
            End If

            ' The displayed text of the login type editor selects the branch. Each mapping branch
            ' below has the same shape and differs only in source table, key column and tab
            ' caption.
            If CType(cboLoginType, TextEdit).Text.Trim = "INTRODUCER" Then
                ' The first part returns codes already saved for this operator with their stored
                ' flag. The UNION adds codes of the selected firms that no operator has saved
                ' under this login type, each flagged 'N'. A code saved for a different operator
                ' therefore does not appear.
                sqlStr = ""
                sqlStr = sqlStr + " Select distinct tblccmIeOther.COWNCODE as COWNCODE, tblintroducermaster.cintroducername as CNAME, "
                sqlStr = sqlStr + " tblccmIeOther.callowlogin as CALLOWLOGIN from tblccmIeOther, ldbo.tblintroducermaster@cmldlink "
                sqlStr = sqlStr + " where  tblccmIeOther.cowncode=ldbo.tblintroducermaster.cintroducercode "
                sqlStr = sqlStr + " and coperator='" & lcselClientstrg & "' "
                sqlStr = sqlStr + " Union Select distinct cintroducercode as COWNCODE,tblintroducermaster.cintroducername as CNAME,'N' as CALLOWLOGIN "
                sqlStr = sqlStr + " from ldbo.tblintroducermaster@cmldlink  "
                sqlStr = sqlStr + " WHERE LDBO.tblintroducermaster.cFIRMNUMBER in (" & lcClientString1 & ") "
                sqlStr = sqlStr + " and  cintroducercode not in  (Select distinct tblccmIeOther.COWNCODE from tblccmIeOther where clogintype='INTRODUCER') "
                moDataTable = GetDataTable(sqlStr)

                ' A Nothing table leaves the grid, tabs and captions as they were.
                If Not moDataTable Is Nothing Then
                    ' Columns are taken by position: code, name, then the allow-login flag. Only
                    ' the flag can be edited, through the Y/N lookup editor. The other tabs are
                    ' hidden so only the mapping tab shows.
                    grvw = grvwOherPermit
                    grConOtherPermit.DataSource = moDataTable.DefaultView
                    grvw.OptionsBehavior.Editable = True
                    grvw.Columns(0).OptionsColumn.AllowEdit = False
                    grvw.Columns(1).OptionsColumn.AllowEdit = False
                    grvw.Columns(2).OptionsColumn.AllowEdit = True
                    grvw.Columns(2).ColumnEdit = repoleYorN
                    SetGridFeatures(grvwOherPermit)
                    tbpageSubBranch.PageVisible = False
                    tbpageProfile.PageVisible = False
                    tbpagebrokerage.PageVisible = False
                    tbpagOther.PageVisible = True
                    tbpagOther.Text = "Introducer Code Mapping"
                    grvw = Nothing
                End If
            ElseIf CType(cboLoginType, TextEdit).Text.Trim = "TEAMLEADER" Then
                sqlStr = ""
                sqlStr = sqlStr + " Select distinct tblccmIeOther.COWNCODE as COWNCODE, tblteamleader.cteamleadername as CNAME, "
                sqlStr = sqlStr + " tblccmIeOther.callowlogin as CALLOWLOGIN from tblccmIeOther, ldbo.tblteamleader@cmldlink "
                sqlStr = sqlStr + " where  tblccmIeOther.cowncode=ldbo.tblteamleader.cteamleadercode "
                sqlStr = sqlStr + " and coperator='" & lcselClientstrg & "' "
                sqlStr = sqlStr + " Union Select distinct cteamleadercode as COWNCODE,tblteamleader.cteamleadername as CNAME,'N' as CALLOWLOGIN "
                sqlStr = sqlStr + " from ldbo.tblteamleader@cmldlink  "
                sqlStr = sqlStr + " WHERE LDBO.tblteamleader.cFIRMNUMBER in (" & lcClientString1 & ") "
                sqlStr = sqlStr + " and  cteamleadercode not in  (Select distinct tblccmIeOther.COWNCODE from tblccmIeOther where clogintype='TEAMLEADER') "
                moDataTable = GetDataTable(sqlStr)
                If Not moDataTable Is Nothing Then
                    grvw = grvwOherPermit
                    grConOtherPermit.DataSource = moDataTable.DefaultView
                    grvw.OptionsBehavior.Editable = True
                    grvw.Columns(0).OptionsColumn.AllowEdit = False
                    grvw.Columns(1).OptionsColumn.AllowEdit = False
                    grvw.Columns(2).OptionsColumn.AllowEdit = True
                    grvw.Columns(2).ColumnEdit = repoleYorN
                    SetGridFeatures(grvwOherPermit)
                    tbpageSubBranch.PageVisible = False
                    tbpageProfile.PageVisible = False
                    tbpagebrokerage.PageVisible = False
                    tbpagOther.PageVisible = True
                    tbpagOther.Text = "Team Leader code Mapping"
                    grvw = Nothing
                End If
            ElseIf CType(cboLoginType, TextEdit).Text.Trim = "DEALER" Then
                sqlStr = ""
                sqlStr = sqlStr + " Select distinct tblccmIeOther.COWNCODE as COWNCODE, dealermaster.fibsacct as CNAME, "
                sqlStr = sqlStr + " tblccmIeOther.callowlogin as CALLOWLOGIN from tblccmIeOther, ldbo.dealermaster@cmldlink "
                sqlStr = sqlStr + " where  tblccmIeOther.cowncode=ldbo.dealermaster.OOWNCODE "
                sqlStr = sqlStr + " and coperator='" & lcselClientstrg & "' "
                sqlStr = sqlStr + " Union Select distinct dealermaster.OOWNCODE as COWNCODE,dealermaster.fibsacct as CNAME,'N' as CALLOWLOGIN "
                sqlStr = sqlStr + " from ldbo.dealermaster@cmldlink  "
                sqlStr = sqlStr + " WHERE LDBO.dealermaster.FIRMNUMBER in (" & lcClientString1 & ") "
                sqlStr = sqlStr + " and  dealermaster.OOWNCODE not in  (Select distinct tblccmIeOther.COWNCODE from tblccmIeOther where clogintype='DEALER') "
                moDataTable = GetDataTable(sqlStr)
                If Not moDataTable Is Nothing Then
                    grvw = grvwOherPermit
                    grConOtherPermit.DataSource = moDataTable.DefaultView
                    grvw.OptionsBehavior.Editable = True
                    grvw.Columns(0).OptionsColumn.AllowEdit = False
                    grvw.Columns(1).OptionsColumn.AllowEdit = False
                    grvw.Columns(2).OptionsColumn.AllowEdit = True
                    grvw.Columns(2).ColumnEdit = repoleYorN
                    SetGridFeatures(grvwOherPermit)
                    tbpageSubBranch.PageVisible = False
                    tbpageProfile.PageVisible = False
                    tbpagebrokerage.PageVisible = False
                    tbpagOther.PageVisible = True
                    tbpagOther.Text = "Dealer code Mapping"
                    grvw = Nothing
                End If
            ElseIf CType(cboLoginType, TextEdit).Text.Trim = "FAMILY" Then
                sqlStr = ""
                sqlStr = sqlStr + " Select distinct tblccmIeOther.COWNCODE as COWNCODE, family.fibsacct as CNAME, "
                sqlStr = sqlStr + " tblccmIeOther.callowlogin as CALLOWLOGIN from tblccmIeOther, family@cmldlink "
                sqlStr = sqlStr + " where  tblccmIeOther.cowncode=family.OOWNCODE "
                sqlStr = sqlStr + " and coperator='" & lcselClientstrg & "' "
                sqlStr = sqlStr + " Union Select distinct family.OOWNCODE as COWNCODE,family.fibsacct as CNAME,'N' as CALLOWLOGIN "
                sqlStr = sqlStr + " from family@cmldlink  "
                sqlStr = sqlStr + " WHERE family.FIRMNUMBER in (" & lcClientString1 & ") "
                sqlStr = sqlStr + " and  family.OOWNCODE not in  (Select distinct tblccmIeOther.COWNCODE from tblccmIeOther where clogintype='FAMILY') "
                moDataTable = GetDataTable(sqlStr)
                If Not moDataTable Is Nothing Then
                    grvw = grvwOherPermit
                    grConOtherPermit.DataSource = moDataTable.DefaultView
                    grvw.OptionsBehavior.Editable = True
                    grvw.Columns(0).OptionsColumn.AllowEdit = False
                    grvw.Columns(1).OptionsColumn.AllowEdit = False
                    grvw.Columns(2).OptionsColumn.AllowEdit = True
                    grvw.Columns(2).ColumnEdit = repoleYorN
                    SetGridFeatures(grvwOherPermit)
                    tbpageSubBranch.PageVisible = False
                    tbpageProfile.PageVisible = False
                    tbpagebrokerage.PageVisible = False
                    tbpagOther.PageVisible = True
                    tbpagOther.Text = "Family code Mapping"
                    grvw = Nothing
                End If
            ElseIf CType(cboLoginType, TextEdit).Text.Trim = "SUB-FAMILY" Then
                sqlStr = ""
                sqlStr = sqlStr + " Select distinct tblccmIeOther.COWNCODE as COWNCODE, subfamily.fibsacct as CNAME, "
                sqlStr = sqlStr + " tblccmIeOther.callowlogin as CALLOWLOGIN from tblccmIeOther, subfamily@cmldlink "
                sqlStr = sqlStr + " where  tblccmIeOther.cowncode=subfamily.OOWNCODE "
                sqlStr = sqlStr + " and coperator='" & lcselClientstrg & "' "
                sqlStr = sqlStr + " Union Select distinct subfamily.OOWNCODE as COWNCODE,subfamily.fibsacct as CNAME,'N' as CALLOWLOGIN "
                sqlStr = sqlStr + " from subfamily@cmldlink  "
                sqlStr = sqlStr + " WHERE subfamily.FIRMNUMBER in (" & lcClientString1 & ") "
                sqlStr = sqlStr + " and  subfamily.OOWNCODE not in  (Select distinct tblccmIeOther.COWNCODE from tblccmIeOther where clogintype='SUB-FAMILY') "
                moDataTable = GetDataTable(sqlStr)
                If Not moDataTable Is Nothing Then
                    grvw = grvwOherPermit
                    grConOtherPermit.DataSource = moDataTable.DefaultView
                    grvw.OptionsBehavior.Editable = True
                    grvw.Columns(0).OptionsColumn.AllowEdit = False
                    grvw.Columns(1).OptionsColumn.AllowEdit = False
                    grvw.Columns(2).OptionsColumn.AllowEdit = True
                    grvw.Columns(2).ColumnEdit = repoleYorN
                    SetGridFeatures(grvwOherPermit)
                    tbpageSubBranch.PageVisible = False
                    tbpageProfile.PageVisible = False
                    tbpagebrokerage.PageVisible = False
                    tbpagOther.PageVisible = True
                    tbpagOther.Text = "Sub-Family code Mapping"
                    grvw = Nothing
                End If

            ElseIf CType(cboLoginType, TextEdit).Text.Trim = "RM" Then
                sqlStr = ""
                sqlStr = sqlStr + " Select distinct tblccmIeOther.COWNCODE as COWNCODE, tblrelationship.crelationshipname as CNAME, "
                sqlStr = sqlStr + " tblccmIeOther.callowlogin as CALLOWLOGIN from tblccmIeOther, tblrelationship@cmldlink "
                sqlStr = sqlStr + " where  tblccmIeOther.cowncode=tblrelationship.crelationshipcode "
                sqlStr = sqlStr + " and coperator='" & lcselClientstrg & "' "
                sqlStr = sqlStr + " Union Select distinct tblrelationship.crelationshipcode as COWNCODE,tblrelationship.crelationshipname as CNAME,'N' as CALLOWLOGIN "
                sqlStr = sqlStr + " from tblrelationship@cmldlink  "
                sqlStr = sqlStr + " WHERE tblrelationship.CFIRMNUMBER in (" & lcClientString1 & ") "
                sqlStr = sqlStr + " and  tblrelationship.crelationshipcode not in  (Select distinct tblccmIeOther.COWNCODE from tblccmIeOther where clogintype='RM') "
                moDataTable = GetDataTable(sqlStr)
                If Not moDataTable Is Nothing Then
                    grvw = grvwOherPermit
                    grConOtherPermit.DataSource = moDataTable.DefaultView
                    grvw.OptionsBehavior.Editable = True
                    grvw.Columns(0).OptionsColumn.AllowEdit = False
                    grvw.Columns(1).OptionsColumn.AllowEdit = False
                    grvw.Columns(2).OptionsColumn.AllowEdit = True
                    grvw.Columns(2).ColumnEdit = repoleYorN
                    SetGridFeatures(grvwOherPermit)
                    tbpageSubBranch.PageVisible = False
                    tbpageProfile.PageVisible = False
                    tbpagebrokerage.PageVisible = False
                    tbpagOther.PageVisible = True
                    tbpagOther.Text = "Relationship Manager code Mapping"
                    grvw = Nothing
                End If

            Else

                ' Any other login type, including a blank one, lands here. Part one returns
                ' sub-branches saved for this operator with their flag. Part two adds common
                ' branches not saved for this operator, flagged 'N'. Part three adds branches of
                ' the selected firms not saved for any operator. Set operators run left to right,
                ' so the final UNION removes duplicate rows across all three parts.
                sqlStr = ""
                sqlStr = sqlStr + " Select distinct tblccmiesubbranch.cbranchcode as CBRANCHCODE, branchho.branchname as CBRANCHNAME, "
                sqlStr = sqlStr + " tblccmiesubbranch.callowdplogin as CALLOWDPLOGIN from tblccmiesubbranch, ldbo.branchho@cmldlink "
                sqlStr = sqlStr + " where  tblccmiesubbranch.cbranchcode=ldbo.branchho.branchcode "
                sqlStr = sqlStr + " and coperator='" & lcselClientstrg & "' "
                sqlStr = sqlStr + " Union all Select distinct tblcommonbrmast.ccommonbranchcode as CBRANCHCODE,branchho.branchname as CBRANCHNAME, "
                sqlStr = sqlStr + " 'N' as CALLOWDPLOGIN from  tblcommonbrmast ,ldbo.branchho@cmldlink where branchho.branchcode= tblcommonbrmast.ccommonbranchcode and branchho.branchcode not in "
                sqlStr = sqlStr + " ( Select tblccmiesubbranch.cbranchcode as CBRANCHCODE from tblccmiesubbranch, ldbo.branchho@cmldlink "
                sqlStr = sqlStr + " where  tblccmiesubbranch.cbranchcode=branchho.branchcode "
                sqlStr = sqlStr + " and tblccmiesubbranch.cOperator='" & lcselClientstrg & "') "
                sqlStr = sqlStr + " Union Select distinct branchcode as CBRANCHCODE, branchname as CBRANCHNAME,'N' as CALLOWDPLOGIN "
                sqlStr = sqlStr + " from ldbo.branchho@cmldlink  "
                sqlStr = sqlStr + " WHERE LDBO.branchho.FIRMNUMBER in (" & lcClientString1 & ") "
                sqlStr = sqlStr + " AND  branchcode not in  (Select distinct tblccmiesubbranch.cbranchcode from tblccmiesubbranch) "
                ' Unlike the mapping branches, this query goes through LD_DataTable with the
                ' global credentials and the first data string.
                moDataTable = LD_DataTable(sqlStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)

                If Not moDataTable Is Nothing Then
                    ' An empty result falls back to a narrower query. It keeps the first two
                    ' parts but excludes common branches saved under operator 'ZENSATRO'
                    ' instead of this operator. It has no firm-based part.
                    If moDataTable.Rows.Count <= 0 Then
                        sqlStr = ""
                        sqlStr = sqlStr + " Select distinct tblccmiesubbranch.cbranchcode as CBRANCHCODE, branchho.branchname as CBRANCHNAME, "
                        sqlStr = sqlStr + " tblccmiesubbranch.callowdplogin as CALLOWDPLOGIN from tblccmiesubbranch, ldbo.branchho@cmldlink "
                        sqlStr = sqlStr + " where  tblccmiesubbranch.cbranchcode=ldbo.branchho.branchcode "
                        sqlStr = sqlStr + " and coperator='" & lcselClientstrg & "' "
                        sqlStr = sqlStr + " Union all Select distinct tblcommonbrmast.ccommonbranchcode as CBRANCHCODE,branchho.branchname as CBRANCHNAME, "
                        sqlStr = sqlStr + " 'N' as CALLOWDPLOGIN from  tblcommonbrmast ,ldbo.branchho@cmldlink where branchho.branchcode= tblcommonbrmast.ccommonbranchcode and branchho.branchcode not in "
                        sqlStr = sqlStr + " ( Select tblccmiesubbranch.cbranchcode as CBRANCHCODE from tblccmiesubbranch, ldbo.branchho@cmldlink"
                        sqlStr = sqlStr + " where  tblccmiesubbranch.cbranchcode=branchho.branchcode and tblccmiesubbranch.cOperator='ZENSATRO') "
                        moDataTable = LD_DataTable(sqlStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    End If
                    ' The branch grid columns are code, name and flag, and only the flag is
                    ' editable. A fallback that returns no table leaves the grid as it was.
                    If Not moDataTable Is Nothing Then
                    grvw = grVwBranchActivation
                    grConBranchActivation.DataSource = moDataTable.DefaultView
                    grvw.OptionsBehavior.Editable = True
                    grvw.Columns(0).OptionsColumn.AllowEdit = False
                    grvw.Columns(1).OptionsColumn.AllowEdit = False
                    grvw.Columns(2).OptionsColumn.AllowEdit = True
                    grvw.Columns(2).ColumnEdit = repoleYorN
                    SetGridFeatures(grVwBranchActivation)
                    grvw = Nothing
                    End If
                    ' This local is reused as scratch for the brokerage and profile tables despite
                    ' its name, and it is set to Nothing between uses.
                    moDataTableRelationshipOfficer = Nothing
                    llok = False

                    sqlStr = ""
                    ' decode after nvl and trim maps a missing or blank flag to 'N' and then 0,
                    ' and 'Y' to 1. Any other stored value has no decode match and yields NULL.
                    sqlStr = sqlStr + "Select tblccmieuserbrok.cfirmnumber as ""CFIRMNUMBER"",tblccmieuserbrok.cbrokstring as ""CBROKTYPE"", tblccmieuserbrok.cbrokcode as ""CBROKCODE"", decode(nvl(trim(tblccmieuserbrok.CALLOWBROK),'N'),'N',0,'Y',1) ""CALLOWBROK"" "
                    sqlStr = sqlStr + "from tblccmieuserbrok where "
                    sqlStr = sqlStr + "  coperator='" & lcselClientstrg & "' "
                    sqlStr = sqlStr + " and tblccmieuserbrok.cfirmnumber in (" & lcClientString1 & ") "

                    sqlStr = sqlStr + "Union All "
                    ' Each master part lists codes for the selected firms that are not yet saved
                    ' for this operator, firm and type, flagged 0. The type literal must equal the
                    ' cbrokstring stored for that type, or saved codes would be listed twice.
                    sqlStr = sqlStr + "SELECT LDBO.JOBMAST.FIRMNUMBER as ""CFIRMNUMBER"", 'Jobbing'  AS CBROKTYPE, LDBO.JOBMAST.BROKCODE as ""CBROKCODE"", 0 AS ""CALLOWBROK"" FROM LDBO.JOBMAST@CMLDLINK "
                    sqlStr = sqlStr + "WHERE LDBO.JOBMAST.FIRMNUMBER in (" & lcClientString1 & ") "
                    sqlStr = sqlStr + " AND  brokcode not in  (Select distinct tblccmieuserbrok.cbrokcode from tblccmieuserbrok where coperator='" & lcselClientstrg & "' and cfirmnumber in (" & lcClientString1 & ") and cbrokstring='Jobbing') "

                    sqlStr = sqlStr + "Union All "
                    sqlStr = sqlStr + "SELECT LDBO.DELMAST.FIRMNUMBER as ""CFIRMNUMBER"", 'Delivery'  AS CBROKTYPE, ldbo.DELMAST.BROKCODE as ""CBROKCODE"", 0 AS ""CALLOWBROK"" FROM LDBO.DELMAST@CMLDLINK "
                    sqlStr = sqlStr + "WHERE LDBO.DELMAST.FIRMNUMBER in (" & lcClientString1 & ") "
                    sqlStr = sqlStr + " AND  brokcode not in  (Select distinct tblccmieuserbrok.cbrokcode from tblccmieuserbrok where coperator='" & lcselClientstrg & "' and cfirmnumber in (" & lcClientString1 & ") and cbrokstring='Delivery') "

                    sqlStr = sqlStr + "Union All "
                    sqlStr = sqlStr + "SELECT LDBO.TURNOVERBROKMAST.FIRMNUMBER AS ""CFIRMNUMBER"",'Turnover'  AS CBROKTYPE, LDBO.TURNOVERBROKMAST.BROKCODE AS ""CBROKCODE"", 0 AS ""CALLOWBROK"" FROM LDBO.TURNOVERBROKMAST@CMLDLINK "
                    sqlStr = sqlStr + "WHERE LDBO.TURNOVERBROKMAST.FIRMNUMBER in (" & lcClientString1 & ") "
                    sqlStr = sqlStr + " AND  brokcode not in  (Select distinct tblccmieuserbrok.cbrokcode from tblccmieuserbrok where coperator='" & lcselClientstrg & "' and cfirmnumber in (" & lcClientString1 & ") and cbrokstring='Turnover') "

                    sqlStr = sqlStr + "Union All "
                    sqlStr = sqlStr + "SELECT LDBO.TBLCARRYFORWARDBROKMASTER.CFIRMNUMBER AS ""CFIRMNUMBER"", 'CarryForward' AS CBROKTYPE, LDBO.TBLCARRYFORWARDBROKMASTER.CBROKCODE AS ""CBROKCODE"", 0 AS ""CALLOWBROK"" FROM LDBO.TBLCARRYFORWARDBROKMASTER@CMLDLINK "
                    sqlStr = sqlStr + "WHERE LDBO.TBLCARRYFORWARDBROKMASTER.CFIRMNUMBER in (" & lcClientString1 & ") "
                    sqlStr = sqlStr + " AND  CBROKCODE not in  (Select distinct tblccmieuserbrok.cbrokcode from tblccmieuserbrok where coperator='" & lcselClientstrg & "' and cfirmnumber in (" & lcClientString1 & ") and cbrokstring='CarryForward') "

                    sqlStr = sqlStr + "Union All "
                    sqlStr = sqlStr + "SELECT LDBO.TBLCLIENTCHARGESMASTER.CFIRMNUMBER AS ""CFIRMNUMBER"", 'Extra Charges'  AS CBROKTYPE, LDBO.TBLCLIENTCHARGESMASTER.CCHARGECODE AS ""CBROKCODE"", 0 AS ""CALLOWBROK"" FROM LDBO.TBLCLIENTCHARGESMASTER@CMLDLINK "
                    sqlStr = sqlStr + "WHERE LDBO.TBLCLIENTCHARGESMASTER.CFIRMNUMBER in (" & lcClientString1 & ") "
                    sqlStr = sqlStr + " AND  CCHARGECODE not in  (Select distinct tblccmieuserbrok.cbrokcode from tblccmieuserbrok where coperator='" & lcselClientstrg & "' and cfirmnumber in (" & lcClientString1 & ") and cbrokstring='Extra Charges') "

                    ' The brokerage grid is cleared when the query returns no table or no rows.
                    ' Grid features are applied only when rows exist.
                    moDataTableRelationshipOfficer = LD_DataTable(sqlStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    If Not moDataTableRelationshipOfficer Is Nothing Then
                        If moDataTableRelationshipOfficer.Rows.Count > 0 Then
                            grconuserbrokerage.DataSource = moDataTableRelationshipOfficer.DefaultView
                            SetGridFeatures(grVwuserbrokerage)
                        Else
                            grconuserbrokerage.DataSource = Nothing
                        End If
                    Else
                        grconuserbrokerage.DataSource = Nothing
                    End If
                    moDataTableRelationshipOfficer = Nothing

                    sqlStr = ""
                    ' Profile rows are limited to clients whose status is 'D' and are not filtered
                    ' by the selected firms. Saved profiles come first, then unsaved clients with
                    ' flag 0.
                    sqlStr = sqlStr + "SELECT tblccmieuserprofile.CCLIENTCODE AS ""CCLIENTCODE"", TBLACCOUNTTYPE.CACCOUNTDESC AS CACCOUNTDESC, decode(nvl(trim(tblccmieuserprofile.callowprofile),'N'),'N',0,'Y',1) AS ""CALLOWPROFILE"",TBLCLMAST.NACCOUNTTYPE as  ""NACCOUNTTYPE"" "
                    sqlStr = sqlStr + "FROM tblccmieuserprofile,TBLACCOUNTTYPE,tblclmast "
                    sqlStr = sqlStr + "WHERE tblccmieuserprofile.cclientcode=tblclmast.cclientcode "
                    sqlStr = sqlStr + "and TBLCLMAST.CCLIENTSTATUS='D' "
                    sqlStr = sqlStr + "AND TBLCLMAST.NACCOUNTTYPE=TBLACCOUNTTYPE.NACCOUNTTYPE "
                    sqlStr = sqlStr + "and tblccmieuserprofile.coperator='" & lcselClientstrg & "' "
                    sqlStr = sqlStr + " Union all SELECT tblclmast.CCLIENTCODE AS ""CCLIENTCODE"", TBLACCOUNTTYPE.CACCOUNTDESC AS CACCOUNTDESC, 0 AS ""CALLOWPROFILE"",TBLCLMAST.NACCOUNTTYPE as  ""NACCOUNTTYPE"" "
                    sqlStr = sqlStr + "FROM TBLACCOUNTTYPE,tblclmast "
                    sqlStr = sqlStr + "WHERE TBLCLMAST.CCLIENTSTATUS='D' "
                    sqlStr = sqlStr + "AND TBLCLMAST.NACCOUNTTYPE=TBLACCOUNTTYPE.NACCOUNTTYPE "
                    sqlStr = sqlStr + "AND TBLCLMAST.CCLIENTCODE not in (select tblccmieuserprofile.CCLIENTCODE from tblccmieuserprofile where  tblccmieuserprofile.coperator='" & lcselClientstrg & "') "

                    ' Here a table with zero rows is still bound. The row-count check below then
                    ' clears it.
                    moDataTableRelationshipOfficer = LD_DataTable(sqlStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                    If Not moDataTableRelationshipOfficer Is Nothing Then
                        If Not moDataTableRelationshipOfficer Is Nothing Then
                            grConUserProfile.DataSource = moDataTableRelationshipOfficer.DefaultView
                            SetGridFeatures(grVwuserProfile)
                        Else
                            grConUserProfile.DataSource = Nothing
                        End If
                    Else
                        grConUserProfile.DataSource = Nothing
                    End If

                    ' The count is read from the view after binding, so an empty result leaves
                    ' DataSource as Nothing and triggers the fallback below.
                    If grVwuserProfile.RowCount = 0 Then
                        grConUserProfile.DataSource = Nothing
                    End If

                    ' The fallback lists every status 'D' client with flag 0, with no reference to
                    ' the operator.
                    If grConUserProfile.DataSource Is Nothing Then
                        sqlStr = ""
                        sqlStr = sqlStr + "SELECT TBLCLMAST.CCLIENTCODE AS ""CCLIENTCODE"", TBLACCOUNTTYPE.CACCOUNTDESC AS CACCOUNTDESC, 0 AS ""CALLOWPROFILE"",TBLCLMAST.NACCOUNTTYPE as  ""NACCOUNTTYPE"" "
                        sqlStr = sqlStr + "FROM TBLCLMAST,TBLACCOUNTTYPE "
                        sqlStr = sqlStr + "WHERE TBLCLMAST.CCLIENTSTATUS='D' "
                        sqlStr = sqlStr + "AND TBLCLMAST.NACCOUNTTYPE=TBLACCOUNTTYPE.NACCOUNTTYPE "
                        moDataTableRelationshipOfficer = LD_DataTable(sqlStr, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
                        If Not moDataTableRelationshipOfficer Is Nothing Then
                            If moDataTableRelationshipOfficer.Rows.Count > 0 Then
                                grConUserProfile.DataSource = moDataTableRelationshipOfficer.DefaultView
                                SetGridFeatures(grVwuserProfile)
                            Else
                                grConUserProfile.DataSource = Nothing
                            End If
                        Else
                            grConUserProfile.DataSource = Nothing
                        End If
                    End If
                Else ' mdataTable Condition
                    ' Reached only when the first branch query returns no table. An empty table
                    ' takes the fallback path instead.
                    XtraMessageBox.Show("no Data found", "ZENSATRO: Branch Activation")
                End If
            End If

            ' After a successful load the form must be saved, not refreshed again, and mCuact is
            ' set to "I" for the save step.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = True
            mCuact = "I"
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex
            ' On any exception the steps above are skipped. Refresh stays enabled and Save
            ' keeps its earlier state. The wait form is hidden here as well.
            WaitForm.Instance("Loading...", Nothing) = False
            Call CatchOperations(ex, Me)
        End Try
    End Sub

End Class
