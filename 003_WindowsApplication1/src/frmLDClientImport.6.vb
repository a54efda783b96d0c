' Runs the category-reset step of the client import screen. Option Compare Text makes every string
' comparison with = in this file ignore case, including the final empty checks on the task error
' texts. The one method here depends on state set elsewhere in the form: the gConnectionOpen
' connection, the Trans_import field and the leFirmNumber lookup. One OracleCommand and one
' OracleParameter are built once and reused for all 27 stored procedure calls, which differ only
' in CommandText. Progress and errors go to Logger, and a DevExpress wait dialog covers the run;
' it is disposed before every message box the method shows.
Option Compare Text
Imports clsOMG.GetVN
Imports System.IO
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common

Partial Public Class frmLDClientImport
#Region "Import dropdown data to mothertable"

    ''' <summary>
    ''' Deletes the selected firm's category data through the TCQT_FM000_WELRONIX procedures, one
    ''' after another, all inside Trans_import on gConnectionOpen. The steps run in a fixed order.
    ''' The first failing procedure is logged, the wait dialog is disposed, two message boxes are
    ''' shown, the connection is closed and the method returns, so no later step runs. Only when
    ''' every delete returns without an exception are the eight import tasks started and awaited.
    ''' </summary>
    Private Sub PU_ImportComboDataToMotherTable()
        ' PU_OpenConnection is called before the transaction is begun. Every database call below
        ' goes through the shared gConnectionOpen field, not through the value returned here.
        Dim objConnection As Object = PU_OpenConnection()
        ' BeginTransaction sits outside every Try, so if it throws, the exception leaves the
        ' method before the wait dialog exists and before any procedure runs. The transaction is
        ' kept in the form-level Trans_import field and bound to the command below, so all 27
        ' deletes run in this one transaction.
        Trans_import = gConnectionOpen.BeginTransaction

        ' Creating the DevExpress WaitDialogForm displays it at once. It stays up until one of the
        ' Dispose calls further down, each of which comes before a message box.
        Dim waitDialog_importing As New DevExpress.Utils.WaitDialogForm("Sá»­ dá»¥ng dá»¯ liá»‡u ...", "Äang cáº­p nháº­t !")
        Dim strReMarks As String
        '0. delete TCLNNT_DM_CAPTHU
        Dim DM_CAPTHU_deleted As String = ""
        '1. delete TCLNNT_DM_DVHC
        Dim DM_DVHC_QX_deleted As String = ""
        ' ImportTask8_Error is one of eight task error slots (ImportTask1_Error to
        ' ImportTask8_Error), spread across these declarations. Each starts empty, and the check
        ' after Task.WaitAll treats empty as success.
        Dim ImportTask8_Error As String = ""
        ' Each *_deleted and Category*_deleted string records the outcome of one delete procedure:
        ' empty after the procedure returns, a fixed error text in its Catch. Neither the names
        ' nor the numbered comments follow the procedure names; for example, DELETE_EPAY_COLLECTOR
        ' sets DM_DVHC_QX_deleted.
        Dim Category20_deleted As String = ""
        '6. delete TCLNNT_DM_LICHNGHI
        Dim LICHNGHI_deleted As String = ""
        '8. delete TCLNNT_DM_LOAIQUANHE
        Dim DM_LOAIQUANHE_deleted As String = ""
        Dim DM_LOAIDINH_deleted As String = ""
        Dim Category19_deleted As String = ""
        Dim ImportTask6_Error As String = ""
        Dim DM_LOAITHUONGTAT_deleted As String = ""
        Dim Category23_deleted As String = ""
        Dim Category16_deleted As String = ""
        '10. delete TCLNNT_DM_LUONG
        Dim DM_LUONG_deleted As String = ""
        Dim strDataType As String = ""
        ' ImportTask1_Error to ImportTask5_Error are locals, so lambdas passed to the tasks below
        ' can capture them as closures. A value assigned inside a task is then visible to the
        ' check after WaitAll.
        Dim ImportTask1_Error As String = ""
        Dim ImportTask2_Error As String = ""
        Dim ImportTask3_Error As String = ""
        Dim ImportTask4_Error As String = ""
        Dim ImportTask5_Error As String = ""
        '5. delete TCLNNT_DM_LOAIQUYETDINH
        Dim LOAIQUYETDINH_deleted As String = ""
        Dim Category18_deleted As String = ""
        '7. delete TCLNNT_DM_LOAICHUCVU
        Dim DM_LOAICHUCVU_deleted As String = ""
        Dim ImportTask7_Error As String = ""
        '3. delete TCLNNT_DM_PHONGBAN
        Dim DM_PHONGBAN_deleted As String = ""
        Dim Category15_deleted As String = ""
        Dim Category17_deleted As String = ""
        Dim DM_HINHTHUCHINHPHAT_deleted As String = ""
        Dim Category21_deleted As String = ""
        Dim Category22_deleted As String = ""
        Dim DM_CHUCNANG_TAISAN_deleted As String = ""
        Dim DM_TONGIAO_deleted As String = ""
        '2. delete TCLNNT_DM_CHUCDANH
        Dim DM_CHUCDANH_deleted As String = ""
        ' blnOK starts True and becomes False only inside the Catch blocks below. Each of those
        ' blocks then leaves the method, so the If before the tasks only ever sees True.
        Dim blnOK As Boolean = True
        Dim Category24_deleted As String = ""
        Dim Category25_deleted As String = ""
        Dim Category26_deleted As String = ""
        Dim Category27_deleted As String = ""
        Dim arrySQL As New ArrayList
        Dim DaSql As New Oracle.ManagedDataAccess.Client.OracleParameter
        ' One parameter object serves every call. It gets no name or Oracle type here, so ODP.NET
        ' infers its type from the value assigned below. Because BindByName is left at its default
        ' of False, it binds by position to each procedure's first argument.
        Dim gReportRegistryDaID As New Oracle.ManagedDataAccess.Client.OracleParameter
        ' The command is configured once; only CommandText and the parameter list change between
        ' steps.
        Dim comSQL As New OracleCommand
        With comSQL
            .Connection = gConnectionOpen
            ' StoredProcedure makes CommandText a package-qualified procedure name, here always in
            ' the TCQT_FM000_WELRONIX package.
            .CommandType = System.Data.CommandType.StoredProcedure
            ' Binding the command to Trans_import makes every ExecuteNonQuery below part of the
            ' transaction begun above. Removing this line would run the deletes outside it.
            .Transaction = Trans_import
        End With
        ' EditValue is read only here, so every procedure gets this same firm value even if the
        ' lookup changes while the deletes run. If EditValue is Nothing, Convert.ToString in the
        ' error logs returns an empty string, and the log entry then starts with just the dash.
        gReportRegistryDaID.Value = leFirmNumber.EditValue

        ' Step 1 of 27. Every step repeats one pattern: set CommandText, clear the parameters,
        ' re-add the shared parameter, log, execute, log Done, set its flag to empty. Any
        ' exception ends the whole method, so each step runs only after all earlier ones returned.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_CATEGORY_DATA"
            ' Clearing first keeps exactly one entry in the collection. Without it, each step
            ' would append another parameter and the procedure would get more positional arguments
            ' than the single firm value.
            comSQL.Parameters.Clear()
            ' Parameters.Add returns the object it was given, so p1 is gReportRegistryDaID itself.
            ' p1 is scoped to this Try block, which is why later blocks can declare p1 again.
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            ' The procedure name is logged before execution and again with Done afterwards. A
            ' migrate log whose last entry lacks the Done line therefore names the procedure that
            ' threw or has not returned.
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_CATEGORY_DATA]")
            ' ExecuteNonQuery blocks the calling thread, which here is the form's thread, until
            ' the procedure finishes. Its return value goes into rowADD1, a local of this Try
            ' block.
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_CATEGORY_DATA] Done")
            DM_CAPTHU_deleted = ""
        Catch ex As Exception
            ' The error entry joins the firm value, the procedure name, the message, the inner
            ' exception and the stack trace. Convert.ToString turns a Nothing InnerException into
            ' an empty string, so the concatenation never fails on a missing inner exception.
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_CATEGORY_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            ' Each Catch in this method stores this same Vietnamese error text in its step's flag.
            DM_CAPTHU_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            ' The wait dialog is disposed before the message boxes so it does not stay on screen
            ' over them.
            waitDialog_importing.Dispose()
            ' The first box passes Nothing as owner and the second passes Me, so only the second
            ' is parented to this form. Both show only an OK button and wait for it before the
            ' connection is closed.
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            ' The shared connection is closed before leaving, so any later code in the form that
            ' uses gConnectionOpen finds it closed. Exit Sub skips every remaining step and the
            ' import tasks.
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 2 of 27, run only after step 1 returned. Its outcome goes to DM_DVHC_QX_deleted,
        ' even though the procedure is DELETE_EPAY_COLLECTOR.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_EPAY_COLLECTOR"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_EPAY_COLLECTOR]")
            ' Here the value ExecuteNonQuery returns is not stored; the call and its blocking
            ' behaviour are the same.
            comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_EPAY_COLLECTOR] Done")
            DM_DVHC_QX_deleted = ""
        Catch ex As Exception
            ' The firm value and procedure name at the start of the entry are what tie this
            ' failure to a firm in the migrate log.
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_EPAY_COLLECTOR]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            DM_DVHC_QX_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 3. If DELETE_M_NTNS_POSITION_DATA throws, steps 1 and 2 have already run inside
        ' Trans_import and steps 4 to 27 never run.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_DATA"
            comSQL.Parameters.Clear()
            ' Add's return value is not kept here; the shared parameter still becomes the
            ' command's only argument.
            comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_DATA]")
            comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_DATA] Done")
            DM_CHUCDANH_deleted = ""
        Catch ex As Exception
            ' In this Catch the flag and the dialog disposal come before the log write. All of
            ' these run before the first message box, so the user sees the same sequence as in the
            ' other steps.
            DM_CHUCDANH_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            waitDialog_importing.Dispose()
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            blnOK = False
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 4, DELETE_DEPARTMENT, sets DM_PHONGBAN_deleted on either outcome.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_DEPARTMENT"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_DEPARTMENT]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_DEPARTMENT] Done")
            DM_PHONGBAN_deleted = ""
        Catch ex As Exception
            ' The log write comes before the flag and the dialog disposal here. The error is
            ' therefore recorded even if disposing the dialog were to throw.
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_DEPARTMENT]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            DM_PHONGBAN_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 5, DELETE_EMPLOYEE_DECISION_TYPE, sets LOAIQUYETDINH_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_EMPLOYEE_DECISION_TYPE"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_EMPLOYEE_DECISION_TYPE]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_EMPLOYEE_DECISION_TYPE] Done")
            LOAIQUYETDINH_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_EMPLOYEE_DECISION_TYPE]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            LOAIQUYETDINH_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 6, DELETE_CALENDAR. Worked case: if it throws, five procedures have already run,
        ' LICHNGHI_deleted gets the error text, the connection is closed, and the remaining 21
        ' procedures and all eight tasks are skipped.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CALENDAR"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CALENDAR]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CALENDAR] Done")
            LICHNGHI_deleted = ""
        Catch ex As Exception
            LICHNGHI_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CALENDAR]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            waitDialog_importing.Dispose()
            blnOK = False
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 7, DELETE_M_NTNS_POSITION_TYPE_DATA, sets DM_LOAICHUCVU_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_TYPE_DATA"
            comSQL.Parameters.Clear()
            comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_TYPE_DATA]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_TYPE_DATA] Done")
            DM_LOAICHUCVU_deleted = ""
        Catch ex As Exception
            DM_LOAICHUCVU_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_TYPE_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            ' Neither message box result is assigned to a variable in this Catch; the user still
            ' sees the same two boxes as in the other steps.
            CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 8, DELETE_M_NTNS_FAMILY_RELATION_DATA, sets DM_LOAIQUANHE_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_FAMILY_RELATION_DATA"
            comSQL.Parameters.Clear()
            comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_FAMILY_RELATION_DATA]")
            comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_FAMILY_RELATION_DATA] Done")
            DM_LOAIQUANHE_deleted = ""
        Catch ex As Exception
            DM_LOAIQUANHE_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_FAMILY_RELATION_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 9, DELETE_M_NTNS_DISABLED_DATA, sets DM_LOAITHUONGTAT_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_DISABLED_DATA"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_DISABLED_DATA]")
            comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_DISABLED_DATA] Done")
            DM_LOAITHUONGTAT_deleted = ""
        Catch ex As Exception
            DM_LOAITHUONGTAT_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_DISABLED_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 10 sets DM_TONGIAO_deleted. CommandText must match the package's procedure name
        ' letter for letter, spelled here as DELETE_M_NTNS_RELIGON_DATA.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_RELIGON_DATA"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_RELIGON_DATA]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_RELIGON_DATA] Done")
            DM_TONGIAO_deleted = ""
        Catch ex As Exception
            DM_TONGIAO_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_RELIGON_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 11, DELETE_M_NTNS_RELIGION_IDOLATRY_DATA, sets DM_LOAIDINH_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_RELIGION_IDOLATRY_DATA"
            comSQL.Parameters.Clear()
            comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_RELIGION_IDOLATRY_DATA]")
            comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_RELIGION_IDOLATRY_DATA] Done")
            DM_LOAIDINH_deleted = ""
        Catch ex As Exception
            DM_LOAIDINH_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_RELIGION_IDOLATRY_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 12, DELETE_M_NTNS_SALARY_DATA, sets DM_LUONG_deleted. A failure here leaves 11
        ' procedures already executed and 15 not run.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_SALARY_DATA"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_SALARY_DATA]")
            comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_SALARY_DATA] Done")
            DM_LUONG_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_SALARY_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            DM_LUONG_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 13, DELETE_M_NTNS_DISPENSARY_DATA, sets DM_CHUCNANG_TAISAN_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_DISPENSARY_DATA"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_DISPENSARY_DATA]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_DISPENSARY_DATA] Done")
            DM_CHUCNANG_TAISAN_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_DISPENSARY_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            DM_CHUCNANG_TAISAN_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 14, DELETE_M_NTNS_POSITION_FIELD_DATA, sets DM_HINHTHUCHINHPHAT_deleted; it is the
        ' last step whose procedure has a descriptive name.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_FIELD_DATA"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_FIELD_DATA]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_FIELD_DATA] Done")
            DM_HINHTHUCHINHPHAT_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_M_NTNS_POSITION_FIELD_DATA]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            DM_HINHTHUCHINHPHAT_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Steps 15 to 27 call DELETE_CATEGORY_15 to DELETE_CATEGORY_27 in ascending order. Each
        ' sets the Category flag with the same number, so Category15_deleted belongs to this
        ' block.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_15"
            comSQL.Parameters.Clear()
            comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_15]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_15] Done")
            Category15_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_15]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category15_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 16, DELETE_CATEGORY_16, sets Category16_deleted. Reaching it means 15 procedures
        ' returned.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_16"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_16]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_16] Done")
            Category16_deleted = ""
        Catch ex As Exception
            Logger.WriteLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_16]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category16_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 17, DELETE_CATEGORY_17, sets Category17_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_17"
            comSQL.Parameters.Clear()
            comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_17]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_17] Done")
            Category17_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_17]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category17_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 18, DELETE_CATEGORY_18, sets Category18_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_18"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_18]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_18] Done")
            Category18_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_18]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category18_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 19, DELETE_CATEGORY_19, sets Category19_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_19"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_19]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_19] Done")
            Category19_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_19]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category19_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 20, DELETE_CATEGORY_20. A failure here leaves 19 procedures executed and 7 not run.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_20"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_20]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_20] Done")
            Category20_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_20]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category20_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 21, DELETE_CATEGORY_21, sets Category21_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_21"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_21]")
            comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_21] Done")
            Category21_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_21]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category21_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 22, DELETE_CATEGORY_22, sets Category22_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_22"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_22]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_22] Done")
            Category22_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_22]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category22_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 23, DELETE_CATEGORY_23, sets Category23_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_23"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_23]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_23] Done")
            Category23_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_23]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category23_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 24, DELETE_CATEGORY_24, sets Category24_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_24"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_24]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_24] Done")
            Category24_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_24]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category24_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 25, DELETE_CATEGORY_25, sets Category25_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_25"
            comSQL.Parameters.Clear()
            comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_25]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_25] Done")
            Category25_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_25]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category25_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 26, DELETE_CATEGORY_26, sets Category26_deleted.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_26"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_26]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_26] Done")
            Category26_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_26]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category26_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Step 27, the last delete. Once it returns, every one of the 27 flags is empty and
        ' control falls through to the task section.
        Try
            comSQL.CommandText = "TCQT_FM000_WELRONIX.DELETE_CATEGORY_27"
            comSQL.Parameters.Clear()
            Dim p1 As Oracle.ManagedDataAccess.Client.OracleParameter = comSQL.Parameters.Add(gReportRegistryDaID)
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_27]")
            Dim rowADD1 As Integer = comSQL.ExecuteNonQuery()
            Logger.WriteMigrateLog(LogCategory.Oracle, "[TCQT_FM000_WELRONIX.DELETE_CATEGORY_27] Done")
            Category27_deleted = ""
        Catch ex As Exception
            Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(leFirmNumber.EditValue) & "- [TCQT_FM000_WELRONIX.DELETE_CATEGORY_27]:" & ex.Message & vbCrLf & Convert.ToString(ex.InnerException) & vbCrLf & ex.StackTrace)
            Category27_deleted = "Xử lý dữ liệu : đã xảy ra lỗi!"
            blnOK = False
            waitDialog_importing.Dispose()
            Dim resultInfo As DialogResult = CCMService.Common.ClientMessageBox.Show("Import dá»¯ liá»‡u thÃ nh cÃ´ng " & CStr(vbCrLf) & " chi tiết hãy xem file Log" & CStr(vbCrLf) & "Hãy thoát khỏi chương trình vào lại để được thuực hiện lại từ đầu. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            gConnectionOpen.Close()
            Exit Sub
        End Try

        ' Every Catch above sets blnOK to False and then leaves the method, so execution arrives
        ' here only with blnOK still True from its initialization.
        If blnOK = True Then
            ' arrTask(7) declares an upper bound of 7, which in Visual Basic gives eight slots, 0
            ' to 7, one per import task.
            Dim arrTask(7) As Task
            ' Task.Factory.StartNew queues the lambda on the thread pool and returns at once, so
            ' the eight tasks may run in any order and at the same time. Code placed in them runs
            ' off the form's thread and must not touch this form's controls directly.
            arrTask(0) = Task.Factory.StartNew(Function()

            End Function)
            arrTask(1) = Task.Factory.StartNew(Function()

            End Function)
            arrTask(2) = Task.Factory.StartNew(Function()

            End Function)
            arrTask(3) = Task.Factory.StartNew(Function()

            End Function)
            arrTask(4) = Task.Factory.StartNew(Function()

            End Function)
            arrTask(5) = Task.Factory.StartNew(Function()

            End Function)
            arrTask(6) = Task.Factory.StartNew(Function()

            End Function)
            ' Slot 7 fills the last element. Every slot must hold a started Task before WaitAll,
            ' because WaitAll throws an ArgumentException for an array that contains Nothing.
            arrTask(7) = Task.Factory.StartNew(Function()

            End Function)
            ' WaitAll blocks the form's thread until all eight tasks end. If any task throws,
            ' WaitAll raises an AggregateException; no Try surrounds this call, so that exception
            ' leaves the method before either branch below runs.
            Task.WaitAll(arrTask)

            ' And, unlike AndAlso, evaluates all eight comparisons, and under Option Compare Text
            ' only an empty string equals "". Example: if ImportTask3_Error held any text, the
            ' whole condition is False and the Else branch runs.
            If ImportTask1_Error = "" And ImportTask2_Error = "" And ImportTask3_Error = "" And ImportTask4_Error = "" And ImportTask5_Error = "" And ImportTask6_Error = "" _
                        And ImportTask7_Error = "" And ImportTask8_Error = "" Then
                ' Both branches dispose the wait dialog before their message box, so the dialog
                ' never covers the final message.
                waitDialog_importing.Dispose()
                Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Data cÆ¡ báº£n Ä‘Ã£ Ä‘Æ°á»£c import xong", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Else
                waitDialog_importing.Dispose()
                ' When any task error text is non-empty, only the support prompt appears; the
                ' error texts themselves are neither shown nor logged here.
                Dim result As DialogResult = CCMService.Common.ClientMessageBox.Show("Quý khách có cần hỗ trợ ?", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            End If
        End If

    End Sub

#End Region
End Class
