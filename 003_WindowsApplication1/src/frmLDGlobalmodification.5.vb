' Fills a DevExpress lookup editor with choices for one filter field, picked by the Vietnamese
' label passed in, by building an Oracle query, loading it into a table and binding that table as
' the editor's data source. Each branch writes its own SELECT, sends it through the shared
' encrypt-when-no-connection-type step, and sets which columns show and which hold the value. Text
' comparison mode makes the Select Case labels and the connection-type test ignore letter case.
' Every call ends with the same editor behaviour settings, whichever label matched.
Option Compare Text

Imports DevExpress.Charts.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Security
Imports System.Security.Permissions
Imports clientlevel.CommonAPI
Imports CCMService.Common
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraRichEdit
Imports Org.BouncyCastle.Asn1.X500
Imports DevExpress.XtraScheduler.Reporting
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.Pdf.Native
Imports DevExpress.XtraRichEdit.Fields
Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.DXperience.Demos
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.Office.Utils
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting.Export
Imports DevExpress.Printing.Core.PdfExport.Metafile
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors.ViewInfo.Painting.Helpers
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.ViewInfo
Imports WindowsApplication1.EmpTimelineAttendance
Imports WindowsApplication1.PrintSetting.PrintSetting
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports System.Web.Handlers
Imports DevExpress.Spreadsheet.Functions
Imports System.Dynamic
Imports System.Text.Json
Imports DevExpress.Charts.Model
Imports WindowsApplication1.EmpTimelineAttendance.RosterLevel
Imports DevExpress.Data.Mask
Imports DevExpress.XtraPdfViewer.Actions
Imports DevExpress.XtraSpreadsheet
Imports System.Text.RegularExpressions


Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Condition is late-bound as Object, so every member used below (Properties, DataSource,
    ''' Columns, DisplayMember and the rest) is resolved only at run time; it must be a lookup-style
    ''' editor exposing these members, or the call fails into the Catch block. ComboBoxValue picks
    ''' the query; a label that matches no Case leaves the editor with no data source and no
    ''' columns, but still gets the closing settings.
    ''' </summary>
    Private Sub CreateConditionNew(Condition As Object, ComboBoxValue As String)
        Try
            ' Clearing the old data source and columns first lets one editor be reused when the
            ' user switches field labels. It also means that in the branches using With Condition,
            ' the DataSource Is Nothing and Columns.Count = 0 guards always pass on a call that
            ' reaches them.
            Condition.Properties.DataSource = Nothing
            Condition.Properties.Columns.Clear()
            Dim Code As String
            Code = ""
            ' Under Option Compare Text these labels match regardless of case, so "phòng ban"
            ' selects the same branch as "Phòng ban".
            Select Case ComboBoxValue
                Case "Tên nhân viên"
                    With Condition.Properties
                        ' Each row pairs the raw employee code with a display string joining code
                        ' and name, so the dropdown shows both while the bound value stays the
                        ' bare code.
                        Code += "SELECT A.EMPLOYEE_CODE EMPLOYEE_CODE,"
                        Code += "       A.EMPLOYEE_CODE || ' - ' || B.FULL_NAME EMPLOYEE_NAME "
                        Code += "  FROM TMS_M_EMPLOYEE A,"
                        Code += "       TMS_M_SUPERVISE_LEVEL B"
                        ' The Oracle (+) marks an outer join, so employees with no row in
                        ' TMS_M_SUPERVISE_LEVEL are kept. Their FULL_NAME is NULL, and Oracle's ||
                        ' treats NULL as empty, so the display text becomes just the code and the
                        ' dash, for example "E001 - ".
                        Code += " WHERE A.EMPLOYEE_CODE = B.EMPLOYEE_CODE(+)"
                        ' The gc_FP_ values are pasted into the SQL text rather than bound as
                        ' parameters, so each must already be a valid comma-separated SQL list. An
                        ' employee qualifies by having a supervise level in any of the five lists
                        ' or a department in the department list.
                        Code += "   AND (A.SUPERVISE_LEVEL IN ((" & gc_FP_Supervise_Level & ")"
                        Code += "                             ,(" & gc_FP_Supervise_Level_7 & ")"
                        Code += "                             ,(" & gc_FP_Supervise_Level_6 & ")"
                        Code += "                             ,(" & gc_FP_Supervise_Level_5 & ")"
                        Code += "                             ,(" & gc_FP_Supervise_Level_4 & ")"
                        Code += "                              ) OR A.DEPARTMENT_CODE IN (" & gc_FP_Rgt_Department & ")           "
                        Code += "                                 )"
                        Code += "                                 "
                        ' This step is repeated in every branch. With an empty connection type,
                        ' the SQL gets a random suffix, is logged, encrypted, and logged again
                        ' before loading. With any other connection type, the plain SQL goes
                        ' straight to fnLoadDataTable.
                        If clsCommon.ConnectionType = "" Then
                            ' Rnd returns a Single from 0 up to but not including 1. CStr turns it
                            ' into text such as "0.7055475", which is kept in the shared
                            ' clsCommon.SqlSalt field and also appended directly to the end of the
                            ' SQL with no separator.
                            clsCommon.SqlSalt = CStr(Rnd())
                            Code = Code & "" & clsCommon.SqlSalt
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            ' The text is logged before and after encryption, so the debug log
                            ' holds both the readable query with its suffix and the encrypted form
                            ' sent to fnLoadDataTable.
                            Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                        End If
                        ' The returned table becomes the dropdown's rows. There is no DISTINCT, so
                        ' an employee code appears once for each row the join produces.
                        .DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                        ' Inside With Condition.Properties, .Properties reaches one level further
                        ' than the Columns used on the next lines. Columns were cleared at the
                        ' start, so the two lookup columns are added here in this order.
                        If .Properties.Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EMPLOYEE_CODE", 10, ""))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("EMPLOYEE_NAME", 10, ""))
                        End If
                        ' NAME_USE-style display text is what the user sees, and EDIT value holds
                        ' the code; hiding the code column means the popup shows a single readable
                        ' column.
                        .DisplayMember = "EMPLOYEE_NAME"
                        .ValueMember = "EMPLOYEE_CODE"
                        .Columns("EMPLOYEE_CODE").Visible = False
                    End With

                ' One row per employee that has a salary rank with a matching TMS_M_SAL_RANK row,
                ' since the plain inner join drops employees without one. No employee-status
                ' filter is applied in this branch, unlike the ones after it.
                Case "Mã ngạch lương"
                    With Condition.Properties
                        Code += "SELECT A.SAL_RANK_CODE ID_CODE, "
                        Code += "                A.SAL_RANK_CODE || ' - ' || B.SAL_RANK_NAME NAME_USE "
                        Code += "                FROM TMS_M_EMPLOYEE A, TMS_M_SAL_RANK B"
                        Code += "                WHERE A.SAL_RANK_CODE = B.SAL_RANK_CODE"
                        If clsCommon.ConnectionType = "" Then
                            clsCommon.SqlSalt = CStr(Rnd())
                            Code = Code & "" & clsCommon.SqlSalt
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                        End If
                        .DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                        If .Properties.Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 10, ""))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 10, ""))
                        End If
                        .DisplayMember = "NAME_USE"
                        .ValueMember = "ID_CODE"
                        .Columns("ID_CODE").Visible = False
                    End With

                ' From here on the branches alias their columns ID_CODE and NAME_USE, so one
                ' column setup fits all of them.
                Case "Phòng ban"
                    With Condition.Properties
                        Code += "SELECT A.DEPARTMENT_CODE ID_CODE, "
                        Code += "                A.DEPARTMENT_CODE || ' - ' || B.DEPARTMENT_NAME NAME_USE "
                        Code += "                FROM TMS_M_EMPLOYEE A, TMS_M_DEPARTMENT B"
                        Code += "                WHERE A.DEPARTMENT_CODE = B.DEPARTMENT_CODE AND"
                        ' The status test keeps rows whose EMPLOYEE_STATUS contains a 1. The
                        ' leave-date test compares YYYYMMDD strings, which order the same way the
                        ' dates do because both sides have the same fixed width, so an employee
                        ' whose leave date is today or later still counts.
                        Code += "                 (REGEXP_LIKE(A.EMPLOYEE_STATUS, '1|^$') OR NVL(A.LEAVE_DATE, '') >= TO_CHAR(SYSDATE, 'YYYYMMDD'))"
                        If clsCommon.ConnectionType = "" Then
                            clsCommon.SqlSalt = CStr(Rnd())
                            Code = Code & "" & clsCommon.SqlSalt
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                        End If
                        .DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                        If .Properties.Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 10, ""))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 10, ""))
                        End If
                        .DisplayMember = "NAME_USE"
                        .ValueMember = "ID_CODE"
                        .Columns("ID_CODE").Visible = False
                    End With

                ' Same shape as the department branch, but for work-location codes joined to
                ' ATT_M_LOCATION.
                Case "Loại địa điểm làm việc"
                    With Condition.Properties
                        Code += "SELECT A.LOCATION_CODE ID_CODE, "
                        Code += "A.LOCATION_CODE || ' - ' || B.LOCATION_NAME NAME_USE "
                        Code += "FROM TMS_M_EMPLOYEE A, ATT_M_LOCATION B"
                        Code += " WHERE A.LOCATION_CODE = B.LOCATION_CODE  AND"
                        Code += " (REGEXP_LIKE(A.EMPLOYEE_STATUS, '1|^$') OR NVL(A.LEAVE_DATE, '') >= TO_CHAR(SYSDATE, 'YYYYMMDD')) "
                        If clsCommon.ConnectionType = "" Then
                            clsCommon.SqlSalt = CStr(Rnd())
                            Code = Code & "" & clsCommon.SqlSalt
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                        End If
                        .DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                        If .Properties.Columns.Count = 0 Then
                            ' The name column is added before the code column here, so it comes
                            ' first in the popup; the code column is hidden anyway.
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 10, ""))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 10, ""))
                        End If
                        .DisplayMember = "NAME_USE"
                        .ValueMember = "ID_CODE"
                        .Columns("ID_CODE").Visible = False
                    End With

                ' Contract-type codes come from the employee table joined to HR_M_CONTRACT_TYPE,
                ' with the same current-employee filter.
                Case "Loại hợp đồng"
                    With Condition.Properties
                        Code += "SELECT A.CONTRACT_CODE ID_CODE, "
                        Code += "                A.CONTRACT_CODE || ' - ' || B.CONTRACT_NAME NAME_USE "
                        Code += "                FROM TMS_M_EMPLOYEE A, HR_M_CONTRACT_TYPE B"
                        Code += "                WHERE A.CONTRACT_CODE = B.CONTRACT_CODE AND"
                        Code += "                 (REGEXP_LIKE(A.EMPLOYEE_STATUS, '1|^$') OR NVL(A.LEAVE_DATE, '') >= TO_CHAR(SYSDATE, 'YYYYMMDD'))"
                        If clsCommon.ConnectionType = "" Then
                            clsCommon.SqlSalt = CStr(Rnd())
                            Code = Code & "" & clsCommon.SqlSalt
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                        End If
                        .DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                        If .Properties.Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 10, ""))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 10, ""))
                        End If
                        .DisplayMember = "NAME_USE"
                        .ValueMember = "ID_CODE"
                        .Columns("ID_CODE").Visible = False
                    End With

                ' Unlike the other join branches, the code column is left visible here, and no
                ' Visible change is made after the columns are added.
                Case "Vị trí làm việc"
                    With Condition.Properties
                        Code += "SELECT A.POSITION_CODE ID_CODE, "
                        Code += "                A.POSITION_CODE || ' - ' || B.POSITION_NAME NAME_USE "
                        Code += "                FROM TMS_M_EMPLOYEE A, TMS_M_POSITION B"
                        Code += "                WHERE A.POSITION_CODE = B.POSITION_CODE AND"
                        Code += "                 (REGEXP_LIKE(A.EMPLOYEE_STATUS, '1|^$') OR NVL(A.LEAVE_DATE, '') >= TO_CHAR(SYSDATE, 'YYYYMMDD'))"
                        If clsCommon.ConnectionType = "" Then
                            clsCommon.SqlSalt = CStr(Rnd())
                            Code = Code & "" & clsCommon.SqlSalt
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                        End If
                        .DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                        If .Properties.Columns.Count = 0 Then
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 10, ""))
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 10, ""))
                        End If
                        .DisplayMember = "NAME_USE"
                        ' ValueMember is NAME_USE here, so the editor's value is the joined "code
                        ' - name" text rather than the bare position code.
                        .ValueMember = "NAME_USE"
                    End With

                ' Job-function names come from the shared code table SYS_M_CODE under type 'CNCV',
                ' not from a dedicated master table.
                Case "Chức năng nhiệm vụ"
                    With Condition.Properties
                        Code += "SELECT A.JOB_FUCTION ID_CODE, "
                        ' This scalar subquery yields NULL when no code-table row matches, giving
                        ' a blank name. Oracle raises an error if it finds more than one row,
                        ' which would then be caught below.
                        Code += "                (SELECT NAME_USE FROM SYS_M_CODE"
                        Code += "                          WHERE TYPE_CODE = 'CNCV' AND ID_CODE = A.JOB_FUCTION) NAME_USE"
                        Code += "                FROM TMS_M_EMPLOYEE A"
                        ' LIKE '%' excludes rows whose JOB_FUCTION is NULL, because comparing NULL
                        ' gives unknown; every non-null value matches.
                        Code += "                WHERE A.JOB_FUCTION LIKE '%' AND"
                        Code += "                 (REGEXP_LIKE(A.EMPLOYEE_STATUS, '1|^$') OR NVL(A.LEAVE_DATE, '') >= TO_CHAR(SYSDATE, 'YYYYMMDD'))"
                        If clsCommon.ConnectionType = "" Then
                            clsCommon.SqlSalt = CStr(Rnd())
                            Code = Code & "" & clsCommon.SqlSalt
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                        End If
                        .DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                        If .Properties.Columns.Count = 0 Then
                            ' Only the name column is added, and both display and value use it, so
                            ' the value the editor returns is the looked-up name text.
                            .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 10, ""))
                        End If
                        .DisplayMember = "NAME_USE"
                        .ValueMember = "NAME_USE"
                    End With

                ' This branch uses With Condition.Properties, so the .Properties references inside
                ' it go one level deeper than in the branches below, which use With Condition.
                Case "Loại nhân viên"
                    With Condition.Properties
                        ' The guard only builds the query when no data source is bound on the With
                        ' target.
                        If .Properties.DataSource Is Nothing Then
                            Code += "SELECT A.EMPLOYEE_GROUP ID_CODE, "
                            Code += "                A.EMPLOYEE_GROUP || ' - ' || B.EMP_GROUP_NAME NAME_USE"
                            Code += "                FROM TMS_M_EMPLOYEE A, TMS_M_EMPLOYEE_GROUP B"
                            Code += "                WHERE A.EMPLOYEE_GROUP = B.EMP_GROUP_ID AND"
                            Code += "                 (REGEXP_LIKE(A.EMPLOYEE_STATUS, '1|^$') OR NVL(A.LEAVE_DATE, '') >= TO_CHAR(SYSDATE, 'YYYYMMDD'))"
                            If clsCommon.ConnectionType = "" Then
                                clsCommon.SqlSalt = CStr(Rnd())
                                Code = Code & "" & clsCommon.SqlSalt
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                                Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            End If
                            .DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 10, ""))
                            End If
                            .Properties.DisplayMember = "NAME_USE"
                            .Properties.ValueMember = "NAME_USE"
                        End If
                    End With

                ' Status names come from SYS_M_CODE under type 'TTNV', keyed by the raw
                ' EMPLOYEE_STATUS value.
                Case "Tình trạng nhân viên"
                    With Condition
                        ' The data source was cleared at the start of the method, so this check
                        ' always passes; the query is rebuilt on every call.
                        If .Properties.DataSource Is Nothing Then
                            Code += "SELECT A.EMPLOYEE_STATUS ID_CODE,"
                            Code += "                (SELECT NAME_USE FROM SYS_M_CODE"
                            Code += "                           WHERE TYPE_CODE = 'TTNV' AND ID_CODE = A.EMPLOYEE_STATUS) NAME_USE"
                            Code += "                FROM TMS_M_EMPLOYEE A"
                            Code += "                WHERE A.EMPLOYEE_STATUS LIKE '%'"
                            Code += "               AND(REGEXP_LIKE(A.EMPLOYEE_STATUS, '1|^$') OR NVL(A.LEAVE_DATE, '') >= TO_CHAR(SYSDATE, 'YYYYMMDD'))"
                            If clsCommon.ConnectionType = "" Then
                                clsCommon.SqlSalt = CStr(Rnd())
                                Code = Code & "" & clsCommon.SqlSalt
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                                Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            End If
                            .Properties.DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 10, ""))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 10, ""))
                            End If
                            ' The status code stays the bound value but is hidden, so the popup
                            ' lists only the looked-up names.
                            .Properties.Columns("ID_CODE").Visible = False
                            .Properties.DisplayMember = "NAME_USE"
                            .Properties.ValueMember = "ID_CODE"
                        End If
                    End With

                ' Work places come from SYS_M_CODE under type 'NLV', with the same non-null and
                ' current-employee filters as the other code-table branches.
                Case "Nơi làm việc"
                    With Condition
                        If .Properties.DataSource Is Nothing Then
                            Code += "SELECT A.WORK_LOCATION ID_CODE, "
                            Code += "                (SELECT NAME_USE FROM SYS_M_CODE"
                            Code += "                          WHERE TYPE_CODE = 'NLV' AND ID_CODE = A.WORK_LOCATION) NAME_USE"
                            Code += "                FROM TMS_M_EMPLOYEE A"
                            Code += "                WHERE A.WORK_LOCATION LIKE '%' AND"
                            Code += "                 (REGEXP_LIKE(A.EMPLOYEE_STATUS, '1|^$') OR NVL(A.LEAVE_DATE, '') >= TO_CHAR(SYSDATE, 'YYYYMMDD'))"
                            If clsCommon.ConnectionType = "" Then
                                clsCommon.SqlSalt = CStr(Rnd())
                                Code = Code & "" & clsCommon.SqlSalt
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                                Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            End If
                            .Properties.DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                            ' This CloseUpKey is set again to the same Space shortcut after the
                            ' Select, so the later setting is the one that stays.
                            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 8, ""))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 8, ""))
                            End If
                            .Properties.DisplayMember = "NAME_USE"
                            .Properties.ValueMember = "ID_CODE"
                            .Properties.Columns("ID_CODE").Visible = False
                        End If
                    End With

                ' Manager levels are read from the employee table itself rather than a code table.
                ' The status filter here has no leave-date alternative, so only rows whose status
                ' contains a 1 count.
                Case "Cấp quản lý"
                    With Condition
                        If .Properties.DataSource Is Nothing Then
                            ' NVL turns a missing level into 0 before TO_NUMBER, so employees with
                            ' no level show up under ID 0. A non-numeric level string would make
                            ' Oracle raise a conversion error.
                            Code += "SELECT  TO_NUMBER( NVL(A.SUPERVISE_LEVEL, 0)) ID_CODE ,"
                            Code += "SUPERVISE_LEVEL NAME_USE"
                            Code += " FROM TMS_M_EMPLOYEE A "
                            Code += " WHERE REGEXP_LIKE(A.EMPLOYEE_STATUS, '1|^$')"
                            ' Grouping by the manager flag as well as the level gives one row per
                            ' distinct pair. For example, level 5 held by some employees with
                            ' ISMANAGER 1 and others with no flag gives two rows, both with ID 5.
                            Code += " GROUP BY NVL(ISMANAGER, 0), SUPERVISE_LEVEL"
                            If clsCommon.ConnectionType = "" Then
                                clsCommon.SqlSalt = CStr(Rnd())
                                Code = Code & "" & clsCommon.SqlSalt
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                                Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            End If
                            .Properties.DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 10, ""))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 10, ""))
                            End If
                            .Properties.Columns("ID_CODE").Visible = False
                            .Properties.DisplayMember = "NAME_USE"
                            .Properties.ValueMember = "ID_CODE"
                        End If
                    End With

                ' Attendance-status choices come only from SYS_M_CODE, not from employee rows.
                Case "Tình trạng chấm công"
                    With Condition
                        If .Properties.DataSource Is Nothing Then
                            Code = "SELECT ID_CODE, NAME_USE"
                            Code += "  FROM SYS_M_CODE"
                            ' Only codes '0' and '1' of this type are offered, so the list has at
                            ' most two entries.
                            Code += " WHERE TYPE_CODE = 'TINH_TRANG_CHAM_CONG' "
                            Code += "AND ID_CODE in ('0','1')"
                            ' Rows with the highest USE_YN value come first, then by ORD
                            ' ascending, and ties fall back to ID_CODE descending, which is what
                            ' "1" refers to in ORDER BY.
                            Code += " ORDER BY USE_YN DESC, ORD ASC, 1 DESC"
                            If clsCommon.ConnectionType = "" Then
                                clsCommon.SqlSalt = CStr(Rnd())
                                Code = Code & "" & clsCommon.SqlSalt
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                                Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            End If
                            .Properties.DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 20, ""))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 20, ""))
                            End If
                            .Properties.DisplayMember = "NAME_USE"
                            .Properties.ValueMember = "ID_CODE"
                            ' Unlike the other branches, the code column stays visible here, so
                            ' the popup shows name and code side by side.
                            .Properties.Columns("ID_CODE").Visible = True
                        End If
                    End With

                ' An empty label carries no SELECT text, so when encryption applies only the
                ' random suffix is encrypted and sent. The column setup still expects ID_CODE and
                ' NAME_USE, with captions named after the fields.
                Case ""
                    With Condition
                        If .Properties.DataSource Is Nothing Then
                            Code = ""
                            If clsCommon.ConnectionType = "" Then
                                clsCommon.SqlSalt = CStr(Rnd())
                                Code = Code & "" & clsCommon.SqlSalt
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                                Code = CCMService.Common.CommonCryptoEngine.EncryptSql(Code, "<SQL_ENCRYPTION_KEY>")
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" & Code)
                            End If
                            .Properties.DataSource = clsCommon.fnLoadDataTable(Code, clsCommon.ConnectionType)
                            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                            If .Properties.Columns.Count = 0 Then
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID_CODE", 8, "ID_CODE"))
                                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME_USE", 8, "NAME_USE"))
                            End If
                            .Properties.DisplayMember = "NAME_USE"
                            .Properties.ValueMember = "ID_CODE"
                            .Properties.Columns("ID_CODE").Visible = False
                        End If
                    End With

            End Select

            ' These settings run after every branch, including a label that matched nothing.
            ' Turning off the mouse wheel stops scrolling over the editor from changing its
            ' selection, and AutoComplete fills in the text from matching rows as the user types.
            Condition.Properties.AllowMouseWheel = False
            Condition.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            ' Space closes the popup. This overrides the per-branch CloseUpKey assignments with
            ' the same value.
            Condition.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            ' Never stops the popup from opening on its own while the user types or clicks in the
            ' text box.
            Condition.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
        Catch ex As Exception
            ' Any failure, such as a query error or a missing ID_CODE column when the code tries
            ' to hide it, is reported with this form as owner and not rethrown. The editor may be
            ' left cleared or only partly set up.
            clsCommon.ShowError(ex, Me)
        End Try

    End Sub
End Class
