' Fills the filter controls of the account summary report form from the branch, zone, region and
' user tables. Load sets both dates to today, fills the window-setting and report-option lists and
' binds the firm list. LoadFirmFilters turns the comma-separated firm codes in cboFirmNumber into
' quoted lists and rebinds the zone, region, branch and user lists; a zone change rebinds the
' region list. Every query goes through the same step: for login branch 888 a trace call is
' appended and the text is encrypted and logged before ExecuteQueryWithArgument runs it. Option
' Compare Text makes the string comparisons here ignore case.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmRptAccountSummary
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Supplies the named formats listed in cboWindowSetting when the form loads.
    ''' </summary>
    Private formatAppearances As DevExpress.XtraGrid.Design.XAppearances

#Region "Events"

    ''' <summary>
    ''' Sets up the fixed choices and the firm list. Any exception from these steps goes to
    ''' HandleException, and the steps after it are skipped.
    ''' </summary>
    Private Sub frmRptAccountSummary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dt As New DataTable
            Dim strSQL As String = ""
            Dim strError As String = String.Empty
            dtpFromdate.DateTime = Today
            dtpToDate.DateTime = Today
            ' The grid is read-only. Columns are sized to their content as it stands when the form
            ' loads.
            grvAccountSummary.OptionsBehavior.Editable = False
            grvAccountSummary.BestFitColumns()

            cboWindowSetting.Properties.Items.Clear()
            With cboWindowSetting
                .Properties.Items.AddRange(formatAppearances.FormatNames)
                ' A format is selected only when more than one exists. With exactly one name,
                ' SelectedIndex is left as it is.
                If .Properties.Items.Count > 1 Then .SelectedIndex = 0
            End With

            ' Each row pairs a branch code with a label such as "101 - name". This relies on the
            ' || concatenation operator.
            strSQL = "SELECT C.BRANCH_CODE ,c.branch_code||' - '|| C.BRANCH_NAME BRANCH_NAME   " & _
               "FROM LDAP_USERS_HDR A ,BRANCH_USERS B,BRANCH_DAT C   " & _
               "WHERE A.USER_ID =B.USER_CODE    "


            strSQL = strSQL & "AND B.BRANCH_CODE = C.BRANCH_CODE    " & _
               "ORDER BY C.BRANCH_CODE"
            ' For branch 888 the trace call is added before encryption, so the encrypted text
            ' carries it. The plain and encrypted forms are both logged.
            If gv_loginBrcode = "888" Then
                ' Rnd returns a Single from 0 up to but not including 1. It becomes the trace id
                ' written after the opening quote.
                gv_TraceId = Rnd
                strSQL &= vbCr & "exec SPADMIN_TRACESTMT  '" & gv_TraceId
                Logger.WriteLog(LogCategory.Info, "user trace added from " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Info, "Encrpted user trace syntax: " & strSQL)
            End If

            ' The table is bound so that the list shows BRANCH_NAME and stores BRANCH_CODE as the
            ' value.
            dt = ExecuteQueryWithArgument(strSQL, gv_OraOledbConnstring, gv_OraTableName, gv_key(0), strError, gv_loginBrcode)
            cboFirmNumber.Properties.DataSource = dt
            With cboFirmNumber
                .Properties.DisplayMember = "BRANCH_NAME"
                .Properties.ValueMember = "BRANCH_CODE"
            End With
            ' Add returns the position of the new item. Starting from an empty list, Fee Status,
            ' Maturity and Maturity without Fees land at 0, 2 and 3.
            Dim idxFeeStatus As Integer = cboReportOption.Properties.Items.Add("Fee Status")
            cboReportOption.Properties.Items.Add("Fee Grouping")
            Dim idxMaturity As Integer = cboReportOption.Properties.Items.Add("Maturity")
            Dim idxMaturityWithoutFees As Integer = cboReportOption.Properties.Items.Add("Maturity without Fees")
            cboReportOption.Properties.Items.Add("Maturity with Fees")

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the zone, region, branch and user lists from the firms checked in cboFirmNumber. If
    ''' EditValue is Nothing, ToString throws, and the Catch passes the error to HandleException.
    ''' </summary>
    Private Sub LoadFirmFilters()
        Try
            Dim dt As New DataTable
            Dim strSQL As String = ""
            Dim strError As String = String.Empty
            If cboFirmNumber.EditValue.ToString() <> "" Then
                strSQL = "SELECT C.ZONE_CODE, C.ZONE_CODE||' - '|| C.ZONE_NAME ZONE_NAME FROM LDAP_USERS_HDR A ,BRANCH_USERS B,ZONE_DAT C WHERE A.USER_ID =B.USER_CODE and USER_CODE in("
                ' EditValue holds the checked codes as one comma-separated string. Each piece
                ' becomes one quoted literal.
                Dim valuess = cboFirmNumber.EditValue.ToString().Split(New Char() {","c})

                Dim i As Integer
                strSQL &= vbCr & "("
                For i = 0 To UBound(valuess)                       '-- Looping Count of selected CheckBox records
                    ' Each code is wrapped in single quotes, and any quote inside it is doubled. A
                    ' trailing comma is added after every code.
                    strSQL = strSQL & "'" & valuess(i).ToString.Replace("'", "''") & "',"
                Next i
                ' The last comma is cut before the list is closed. For example, "101,102" gives
                ' "'101','102'," and then "'101','102')".
                strSQL = strSQL.Substring(0, Len(strSQL) - 1) & ")"


                ' Grouping on the code and the label makes each zone appear once even when several
                ' users map to it.
                strSQL &= vbCr & "AND B.BRANCH_CODE = C.BRANCH_CODE  group by C.ZONE_CODE,C.ZONE_CODE||' - '|| C.ZONE_NAME "
                strSQL &= "ORDER BY C.ZONE_CODE"
                If gv_loginBrcode = "888" Then
                    gv_TraceId = Rnd
                    strSQL &= vbCr & "exec SPADMIN_TRACESTMT  '" & gv_TraceId
                    Logger.WriteLog(LogCategory.Info, "user trace added from " & strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Info, "Encrpted user trace syntax: " & strSQL)
                End If

                dt = ExecuteQueryWithArgument(strSQL, gv_OraOledbConnstring, gv_OraTableName, gv_key(0), strError, gv_loginBrcode)
                ' The zone list shows ZONE_NAME and returns ZONE_CODE.
                cboZone.Properties.DataSource = dt
                With cboZone
                    .Properties.DisplayMember = "ZONE_NAME"

                    .Properties.ValueMember = "ZONE_CODE"
                End With

                ' Region rows go through the same user filter and the same trace-and-encrypt step
                ' as the zone query.
                strSQL = "SELECT distinct C.REGION_CODE,C.REGION_CODE||' - '|| C.REGION_NAME REGION_NAME FROM LDAP_USERS_HDR A ,BRANCH_USERS B,REGION_DAT C WHERE A.USER_ID =B.USER_CODE and USER_CODE in("

                If cboFirmNumber.EditValue.ToString() <> "" Then
                    strSQL &= vbCr & "("
                    For i = 0 To UBound(valuess)                       '-- Looping Count of selected CheckBox records
                        strSQL = strSQL & "'" & valuess(i).ToString.Replace("'", "''") & "',"
                    Next i
                    strSQL = strSQL.Substring(0, Len(strSQL) - 1) & ")"
                End If


                strSQL &= vbCr & "AND B.BRANCH_CODE = C.BRANCH_CODE  group by C.REGION_CODE,C.REGION_CODE||' - '|| C.REGION_NAME "
                strSQL &= "ORDER BY C.REGION_CODE"
                If gv_loginBrcode = "888" Then
                    gv_TraceId = Rnd
                    strSQL &= vbCr & "exec SPADMIN_TRACESTMT  '" & gv_TraceId
                    Logger.WriteLog(LogCategory.Info, "user trace added from " & strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Info, "Encrpted user trace syntax: " & strSQL)
                End If

                dt = ExecuteQueryWithArgument(strSQL, gv_OraOledbConnstring, gv_OraTableName, gv_key(0), strError, gv_loginBrcode)
                cboRegion.Properties.DataSource = dt
                With cboRegion
                    .Properties.DisplayMember = "REGION_NAME"

                    .Properties.ValueMember = "REGION_CODE"
                End With

                ' Branch rows are filtered by the same quoted code list. Here no extra parenthesis
                ' is added before the list.
                strSQL = "SELECT C.BRANCH_CODE,C.BRANCH_CODE||' - '|| C.BRANCH_NAME BRANCH_NAME FROM LDAP_USERS_HDR A ,BRANCH_USERS B,BRANCH_DAT C WHERE A.USER_ID =B.USER_CODE and USER_CODE in("

                If cboFirmNumber.EditValue.ToString() <> "" Then
                    strSQL &= vbCr & ""
                    For i = 0 To UBound(valuess)                       '-- Looping Count of selected CheckBox records
                        strSQL = strSQL & "'" & valuess(i).ToString.Replace("'", "''") & "',"
                    Next i
                    strSQL = strSQL.Substring(0, Len(strSQL) - 1) & ")"
                End If

                strSQL &= vbCr & "AND B.BRANCH_CODE = C.BRANCH_CODE  "
                strSQL &= "ORDER BY C.BRANCH_CODE"
                If gv_loginBrcode = "888" Then
                    gv_TraceId = Rnd
                    strSQL &= vbCr & "exec SPADMIN_TRACESTMT  '" & gv_TraceId
                    Logger.WriteLog(LogCategory.Info, "user trace added from " & strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Info, "Encrpted user trace syntax: " & strSQL)
                End If

                dt = ExecuteQueryWithArgument(strSQL, gv_OraOledbConnstring, gv_OraTableName, gv_key(0), strError, gv_loginBrcode)
                cboBranch.Properties.DataSource = dt
                With cboBranch
                    .Properties.DisplayMember = "BRANCH_NAME"
                    .Properties.ValueMember = "BRANCH_CODE"
                End With
                ' The user query is sent without the code list.
                strSQL = "SELECT C.user_code,C.user_code FROM LDAP_USERS_HDR A ,BRANCH_USERS B,BRANCH_DAT C WHERE A.USER_ID =B.USER_CODE and USER_CODE in("

                If gv_loginBrcode = "888" Then
                    gv_TraceId = Rnd
                    strSQL &= vbCr & "exec SPADMIN_TRACESTMT  '" & gv_TraceId
                    Logger.WriteLog(LogCategory.Info, "user trace added from " & strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Info, "Encrpted user trace syntax: " & strSQL)
                End If

                dt = ExecuteQueryWithArgument(strSQL, gv_OraOledbConnstring, gv_OraTableName, gv_key(0), strError, gv_loginBrcode)
                ' USER_CODE serves as both the display text and the value, so the list shows raw
                ' codes.
                cboUser.Properties.DataSource = dt
                With cboUser
                    .Properties.DisplayMember = "USER_CODE"
                    .Properties.ValueMember = "USER_CODE"
                End With

            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the region list to the regions of the checked zones. With Option Compare Text, the
    ''' empty check on EditValue ignores case.
    ''' </summary>
    Private Sub cboZone_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZone.EditValueChanged
        Try
            If cboZone.EditValue <> "" Then
                Dim dt As New DataTable
                Dim strSQL As String = String.Empty
                Dim strError As String = String.Empty
                Dim i As Integer
                Dim noofitems As Integer = 0
                Dim noofreportoption As Integer = 0

                '****************'
                '**START REGION CODE**'
                '****************'

                strSQL = "SELECT distinct C.REGION_CODE,A.REGION_CODE||' - '|| C.REGION_NAME REGION_NAME FROM BRANCH_DAT A ,REGION_DAT C WHERE A.REGION_CODE=C.REGION_CODE AND  A.ZONE_CODE in("
                Dim valuess = cboZone.EditValue.ToString().Split(New Char() {","c})
                ' The selection count is compared with the number of zones offered.
                noofitems = valuess.Count()
                noofreportoption = cboZone.Properties.Items.Count

                ' The zone list is appended only when some zones are left unchecked. For example,
                ' with 3 zones offered and 3 checked, the counts match and no list is added. VB's
                ' And evaluates both sides.
                If cboZone.EditValue.ToString() <> "" And Not noofitems = noofreportoption Then
                    strSQL &= vbCr & "("

                    For i = 0 To UBound(valuess)                       '-- Looping Count of selected CheckBox records
                        strSQL = strSQL & "'" & valuess(i).ToString.Replace("'", "''") & "',"
                    Next i
                    strSQL = strSQL.Substring(0, Len(strSQL) - 1) & ")"

                End If


                ' After the group and order clause, this appends the start of a second region
                ' select. The following block fills in that select's zone list.
                strSQL &= vbCr & "group by C.REGION_CODE,A.REGION_CODE||' - '|| C.REGION_NAME ORDER BY C.REGION_CODE" & "SELECT distinct C.REGION_CODE,A.REGION_CODE||' - '|| C.REGION_NAME REGION_NAME FROM BRANCH_DAT A ,REGION_DAT C WHERE A.REGION_CODE=C.REGION_CODE AND  A.ZONE_CODE in("

                '****************'
                '**END REGION CODE**'
                '****************'
                If cboZone.EditValue.ToString() <> "" And Not noofitems = noofreportoption Then
                    strSQL &= vbCr & "("

                    For i = 0 To UBound(valuess)                       '-- Looping Count of selected CheckBox records
                        strSQL = strSQL & "'" & valuess(i).ToString.Replace("'", "''") & "',"
                    Next i
                    strSQL = strSQL.Substring(0, Len(strSQL) - 1) & ")"

                End If


                strSQL &= vbCr & "group by C.REGION_CODE,A.REGION_CODE||' - '|| C.REGION_NAME ORDER BY C.REGION_CODE"

                ' The same quoted zone list is appended once more, after the final order clause.
                If cboZone.EditValue.ToString() <> "" And Not noofitems = noofreportoption Then
                    strSQL &= vbCr & "("

                    For i = 0 To UBound(valuess)                       '-- Looping Count of selected CheckBox records
                        strSQL = strSQL & "'" & valuess(i).ToString.Replace("'", "''") & "',"
                    Next i
                    strSQL = strSQL.Substring(0, Len(strSQL) - 1) & ")"

                End If


                ' The whole multi-part text is traced, encrypted and logged as one string before
                ' it is run.
                If gv_loginBrcode = "888" Then
                    gv_TraceId = Rnd
                    strSQL &= vbCr & "exec SPADMIN_TRACESTMT  '" & gv_TraceId
                    Logger.WriteLog(LogCategory.Info, "user trace added from " & strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Info, "Encrpted user trace syntax: " & strSQL)
                End If

                dt = ExecuteQueryWithArgument(strSQL, gv_OraOledbConnstring, gv_OraTableName, gv_key(0), strError, gv_loginBrcode)
                ' The result replaces the region list bound earlier. It shows REGION_NAME and
                ' returns REGION_CODE.
                cboRegion.Properties.DataSource = dt
                With cboRegion
                    .Properties.DisplayMember = "REGION_NAME"

                    .Properties.ValueMember = "REGION_CODE"
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region
End Class
