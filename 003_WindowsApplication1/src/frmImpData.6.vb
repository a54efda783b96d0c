' Shows a read-only preview grid for the selected import command. LoadImportGrid reads the
' form-level ImpComName, gets the grid query from setimportgrid with LD.tcImpCom and a command
' key, and for many commands also sets the form-level ImpProcName. It then runs the query through
' LD in the current LD.ConnMode, first tagging and encrypting it in "WS" mode, and binds the
' result to grConMain. Fixed column widths are set per command before a final best fit. Option
' Compare Text makes every Select Case match on ImpComName case-insensitive.
Option Compare Text

Imports System.Configuration.ConfigurationManager
Imports System.Security.Cryptography
Imports CCMService
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports Renci.SshNet
Imports WindowsApplication1.GetDataService
Imports System.Text.Json
Imports DevExpress.Xpo.Logger
Imports DevExpress.DXperience.Demos

Partial Public Class frmImpData
Inherits XtraForm

''' <summary>
''' Callers must set ImpComName first; any failure in query building, fetching or layout goes to
''' LD.ShowError instead of propagating.
''' </summary>
Private Sub LoadImportGrid()
Dim dtGrComImp As New DataTable
Dim oLD As New LDconnection
Dim KeyHis As String = ""
Dim sqlImpcomgrid As String = ""
Try

' Only some cases assign ImpProcName, so for commands such as "IMP_EXTERNAL_TRANSACTION" it keeps
' whatever value an earlier call left in it. An ImpComName that matches no case leaves
' sqlImpcomgrid as initialized, and that text is still sent to LD.GetDataTable.
Select Case ImpComName
Case "WOT"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "WOT")
ImpProcName = "CC_WOT_TRANS_IMP"
Case "ABSENT"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "ABSENT")
ImpProcName = "CC_EMP_ABSENT_IMP"
Case "LATE"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "LATE")
ImpProcName = "CC_EMP_LATE_IMP"
Case "INCENTIVE"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "INCENTIVE")
ImpProcName = "CC_EMP_LATE_IMP"
Case "OT_AUTO_ALLOCATE"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "OT_AUTO_ALLOCATE")
ImpProcName = "CC_EMP_LATE_IMP"
Case "CC_WORK_PROCESS"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_WORK_PROCESS")
ImpProcName = "CC_EMP_LATE_IMP"
Case "CCMS_IMP_DAILY_INOUT"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CCMS_IMP_DAILY_INOUT")
ImpProcName = "CC_EMP_LATE_IMP"
' Several commands share one procedure name, so ImpProcName alone does not tell which command is
' loaded; ImpComName does.
Case "COMMON_ACTUAL_FUNCTION" 'LIMIT FUNCTION 
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "COMMON_ACTUAL_FUNCTION")
ImpProcName = "CC_EMP_LIMIT_FUNCTION_IMP"
Case "CC_WORK_SUP_ASSIGN" 'Supervisor Assign
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_WORK_SUP_ASSIGN")
ImpProcName = "CC_EMP_ABSENT_IMP"
Case "DEDUCTION_CHANGE_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "DEDUCTION_CHANGE_IMP")
ImpProcName = "CC_EMP_ABSENT_IMP"
Case "EmpCardOT"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "EmpCardOT")
ImpProcName = "CC_EMP_ABSENT_IMP"
Case "IMPORT_SCAN_DAILY"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "IMPORT_SCAN_DAILY")
ImpProcName = "CC_EMP_ABSENT_IMP"
Case "EmpCardAbsent"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "EmpCardAbsent")
ImpProcName = "CC_EMP_ABSENT_IMP"
Case "CC_CONT_ACCES_PROC_NeW"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_CONT_ACCES_PROC_NeW")
ImpProcName = "NEW_PROCESS"
Case "IMPORT_SCAN_A_EMPLOYEE"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "IMPORT_SCAN_A_EMPLOYEE")
ImpProcName = "CC_EMP_ABSENT_IMP"
Case "IMP_EXTERNAL_TRANSACTION"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "IMP_EXTERNAL_TRANSACTION")
Case "CC_CONTROL_ACCESSARY_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_CONTROL_ACCESSARY_IMP")
Case "CC_MONTHLY_HOT_TRANS2"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_MONTHLY_HOT_TRANS2")
Case "CC_MONTHLY_HOT_TRANS_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_MONTHLY_HOT_TRANS_IMP")
Case "TRANS_DECRASE_NEW_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "TRANS_DECRASE_NEW_IMP")
Case "CC_WAGE_ADD_TRANS_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_WAGE_ADD_TRANS_IMP")
Case "CC_ADDITION_DEDUCTION_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_ADDITION_DEDUCTION_IMP")
Case "CC_NOMAL_DEDUCTION_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_NOMAL_DEDUCTION_IMP")
Case "IMPORT_SCAN_M_EMPLOYEE"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "IMPORT_SCAN_M_EMPLOYEE")
ImpProcName = "CC_EMP_ABSENT_IMP"
Case "CC_WAGE_DEDUCTION_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_WAGE_DEDUCTION_IMP")
Case "CC_MONTHLY_HOT_TRANS"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_MONTHLY_HOT_TRANS")
Case "CCMS_IMP_MACHINE_DB"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CCMS_IMP_MACHINE_DB")
Case "IMPORT_SCAN_M_EMPLOYEE_TEMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "IMPORT_SCAN_M_EMPLOYEE_TEMP")
Case "CC_PRODUCTION_TARGET_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_PRODUCTION_TARGET_IMP")
Case "EmpCardLate"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "EmpCardLate")
Case "EmpCardHoliday"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "EmpCardHoliday")
Case "CC_INVENTORY_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_INVENTORY_IMP")
Case "CC_PRODUCTION_BOM_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_PRODUCTION_BOM_IMP")
Case "R_IMP_PROD_VARIABLE_CAL"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "R_IMP_PROD_VARIABLE_CAL")
Case "CC_PRODUTION_AVGIN_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_PRODUTION_AVGIN_IMP")
Case "CC_TIME_SHEET_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_TIME_SHEET_IMP")
Case "CC_COMMON_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_COMMON_IMP")
Case "RE_SUMMARY_HOUR_WORKNO"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "RE_SUMMARY_HOUR_WORKNO")
Case "RE_RENEW_DAILY_DAILY"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "RE_RENEW_DAILY_DAILY")
Case "WKARREAROTHER"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "WKARREAROTHER")
Case "M_SUMMARY_HOUR"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "M_SUMMARY_HOUR")
Case "M_SUMMARY_HOUR2"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "M_SUMMARY_HOUR2")
Case "OutComingINTF1"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "OutComingINTF1")
Case "IS_CCMS"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "IS_CCMS")
Case "GV_DAILY_SUM_FINAL_DAY"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "GV_DAILY_SUM_FINAL_DAY")
Case "CC_LUNCH_TRANS_IMP"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "CC_LUNCH_TRANS_IMP")
Case "GV_DAILY_A_SUM_HOUR"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "GV_DAILY_A_SUM_HOUR")
Case "GV_DAILY_M_SUM_HOUR"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "IMPORT_SCAN_SUMMARY_M")
Case "IMPORT_SCAN_SUMMARY_MM"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "IMPORT_SCAN_SUMMARY_MM")
Case "IMPORT_SCAN_SUMMARY_MMM"
sqlImpcomgrid = setimportgrid(LD.tcImpCom, "IMPORT_SCAN_SUMMARY_MMM")
End Select

' A fresh table is used for every load, so a failed fetch never shows rows from an earlier
' command.
dtGrComImp = New DataTable
' In "WS" mode the query is tagged and encrypted before sending; in any other mode the plain SQL
' goes straight to LD.GetDataTable.
If LD.ConnMode = "WS" Then
' The ticket is stored on LD as well as appended, because the same value is placed in the query.
' Rnd returns a Single in [0, 1), so a query "SELECT ..." becomes something like "SELECT ...
' |0.7055475".
LD.SqlTicket = CStr(Rnd())
sqlImpcomgrid = sqlImpcomgrid & " |" & LD.SqlTicket
Logger.WriteLog(LogCategory.Debug, "SQL : " & sqlImpcomgrid)
' Encryption runs after the ticket is appended, so the ticket is inside the ciphertext. The two
' log lines record the plain and the encrypted text of the same request.
sqlImpcomgrid = CommonCryptoEngine.EncryptSql(sqlImpcomgrid, "<SQL_ENCRYPTION_KEY>")
Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & sqlImpcomgrid)
End If
' The DefaultView is bound rather than the table itself, so grid sorting and filtering act on the
' view and leave dtGrComImp's row order unchanged.
dtGrComImp = LD.GetDataTable(sqlImpcomgrid, LD.ConnMode)
grConMain.DataSource = dtGrComImp.DefaultView
' The preview is view-only; editing is turned off and grouping by drag is hidden.
grVwMain.OptionsBehavior.Editable = False
grVwMain.OptionsView.ShowGroupPanel = False
oLD = Nothing


' Widths are set by column position, not name, so each case assumes the query from setimportgrid
' returns at least that many columns in that order. For "WOT", columns 0 to 5 must exist. If fewer
' come back, the exception goes to the handler below and the best fit is skipped. Commands without
' a case keep default widths.
Select Case ImpComName
Case "WOT"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 20
grVwMain.Columns(2).Width = 20
grVwMain.Columns(3).Width = 40
grVwMain.Columns(4).Width = 20
grVwMain.Columns(5).Width = 40
Case "ABSENT"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 40
grVwMain.Columns(2).Width = 20
grVwMain.Columns(3).Width = 20
grVwMain.Columns(4).Width = 30
grVwMain.Columns(5).Width = 40
Case "LATE"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 40
grVwMain.Columns(2).Width = 20
grVwMain.Columns(3).Width = 20
grVwMain.Columns(4).Width = 30
' These four commands share one layout of five columns, so their queries must keep the same column
' order.
Case "INCENTIVE", "OT_AUTO_ALLOCATE", "CC_WORK_PROCESS", "CCMS_IMP_DAILY_INOUT"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 30
grVwMain.Columns(2).Width = 40
grVwMain.Columns(3).Width = 20
grVwMain.Columns(4).Width = 30
' This layout needs nine columns, indexes 0 to 8.
Case "COMMON_ACTUAL_FUNCTION", "CC_WORK_SUP_ASSIGN", "DEDUCTION_CHANGE_IMP"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 40
grVwMain.Columns(2).Width = 30
grVwMain.Columns(3).Width = 20
grVwMain.Columns(4).Width = 20
grVwMain.Columns(5).Width = 20
grVwMain.Columns(6).Width = 20
grVwMain.Columns(7).Width = 30
grVwMain.Columns(8).Width = 20
Case "EmpCardOT"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 55
grVwMain.Columns(2).Width = 40
grVwMain.Columns(3).Width = 30
grVwMain.Columns(4).Width = 20
grVwMain.Columns(5).Width = 20
grVwMain.Columns(6).Width = 20
Case "IMPORT_SCAN_DAILY", "EmpCardAbsent"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 30
grVwMain.Columns(2).Width = 40
grVwMain.Columns(3).Width = 30
grVwMain.Columns(4).Width = 30
grVwMain.Columns(5).Width = 20
Case "IMPORT_SCAN_A_EMPLOYEE"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 20
grVwMain.Columns(2).Width = 40
grVwMain.Columns(3).Width = 50
grVwMain.Columns(4).Width = 10
grVwMain.Columns(5).Width = 10
' This layout is the widest shown here, with ten columns, indexes 0 to 9.
Case "IMPORT_SCAN_M_EMPLOYEE"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 20
grVwMain.Columns(2).Width = 20
grVwMain.Columns(3).Width = 40
grVwMain.Columns(4).Width = 20
grVwMain.Columns(5).Width = 20
grVwMain.Columns(6).Width = 20
grVwMain.Columns(7).Width = 20
grVwMain.Columns(8).Width = 20
grVwMain.Columns(9).Width = 50
Case "EmpCardLate", "EmpCardHoliday"
grVwMain.Columns(0).Width = 20
grVwMain.Columns(1).Width = 20
grVwMain.Columns(2).Width = 20
grVwMain.Columns(3).Width = 30
' The summary commands below set only the first three columns, each to 100.
Case "M_SUMMARY_HOUR"
grVwMain.Columns(0).Width = 100
grVwMain.Columns(1).Width = 100
grVwMain.Columns(2).Width = 100
Case "M_SUMMARY_HOUR2"
grVwMain.Columns(0).Width = 100
grVwMain.Columns(1).Width = 100
grVwMain.Columns(2).Width = 100
Case "GV_DAILY_M_SUM_HOUR"
grVwMain.Columns(0).Width = 100
grVwMain.Columns(1).Width = 100
grVwMain.Columns(2).Width = 100
Case "IMPORT_SCAN_SUMMARY_MM"
grVwMain.Columns(0).Width = 100
grVwMain.Columns(1).Width = 100
grVwMain.Columns(2).Width = 100
End Select

' Best fit runs after the per-command widths, so fitting columns to their content is the last
' sizing step.
grVwMain.BestFitColumns()
Catch ex As Exception
' The form is passed so LD.ShowError can show the error over this window. Steps after the failing
' one do not run, but a data source bound before the failure stays on the grid.
Call LD.ShowError(ex, Me)
End Try
End Sub
End Class
