' Loads the data for the client verify/transmit form from an Oracle database. fill builds SQL text
' from global flags and the optional date range, fetches a verification list into
' dtConVerifyClient, and then loads three further row sets into dtLDBackOffice, dtLDCDSL and
' dtLDNSDL, binding each one to its own grid. Before any query is sent, the same step tags it with
' a random comment, logs it and encrypts it whenever gv_strSqlEncrypt is 1. When the CMBA flag is
' on, the first list is enriched row by row through a database function, and then its grid
' columns, captions, count labels and buttons are set. Option Compare Text makes string tests such
' as gv_strClientLevel = "Y" case-insensitive.
Option Compare Text

Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports Renci.SshNet
Imports DevExpress.XtraGrid
Imports ZENSATRO
Imports CCMService.Common
Imports DevExpress.XtraSpellChecker
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit.Model
Imports System.IO.Path
Imports System.Net.Mail
Imports CCMService.Common.clsClientLevel
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports DevExpress.CodeParser
Imports DevExpress.XtraEditors.Internal


Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Rebuilds every grid on the form from the database. The two date pickers filter the results
    ''' only when both hold text, and each is read as DD/MM/YYYY by to_date after its quotes are
    ''' doubled. Any exception stops the remaining steps: grids bound before the failure keep their
    ''' new data, and later grids keep whatever they showed before.
    ''' </summary>
    Private Sub fill()
        Dim strSQL As String
        Dim errDesc As String

        Try
            ' In client-level mode a single query reads the CDSL creation table, limited to
            ' clients listed in TDB_LD_VERIFY_clientlevel. DISTINCT merges master rows for the
            ' same client whose selected values are identical.
            If gv_strClientLevel = "Y" Then

                strSQL = "SELECT DISTINCT LDMASTER.LDI_MATCH_CLIENT_CODE AS LDI_MATCH_CLIENT_CODE, "
                strSQL = strSQL & "B.LDI_CLIENT_NAME AS LDI_CLIENT_NAME, "
                strSQL = strSQL & "LDMASTER.LDI_VERIFY_BY AS LDI_VERIFY_BY, "
                strSQL = strSQL & "LDMASTER.LDI_VERIFY_DT AS LDI_VERIFY_DT, LDMASTER.LDI_CLIENT_CODE AS LDI_CLIENT_CODE, "
                ' This correlated subquery picks one master row for the client through ROWNUM = 1.
                ' decode turns a matching_by of 0 into System Matching and any other value, null
                ' included, into Manually Matched.
                strSQL = strSQL & "(select decode(ldi_matching_by,0,'System Matching','Manually Matched') FROM tdb_ld_verify_master where ldi_client_code=ldmaster.ldi_client_code AND ROWNUM = 1)  AS LDI_MATCHING_BY, "
                strSQL = strSQL & "ldmaster.LDI_ACTION_TYPE AS LDI_ACTION_TYPE "
                ' (+) is Oracle's outer join, so master rows with no CDSL creation record still
                ' appear, with a null client name.
                strSQL = strSQL & "FROM tdb_ld_verify_master LDMASTER, TDB_CDSL_CREATION B WHERE LDMASTER.LDI_CLIENT_CODE=B.LDI_CLIENT_CODE(+) "
                strSQL = strSQL & " AND CLIENT_LD_STATUS_ID=1 "
                ' AND binds tighter than OR, so the rule reads as follows: action N, M, T or R
                ' with ld_verify other than W or X, or any H row whatever its ld_verify. The outer
                ' parentheses stop the OR from escaping the status and client-list conditions.
                strSQL = strSQL & "AND (LDMASTER.ldi_action_type in ('N','M','T','R') AND LDMASTER.ld_verify NOT IN ('W','X') "
                strSQL = strSQL & "OR  LDMASTER.ldi_action_type = 'H') "
                strSQL = strSQL & "AND LDMASTER.LDI_CLIENT_CODE IN (SELECT LDI_CLIENT_CODE FROM TDB_LD_VERIFY_clientlevel) "
            Else
                ' Otherwise the query is a UNION of two SELECTs, the first over the CDSL creation
                ' table and the second over the NSDL creation table. UNION pairs columns by
                ' position, takes the result names from the first SELECT and drops duplicate rows.
                strSQL = "SELECT "
                strSQL = strSQL & "LDMASTER.LDI_MATCH_CLIENT_CODE AS LDI_MATCH_CLIENT_CODE, "
                ' Each null placeholder in this SELECT is added under the same flag as the real
                ' column it matches in the second SELECT. Turning on parameter 16 or the CMBA flag
                ' therefore adds one column to each half and keeps both halves the same width.
                If gv_objParameters(16) = "1" Then strSQL = strSQL & "NULL AS LDI_FILLER1, "
                ' NVL replaces a name that the outer join leaves missing with a single space.
                strSQL = strSQL & "NVL(B.LDI_CLIENT_NAME,' ') AS LDI_CLIENT_NAME, "
                strSQL = strSQL & "LDMASTER.LDI_VERIFY_BY AS LDI_VERIFY_BY, "
                strSQL = strSQL & "LDMASTER.LDI_VERIFY_DT AS LDI_VERIFY_DT, "
                strSQL = strSQL & "LDMASTER.LDI_CLIENT_CODE AS LDI_CLIENT_CODE, "
                If gv_strCmbaYn = "Y" Then strSQL = strSQL & "NULL AS LDI_CMBA_FLAG, "
                strSQL = strSQL & "(select decode(ldi_matching_by,0,'System Matching','Manually Matched') FROM tdb_ld_verify_master where ldi_client_code=ldmaster.ldi_client_code AND ROWNUM = 1) AS LDI_MATCHING_BY, "
                strSQL = strSQL & "ldmaster.ldi_action_type AS LDI_ACTION_TYPE "
                ' These three nulls stand in for the group name, group code and membership count
                ' that the second SELECT computes.
                If gv_strCmbaYn = "Y" Then strSQL = strSQL & ", NULL AS LDI_CMBA_NAME, NULL AS LDI_CMBA_CODE, NULL AS LDI_IS_CMBA_CLIENT "
                strSQL = strSQL & "FROM tdb_ld_verify_master LDMASTER, "
                strSQL = strSQL & "TDB_CDSL_CREATION B "
                strSQL = strSQL & "WHERE LDMASTER.LDI_CLIENT_CODE=B.LDI_CLIENT_CODE(+) "
                ' The precedence is the same as in the client-level filter, but here an H row
                ' passes only when its verify date equals the latest verify date among that
                ' client's H rows. For example, a client with H rows on two dates keeps only the
                ' later one in this half.
                strSQL = strSQL & "AND (LDMASTER.ldi_action_type in ('N','M','T','R') "
                strSQL = strSQL & "AND ldmaster.ld_verify NOT IN ('W','X') "
                strSQL = strSQL & "OR  LDMASTER.ldi_action_type = 'H' "
                strSQL = strSQL & "AND LDMASTER.LDI_VERIFY_DT = (SELECT MAX(LDI_VERIFY_DT) FROM tdb_ld_verify_master LDMASTER1 "
                strSQL = strSQL & "WHERE LDMASTER1.ldi_client_code=LDMASTER.ldi_client_code "
                strSQL = strSQL & "AND LDMASTER1.LDI_ACTION_TYPE='H')) "

                ' This date range filters the first SELECT only. The range appended after the If
                ' block comes after the second SELECT, so it filters that half.
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    strSQL = strSQL & " AND trunc(LDMASTER.ldi_verify_dt) >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
                    strSQL = strSQL & " AND trunc(LDMASTER.ldi_verify_dt) <= to_date('" & ddptodt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
                End If

                strSQL = strSQL & " UNION "
                ' Columns in this half are matched to the first SELECT by position, not by alias,
                ' so the aliases written here do not reach the result.
                strSQL = strSQL & "SELECT LDMASTER.LDI_MATCH_CLIENT_CODE AS LDI_MATCH_CLIENT_CODE, "
                If gv_objParameters(16) = "1" Then strSQL = strSQL & "LDMASTER.LDI_FILLER1 AS LDI_FILLER1, "
                strSQL = strSQL & "LDMASTER.LDI_VERIFY_BY AS VERIFY_BY, "
                strSQL = strSQL & "B.LDI_CLIENT_NAME AS LDI_CLIENT_NAME, "
                strSQL = strSQL & "LDMASTER.LDI_VERIFY_DT AS VERIFY_DT, "
                strSQL = strSQL & "LDMASTER.LDI_CLIENT_CODE AS CLIENT_CODE, "
                If gv_strCmbaYn = "Y" Then strSQL = strSQL & "LDMASTER.LDI_CMBA_FLAG AS LDI_CMBA_FLAG, "
                ' The matching-by slot is filled with the text held in
                ' ClientLevel.verificationMaster.ldi_filler2, which is inserted into the select
                ' list unchanged.
                strSQL = strSQL & ClientLevel.verificationMaster.ldi_filler2 & ", "
                strSQL = strSQL & "ldmaster.LDI_ACTION_TYPE AS ACTION_TYPE "
                ' With CMBA on, three correlated subqueries add the client's group name, its group
                ' client code (each taken from one mapping row through ROWNUM = 1) and the number
                ' of mapping rows. A client with no mapping gets null, null and 0.
                If gv_strCmbaYn = "Y" Then
                    strSQL = strSQL & ", (SELECT G.CMBA_GROUP_NAME "
                    strSQL = strSQL & "FROM TDB_CMBA_GROUP_MASTER G, TDB_CMBA_CLIENT_MAPPING M "
                    strSQL = strSQL & "WHERE G.CMBA_GROUP_CODE = M.CMBA_GROUP_CODE "
                    strSQL = strSQL & "AND M.CMBA_MEMBER_CODE = LDMASTER.LDI_CLIENT_CODE "
                    strSQL = strSQL & "AND ROWNUM = 1) AS LDI_CMBA_NAME "
                    strSQL = strSQL & ", (SELECT M1.CMBA_CLIENT_CODE "
                    strSQL = strSQL & "FROM TDB_CMBA_CLIENT_MAPPING M1 "
                    strSQL = strSQL & "WHERE M1.CMBA_MEMBER_CODE = LDMASTER.LDI_CLIENT_CODE "
                    strSQL = strSQL & "AND ROWNUM = 1"
                    strSQL = strSQL & ") AS LDI_CMBA_CODE "
                    strSQL = strSQL & ", (SELECT COUNT(1) FROM TDB_CMBA_CLIENT_MAPPING M2 "
                    strSQL = strSQL & "WHERE "
                    strSQL = strSQL & "M2.CMBA_MEMBER_CODE = LDMASTER.LDI_CLIENT_CODE) AS LDI_IS_CMBA_CLIENT "
                End If
                ' The second half outer-joins the NSDL creation table and also requires status 1
                ' and a non-null CDSL/NSDL value.
                strSQL = strSQL & "FROM tdb_ld_verify_master LDMASTER, TDB_NSDL_CREATION B WHERE LDMASTER.LDI_CLIENT_CODE=B.LDI_CLIENT_CODE(+) "
                strSQL = strSQL & " AND CLIENT_LD_STATUS_ID=1 "
                strSQL = strSQL & "AND (LDMASTER.ldi_action_type in ('N','M','T','R') AND LDMASTER.ld_verify NOT IN ('W','X') "
                strSQL = strSQL & "OR  LDMASTER.ldi_action_type = 'H') "
                strSQL = strSQL & "AND LDMASTER.LDI_CDSLORNSDL IS NOT NULL "
                ' With CMBA on, the second half is restricted to clients that appear as members in
                ' the mapping table, so unmapped clients can come only from the first half.
                If gv_strCmbaYn = "Y" Then
                    strSQL = strSQL & "AND LDMASTER.LDI_CLIENT_CODE IN (SELECT M3.CMBA_MEMBER_CODE "
                    strSQL = strSQL & "FROM TDB_CMBA_CLIENT_MAPPING M3) "
                End If
                ' The condition from GetBranchCondition on the master's branch code is added only
                ' when the user level is Branch and parameter 16 is "2".
                If (gv_enmUserLevel = UserLevel.Branch) And gv_objParameters(16) = "2" Then
                    strSQL = strSQL & " AND "
                    strSQL = strSQL & GetBranchCondition("LDMASTER.LDI_BRANCH_CODE", "TDB_BRANCH_MASTER")
                End If
            End If
            ' This range is appended at the very end. It filters the client-level query, or only
            ' the second SELECT of the UNION, and it also drops rows with a null verify date. Both
            ' fields must be non-empty, so one empty field means no date filter at all.
            If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                strSQL = strSQL & " AND trunc(LDMASTER.ldi_verify_dt) >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
                strSQL = strSQL & " AND trunc(LDMASTER.ldi_verify_dt) <= to_date('" & ddptodt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
                strSQL = strSQL & " AND LDMASTER.LDI_VERIFY_DT IS NOT NULL "
            End If
            ' When gv_strSqlEncrypt is 1, a SQL line comment holding a fresh Rnd value is
            ' appended. This makes each submitted text differ even for the same query, without
            ' changing the result. The plain text and the encrypted text are both logged, and the
            ' encrypted text replaces strSQL. gv_strRandomNo is overwritten each time, and the
            ' same block comes before every query in this method.
            If gv_strSqlEncrypt = 1 Then
                gv_strRandomNo = CStr(Rnd())
                strSQL = strSQL & " --" & gv_strRandomNo
                Logger.WriteLog(LogCategory.DB_TRACE, "SQL : " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DB_TRACE, "Encrypted SQL : " & strSQL)
            End If
            ' dtConVerifyClient can come back as Nothing, so each use below checks for that first.
            dtConVerifyClient = clsCommonFunction.FillDataTable(strSQL, gv_strServiceUrl, gv_strUserId, gv_arrDbDetails(0), errDesc, gv_strSqlEncrypt)

            ' For each row whose CDSL/NSDL value is 2, FN_GET_TRANSFER_UPLOAD_FLAG is called for
            ' that client and its result is written into the Transfer_Upload_Dt column. Other rows
            ' keep the value from the main query. This costs one extra round trip per matching
            ' row, so 50 such rows mean 50 calls.
            If gv_strCmbaYn = "Y" AndAlso dtConVerifyClient IsNot Nothing Then
                For intRow As Integer = 0 To dtConVerifyClient.Rows.Count - 1
                    Dim strClientCode As String = dtConVerifyClient.Rows(intRow)(ClientLevel.verificationUpload.ldi_client_code).ToString
                    Dim strCdslOrNsdl As String = dtConVerifyClient.Rows(intRow)(ClientLevel.verificationUpload.LDI_CDSLORNSDL).ToString
                    Dim strTransferFlag As String = dtConVerifyClient.Rows(intRow)(ClientLevel.verificationUpload.Transfer_Upload_Dt).ToString
                    ' The text is converted to a number for this test. A non-numeric value, such
                    ' as the empty string that a null column gives, raises an exception that ends
                    ' fill through the Catch.
                    If strCdslOrNsdl = 2 Then
                        strSQL = String.Empty
                        strSQL = strSQL & "SELECT FN_GET_TRANSFER_UPLOAD_FLAG('" & strClientCode.Trim.Replace("'", "''") & "','" & strCdslOrNsdl.Trim.Replace("'", "''") & "') FROM DUAL"
                        If gv_strSqlEncrypt = 1 Then
                            gv_strRandomNo = CStr(Rnd())
                            strSQL = strSQL & " --" & gv_strRandomNo
                            Logger.WriteLog(LogCategory.DB_TRACE, "SQL : " & strSQL)
                            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                            Logger.WriteLog(LogCategory.DB_TRACE, "Encrypted SQL : " & strSQL)
                        End If
                        Dim objValidate As New clsValidate
                        ' GetRecord gets the same encryption mode as the main query, and its
                        ' result is stored as text in the row.
                        Dim strRecord As String = objValidate.GetRecord(strSQL, CInt(gv_strSqlEncrypt))
                        dtConVerifyClient.Rows(intRow)(ClientLevel.verificationUpload.Transfer_Upload_Dt) = strRecord
                    End If
                Next
            End If

            ' The grid is bound only when rows exist; an empty table or a missing one clears the
            ' grid instead.
            If dtConVerifyClient IsNot Nothing Then
                If dtConVerifyClient.Rows.Count > 0 Then
                    grConVerifyClient.DataSource = (dtConVerifyClient.DefaultView)
                    ' BeginUpdate holds back redraws while the columns are changed, and the
                    ' Finally makes sure EndUpdate runs even if a column setting throws.
                    grConVerifyClient.BeginUpdate()
                    Try

                    With grVwVerifyClient
                        ' Only the match client code and matching-by columns can be edited. Client
                        ' code, name, transfer flag and action type stay read-only.
                        .Columns(ClientLevel.verificationUpload.CLMT_CLIENTCODE).OptionsColumn.AllowEdit = False
                        .Columns(ClientLevel.verificationUpload.LDI_CLIENTNAME).OptionsColumn.AllowEdit = False
                        .Columns(ClientLevel.verificationUpload.MATCHCLIENTCODE).OptionsColumn.AllowEdit = True
                        .Columns(ClientLevel.verificationMaster.lMatchingBY).Visible = True
                        .Columns(ClientLevel.verificationMaster.lMatchingBY).OptionsColumn.AllowEdit = True
                        .Columns(ClientLevel.verificationMaster.lMatchingBY).Caption = "Matching By"
                        .Columns(ClientLevel.verificationUpload.clmtCdslNsdlNo).Visible = True
                        .Columns(ClientLevel.verificationUpload.LDI_CDSLORNSDL).Visible = False
                        .Columns(ClientLevel.verificationUpload.VERIFY_BY).Visible = True
                        If gv_strCmbaYn = "Y" Then
                            .Columns(ClientLevel.verificationUpload.LDI_CMBA_NAME).Visible = True
                            .Columns(ClientLevel.verificationUpload.LDI_CMBA_CODE).Visible = True
                        End If
                        .Columns(ClientLevel.verificationUpload.VERIFY_DT).Visible = True
                        .Columns(ClientLevel.verificationUpload.Transfer_Upload_Dt).Visible = True
                        .Columns(ClientLevel.verificationUpload.Transfer_Upload_Dt).OptionsColumn.AllowEdit = False

                        .Columns(ClientLevel.verificationMaster.lldi_action_type).Visible = True
                        .Columns(ClientLevel.verificationMaster.lldi_action_type).OptionsColumn.AllowEdit = False

                        .Columns(ClientLevel.verificationClientMaster.ldi_bo_name_pri).Visible = False
                        .Columns(ClientLevel.verificationClientMaster.ldi_ph1_pri).Visible = False
                        .Columns(ClientLevel.verificationClientMaster.ldi_pan_no_pri).Visible = False

                        ' This sets a fixed display order: client code first, then name,
                        ' matching-by, CDSL/NSDL number, verify-by, transfer flag and action type,
                        ' followed by the two group columns when CMBA is on. Column moving is
                        ' switched off below, so users cannot change this order.
                        .Columns(ClientLevel.verificationUpload.CLMT_CLIENTCODE).VisibleIndex = 0
                        .Columns(ClientLevel.verificationUpload.LDI_CLIENTNAME).VisibleIndex = 1
                        .Columns(ClientLevel.verificationMaster.lMatchingBY).VisibleIndex = 2
                        .Columns(ClientLevel.verificationUpload.clmtCdslNsdlNo).VisibleIndex = 3
                        .Columns(ClientLevel.verificationUpload.VERIFY_BY).VisibleIndex = 4
                        .Columns(ClientLevel.verificationUpload.Transfer_Upload_Dt).VisibleIndex = 5
                        .Columns(ClientLevel.verificationMaster.lldi_action_type).VisibleIndex = 6
                        If gv_strCmbaYn = "Y" Then
                            .Columns(ClientLevel.verificationUpload.LDI_CMBA_NAME).VisibleIndex = 7
                            .Columns(ClientLevel.verificationUpload.LDI_CMBA_CODE).VisibleIndex = 8
                        End If
                        .ShowFindPanel()
                        .OptionsMenu.EnableColumnMenu = True
                    End With

                    With grVwVerifyClient.OptionsCustomization
                        .AllowColumnMoving = False
                        .AllowSort = True
                        .AllowFilter = True
                        .AllowGroup = True
                    End With

                    ' Every column's filter dropdown becomes a checked list of its values.
                    For ColNo As Integer = 0 To grVwVerifyClient.Columns.Count - 1
                        grVwVerifyClient.Columns(ColNo).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                    Next

                    ' Several rows can be selected at once, always as whole rows.
                    With grVwVerifyClient.OptionsSelection
                        .MultiSelect = True
                        .MultiSelectMode = GridMultiSelectMode.RowSelect
                    End With

                    grVwVerifyClient.OptionsView.ShowAutoFilterRow = True

                    Finally
                        grConVerifyClient.EndUpdate()
                    End Try
                Else
                    grConVerifyClient.DataSource = Nothing
                End If
            Else
                grConVerifyClient.DataSource = Nothing
            End If
            ' The count label falls back to 0 when no table came back. The success label and
            ' mncount restart at 0 on every fill.
            Dim strcnt As String = If(dtConVerifyClient Is Nothing, "0", dtConVerifyClient.Rows.Count.ToString)
            lblText1.Text = "Con. Transfer/Upload Count: " & strcnt
            lblText2.Text = "Con. Transfer/Upload Success: " & 0
            mncount = 0

            ' Refresh is disabled and save, Excel and exit are enabled whether or not any rows
            ' were found.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = True
            cmdExcel.Enabled = True
            cmdExit.Enabled = True
            ' Captions are set on the DataTable's columns after the grid is bound. They are looked
            ' up through the same name constants as the grid setup.
            If dtConVerifyClient IsNot Nothing Then
            dtConVerifyClient.Columns(ClientLevel.verificationUpload.CLMT_CLIENTCODE).Caption = "Client Code"
            dtConVerifyClient.Columns(ClientLevel.verificationUpload.LDI_CLIENTNAME).Caption = "Client Name"
            dtConVerifyClient.Columns(ClientLevel.verificationUpload.MATCHCLIENTCODE).Caption = "Match Client Code"
            dtConVerifyClient.Columns(ClientLevel.verificationMaster.lMatchingBY).Caption = "0-System Matching / Manually Matched"
            dtConVerifyClient.Columns(ClientLevel.verificationUpload.ldi_client_code).Caption = "Transfer Client Code"
            dtConVerifyClient.Columns(ClientLevel.verificationUpload.VERIFY_DT).Caption = "Verify Date"
            dtConVerifyClient.Columns(ClientLevel.verificationUpload.clmtCdslNsdlNo).Caption = "CDSL/NSDL No"
            dtConVerifyClient.Columns(ClientLevel.verificationUpload.LDI_CDSLORNSDL).Caption = "CDSL/NSDL"
            dtConVerifyClient.Columns(ClientLevel.verificationUpload.VERIFY_BY).Caption = "Verify By"
            dtConVerifyClient.Columns(ClientLevel.verificationUpload.Transfer_Upload_Dt).Caption = "Transfer Upload Flag"
            dtConVerifyClient.Columns(ClientLevel.verificationMaster.lldi_action_type).Caption = "Client Status"

            If gv_strCmbaYn = "Y" Then
                dtConVerifyClient.Columns(ClientLevel.verificationUpload.LDI_CMBA_NAME).Caption = "Group Name"
                dtConVerifyClient.Columns(ClientLevel.verificationUpload.LDI_CMBA_CODE).Caption = "Group Client Code"
            End If
            End If

            ' The second data set comes from the table named by verificationUpload.tableMName:
            ' action N or M, status 1, ld_verify not W or X and a CDSL/NSDL value present, sorted
            ' by client code (order by 1).
            strSQL = String.Empty
            strSQL = strSQL & "Select " & ClientLevel.verificationMaster.ldi_client_code & " as " & ClientLevel.verificationUpload.CLMT_CLIENTCODE & ", " & ClientLevel.verificationMaster.strPmsTranType & ", " & ClientLevel.verificationMaster.ldi_filler1 & ", " & ClientLevel.verificationMaster.ldi_filler2 & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_bo_name_pri & " as " & ClientLevel.verificationUpload.LDI_CLIENTNAME & ", " & ClientLevel.verificationMaster.ldi_ph1_pri & " as Phone" & ", " & ClientLevel.verificationMaster.ldi_pan_no_pri & " as panno" & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_hbranch_code & " as Hbranch" & ", " & ClientLevel.verificationMaster.ldi_sbranch_code & " as SBranch" & ", " & ClientLevel.verificationMaster.ldi_ho_dp_branch_code & " as HodpBranch" & ", " & ClientLevel.verificationMaster.ldi_acno & " as ""no. of ac""" & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_sales_category & ", " & ClientLevel.verificationMaster.ldi_SelfIntroducedClient & ", " & ClientLevel.verificationMaster.ldi_is_minor & ", " & ClientLevel.verificationMaster.ldi_guardian_fname_pri & ", " & ClientLevel.verificationMaster.ldi_relation_with_guardian & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_occu_code & ", " & ClientLevel.verificationMaster.ldi_inc_code & ", " & ClientLevel.verificationMaster.ldi_sex_code & ", "
            ' The three old and the three new saud name parts are each joined with single spaces
            ' under the first-name alias. Oracle treats a null part as empty, so A, null, C
            ' becomes "A  C" with two spaces.
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_old_dp_branch & ", " & ClientLevel.verificationMaster.ldi_old_bank_branch & ", " & ClientLevel.verificationMaster.ldi_old_broker_branch & ", " & ClientLevel.verificationMaster.ldi_old_cmbr_name & ", " & ClientLevel.verificationMaster.ldi_old_cmot_name & ", " & ClientLevel.verificationMaster.ldi_old_cmaa_name & ", " & ClientLevel.verificationMaster.ldi_old_saud_fname & "||' '||" & ClientLevel.verificationMaster.ldi_old_saud_mname & "||' '||" & ClientLevel.verificationMaster.ldi_old_saud_lname & " as " & ClientLevel.verificationMaster.ldi_old_saud_fname & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_new_dp_branch & ", " & ClientLevel.verificationMaster.ldi_new_bank_branch & ", " & ClientLevel.verificationMaster.ldi_new_broker_branch & ", " & ClientLevel.verificationMaster.ldi_new_cmbr_name & ", " & ClientLevel.verificationMaster.ldi_new_cmot_name & ", " & ClientLevel.verificationMaster.ldi_new_cmaa_name & ", " & ClientLevel.verificationMaster.ldi_new_saud_fname & "||' '||" & ClientLevel.verificationMaster.ldi_new_saud_mname & "||' '||" & ClientLevel.verificationMaster.ldi_new_saud_lname & " as " & ClientLevel.verificationMaster.ldi_new_saud_fname & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_nomination_status & ", " & ClientLevel.verificationMaster.ldi_nomination_flag & ", " & ClientLevel.verificationMaster.lNominee_POA & ", " & ClientLevel.verificationMaster.lNomineeGuardian_POA & ", " & ClientLevel.verificationUpload.VERIFY_DT & " From " & clsClientLevel.verificationUpload.tableMName & " where " & ClientLevel.verificationMaster.ldi_cdslornsdl & " IS NOT NULL"
            strSQL = strSQL & " AND CLIENT_LD_STATUS_ID=1 "
            strSQL = strSQL & " AND (" & ClientLevel.verificationMaster.lldi_action_type & " = 'N'"
            strSQL = strSQL & " OR " & ClientLevel.verificationMaster.lldi_action_type & " = 'M') "
            strSQL = strSQL & " AND ld_verify NOT IN ('W','X')"
            ' This query and the next two use only the plain date range on the VERIFY_DT column,
            ' without the not-null test on the verify date.
            If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                strSQL = strSQL & " and trunc(" & ClientLevel.verificationUpload.VERIFY_DT & ") >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
                strSQL = strSQL & " and trunc(" & ClientLevel.verificationUpload.VERIFY_DT & ") <= to_date('" & ddptodt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
            End If

            strSQL = strSQL & " order by 1 asc"

            If gv_strSqlEncrypt = 1 Then
                gv_strRandomNo = CStr(Rnd())
                strSQL = strSQL & " --" & gv_strRandomNo
                Logger.WriteLog(LogCategory.DB_TRACE, "SQL : " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DB_TRACE, "Encrypted SQL : " & strSQL)
            End If

            ' This load uses GetDataTable rather than FillDataTable. If it returns Nothing,
            ' reading DefaultView throws, and the two loads below do not run.
            dtLDBackOffice = GetDataTable(strSQL, gv_strSqlEncrypt)

            GrConLDBackOffice.DataSource = dtLDBackOffice.DefaultView

            ' The view is made read-only and then passed to SetProperty; each of the three loads
            ' follows these same two steps.
            GrVwLDBackOffice.OptionsBehavior.Editable = False
            SetProperty(GrVwLDBackOffice)

            ' The third set reads tableMNameLDCRTMN. It takes name, phone, PAN and branch values
            ' from different source columns but under the same aliases (Phone, panno, Hbranch,
            ' SBranch, HodpBranch), so this grid shares headings with the previous one.
            strSQL = String.Empty
            strSQL = "Select " & ClientLevel.verificationMaster.ldi_client_code & " as " & ClientLevel.verificationUpload.CLMT_CLIENTCODE & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.strPmsTranType & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_filler1 & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_filler2 & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_client_firstname & " as " & ClientLevel.verificationUpload.LDI_CLIENTNAME & ", " & ClientLevel.verificationMaster.ldi_phone1 & " as Phone" & ", " & ClientLevel.verificationMaster.ldi_pan_no & " as panno" & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_branch_code_c & " as Hbranch" & ", " & ClientLevel.verificationMaster.ldi_settlement_branch & " as SBranch" & ", " & ClientLevel.verificationMaster.ldi_client_branch_code & " as HodpBranch" & ", " & ClientLevel.verificationMaster.ldi_acno & " as ""no. of ac""" & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_sales_category & ", " & ClientLevel.verificationMaster.ldi_SelfIntroducedClient & ", " & ClientLevel.verificationMaster.ldi_client_type & ", " & ClientLevel.verificationMaster.ldi_guardian_fname & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_GTrs_Branch_code & ", " & ClientLevel.verificationMaster.ldi_occu_code_ind & ", " & ClientLevel.verificationMaster.ldi_inc_code & ", " & ClientLevel.verificationMaster.ldi_sex_code_ind & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_old_dp_branch & ", " & ClientLevel.verificationMaster.ldi_old_bank_branch & ", " & ClientLevel.verificationMaster.ldi_old_broker_branch & ", " & ClientLevel.verificationMaster.ldi_old_cmbr_name & ", " & ClientLevel.verificationMaster.ldi_old_cmot_name & ", " & ClientLevel.verificationMaster.ldi_old_cmaa_name & ", " & ClientLevel.verificationMaster.ldi_old_saud_fname & "||' '||" & ClientLevel.verificationMaster.ldi_old_saud_mname & "||' '||" & ClientLevel.verificationMaster.ldi_old_saud_lname & " as " & ClientLevel.verificationMaster.ldi_old_saud_fname & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_new_dp_branch & ", " & ClientLevel.verificationMaster.ldi_new_bank_branch & ", " & ClientLevel.verificationMaster.ldi_new_broker_branch & ", " & ClientLevel.verificationMaster.ldi_new_cmbr_name & ", " & ClientLevel.verificationMaster.ldi_new_cmot_name & ", " & ClientLevel.verificationMaster.ldi_new_cmaa_name & ", " & ClientLevel.verificationMaster.ldi_new_saud_fname & "||' '||" & ClientLevel.verificationMaster.ldi_new_saud_mname & "||' '||" & ClientLevel.verificationMaster.ldi_new_saud_lname & " as " & ClientLevel.verificationMaster.ldi_new_saud_fname & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_nomination_status & ", " & ClientLevel.verificationMaster.ldi_nomination_flag & ", " & ClientLevel.verificationMaster.lNominee_POA & ", " & ClientLevel.verificationMaster.lNomineeGuardian_POA & ", " & ClientLevel.verificationUpload.VERIFY_DT
            strSQL = strSQL & " From " & ClientLevel.verificationMaster.tableMNameLDCRTMN & " where  "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_cdslornsdl & " IS NOT NULL"
            ' Unlike the previous query, this one includes T and R actions as well as N and M, and
            ' it also requires a non-null client code.
            strSQL = strSQL & " AND " & ClientLevel.verificationMaster.lldi_action_type & " in ('N','M','T','R') AND ld_verify NOT IN ('W','X')"
            strSQL = strSQL & " AND " & ClientLevel.verificationMaster.ldi_client_code & " IS NOT NULL"
            strSQL = strSQL & " AND CLIENT_LD_STATUS_ID=1 "
            If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                strSQL = strSQL & " and trunc(" & ClientLevel.verificationUpload.VERIFY_DT & ") >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
                strSQL = strSQL & " and trunc(" & ClientLevel.verificationUpload.VERIFY_DT & ") <= to_date('" & ddptodt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
            End If

            strSQL = strSQL & " order by 1 asc"

            If gv_strSqlEncrypt = 1 Then
                gv_strRandomNo = CStr(Rnd())
                strSQL = strSQL & " --" & gv_strRandomNo
                Logger.WriteLog(LogCategory.DB_TRACE, "SQL : " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DB_TRACE, "Encrypted SQL : " & strSQL)
            End If

            dtLDCDSL = GetDataTable(strSQL, gv_strSqlEncrypt)

            GrConLDCDSL.DataSource = dtLDCDSL.DefaultView

            GrVwLDCDSL.OptionsBehavior.Editable = False
            SetProperty(GrVwLDCDSL)

            ' The fourth set reads tableMNameLDSRTMN. Its phone, PAN and branch columns keep their
            ' own names and no account-count column is read, so this grid's headings differ from
            ' the other two.
            strSQL = String.Empty
            strSQL = strSQL & "Select " & ClientLevel.verificationMaster.ldi_client_code & " as " & ClientLevel.verificationUpload.CLMT_CLIENTCODE & ", " & ClientLevel.verificationMaster.strPmsTranType & ", " & ClientLevel.verificationMaster.ldi_filler1 & ", " & ClientLevel.verificationMaster.ldi_filler2 & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_client_firstname & " as " & ClientLevel.verificationUpload.LDI_CLIENTNAME & ", " & ClientLevel.verificationMaster.ldi_ph1_pri & ", " & ClientLevel.verificationMaster.ldi_pan_no_pri & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_hbranch_code & ", " & ClientLevel.verificationMaster.ldi_sbranch_code & ", " & ClientLevel.verificationMaster.ldi_ho_dp_branch_code & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_sales_category & ", " & ClientLevel.verificationMaster.ldi_SelfIntroducedClient & ", " & ClientLevel.verificationMaster.ldi_client_type & ", " & ClientLevel.verificationMaster.ldi_guardian_fname & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_GTrs_Branch_code & ", " & ClientLevel.verificationMaster.ldi_occu_code_ind & ", " & ClientLevel.verificationMaster.ldi_inc_code & ", " & ClientLevel.verificationMaster.ldi_sex_code_ind & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_old_dp_branch & ", " & ClientLevel.verificationMaster.ldi_old_bank_branch & ", " & ClientLevel.verificationMaster.ldi_old_broker_branch & ", " & ClientLevel.verificationMaster.ldi_old_cmbr_name & ", " & ClientLevel.verificationMaster.ldi_old_cmot_name & ", " & ClientLevel.verificationMaster.ldi_old_cmaa_name & ", " & ClientLevel.verificationMaster.ldi_old_saud_fname & "||' '||" & ClientLevel.verificationMaster.ldi_old_saud_mname & "||' '||" & ClientLevel.verificationMaster.ldi_old_saud_lname & " as " & ClientLevel.verificationMaster.ldi_old_saud_fname & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_new_dp_branch & ", " & ClientLevel.verificationMaster.ldi_new_bank_branch & ", " & ClientLevel.verificationMaster.ldi_new_broker_branch & ", " & ClientLevel.verificationMaster.ldi_new_cmbr_name & ", " & ClientLevel.verificationMaster.ldi_new_cmot_name & ", " & ClientLevel.verificationMaster.ldi_new_cmaa_name & ", " & ClientLevel.verificationMaster.ldi_new_saud_fname & "||' '||" & ClientLevel.verificationMaster.ldi_new_saud_mname & "||' '||" & ClientLevel.verificationMaster.ldi_new_saud_lname & " as " & ClientLevel.verificationMaster.ldi_new_saud_fname & ", "
            strSQL = strSQL & ClientLevel.verificationMaster.ldi_nomination_status & ", " & ClientLevel.verificationMaster.ldi_nomination_flag & ", " & ClientLevel.verificationMaster.lNominee_POA & ", " & ClientLevel.verificationMaster.lNomineeGuardian_POA & ", " & ClientLevel.verificationUpload.VERIFY_DT
            strSQL = strSQL & " From " & ClientLevel.verificationMaster.tableMNameLDSRTMN & " where " & ClientLevel.verificationMaster.ldi_cdslornsdl & " IS NOT NULL"
            strSQL = strSQL & " AND ld_verify NOT IN ('W','X')"
            ' The four ORs sit inside parentheses so that the later status and date conditions
            ' apply to all of them.
            strSQL = strSQL & " AND (" & ClientLevel.verificationMaster.lldi_action_type & " = 'T'"
            strSQL = strSQL & " OR " & ClientLevel.verificationMaster.lldi_action_type & " = 'R'"
            strSQL = strSQL & " OR " & ClientLevel.verificationMaster.lldi_action_type & " = 'N'"
            strSQL = strSQL & " OR " & ClientLevel.verificationMaster.lldi_action_type & " = 'M')"
            strSQL = strSQL & " AND CLIENT_LD_STATUS_ID=1 "
            If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                strSQL = strSQL & " and trunc(" & ClientLevel.verificationUpload.VERIFY_DT & ") >= to_date('" & ddpfromdt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
                strSQL = strSQL & " and trunc(" & ClientLevel.verificationUpload.VERIFY_DT & ") <= to_date('" & ddptodt.Text.Replace("'", "''") & "','DD/MM/YYYY')"
            End If

            strSQL = strSQL & " order by 1 asc"

            If gv_strSqlEncrypt = 1 Then
                gv_strRandomNo = CStr(Rnd())
                strSQL = strSQL & " --" & gv_strRandomNo
                Logger.WriteLog(LogCategory.DB_TRACE, "SQL : " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.DB_TRACE, "Encrypted SQL : " & strSQL)
            End If

            dtLDNSDL = GetDataTable(strSQL, gv_strSqlEncrypt)

            GrConLDNSDL.DataSource = dtLDNSDL.DefaultView

            GrVwLDNSDL.OptionsBehavior.Editable = False
            SetProperty(GrVwLDNSDL)
        Catch ex As Exception
            Call CallException(ex, Me)
        End Try

    End Sub


End Class
