' Handles closing of the client import form by clearing shared model data and starting a cleanup
' thread, and defines ClientMigrationJobs, a set of seven nearly identical runners that each
' execute one Oracle stored procedure. Each RunProcedureN opens its own numbered connection on the
' owning form, begins a transaction on it, adds a copy of the shared MigrateParameter, executes,
' commits and closes, then sets its matching ResultN field. The runners never touch each other's
' connection, transaction or result field, so none depends on another having run first. ImportForm
' and MigrateParameter must both be assigned before any runner is called.
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.Controls
Imports CCMService.CCMService
Imports clientlevel
Imports CCMService.Common
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraReports.UI
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmLDClientImport
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub repositoryItemButtonEdit2_CustomDrawButton(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Drawing.ButtonCustomDrawEventArgs)

    End Sub

    Private Sub repositoryItemButtonEdit2_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The four cleardata/clearfirm calls run on the UI thread before the form finishes closing, so
    ''' any data they hold is reset before the thread below starts.
    ''' </summary>
    Private Sub frmLDClientImport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ProductModel.cleardata()
        Unit.clearfirm()
        Contact.cleardata()
        MailContact.cleardata()
        ' Threads created this way are foreground threads by default, so the process stays alive
        ' until ClearExceptionTable returns, even after this form is gone and the close event has
        ' completed.
        Dim TClear1 As New System.Threading.Thread(AddressOf ClearExceptionTable)
        TClear1.Start()
    End Sub

    Private Sub frmLDClientImport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

#Region "청구/결산 마이그레이션 및 검증..."

#End Region

    ''' <summary>
    ''' Bundles a TreeList node with three Long values so they can be passed around as one value;
    ''' because it is a Structure, assigning it copies all four fields.
    ''' </summary>
    Structure MigrateParam
        Public MyNode As DevExpress.XtraTreeList.Nodes.TreeListNode
        Public iErrColumn As Long
        Public iErrLine As Long
        Public iTotCount As Long
    End Structure

    Partial Friend NotInheritable Class ClientMigrationJobs
        ''' <summary>
        ''' Shared template parameter for every runner; each runner adds a Clone of it rather than
        ''' the object itself, so the template stays outside every command's parameter collection.
        ''' </summary>
        Public MigrateParameter As OracleParameter
        ''' <summary>
        ''' One result field per runner, named by the same number as the runner, connection and
        ''' transaction it goes with; each is written on both the success and the failure path.
        ''' </summary>
        Public Result2 As String
        Public Result3 As String
        Public Result4 As String
        Public Result5 As String
        Public Result6 As String
        Public Result7 As String
        Public Result8 As String
        ''' <summary>
        ''' The owning form supplies the numbered connections, the transaction slots and the firm
        ''' number read for error logs; it must be set before any RunProcedureN is called.
        ''' </summary>
        Public ImportForm As frmLDClientImport

        ''' <summary>
        ''' Runs the procedure on connection 2 inside its own transaction; the return value is
        ''' always Nothing, so callers learn the outcome only through Result2 and the migrate log.
        ''' </summary>
        Friend Function RunProcedure2() As Object
            Try
                ' The value returned by OpenConnection2 is not used; the call is needed for its
                ' effect of opening gConnectionOpen2, which the next line relies on.
                Dim i As Object = ImportForm.OpenConnection2()
                ' The transaction is stored on the form, and the command below must be given this
                ' same transaction because it runs on that connection.
                ImportForm.gTransaction2 = ImportForm.gConnectionOpen2.BeginTransaction()
                Dim e As New OracleCommand()
                e.Connection = ImportForm.gConnectionOpen2
                e.Transaction = ImportForm.gTransaction2
                e.CommandType = CommandType.StoredProcedure
                e.CommandText = ""
                Dim paramIndex As Integer = e.Parameters.Add(MigrateParameter.Clone())
                Logger.WriteMigrateLog(LogCategory.Info, "")
                ' The returned count is not read any further; success is judged only by the
                ' absence of an exception.
                Dim rowCount As Integer = e.ExecuteNonQuery()
                Logger.WriteMigrateLog(LogCategory.Info, "")
                ' Commit comes before Close so the work is kept; if anything above throws, control
                ' skips this line and nothing is committed on that path.
                ImportForm.gTransaction2.Commit()
                Result2 = ""
                ImportForm.gConnectionOpen2.Close()
            Catch f As Exception
                ' Convert.ToString turns a Nothing firm number into an empty string, and the
                ' null-conditional call yields Nothing when there is no inner exception, so the
                ' message still builds in both cases.
                Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(ImportForm.leFirmNumber.EditValue) + "" + f.Message + "" + f.InnerException?.ToString() + "" + f.StackTrace)
                ImportForm.gConnectionOpen2.Close()
                Result2 = ""
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Same steps as RunProcedure2, using connection 3, transaction 3 and Result3.
        ''' </summary>
        Friend Function RunProcedure3() As Object
            Try
                Dim i As Object = ImportForm.OpenConnection3()
                ImportForm.gTransaction3 = ImportForm.gConnectionOpen3.BeginTransaction()
                Dim e As New OracleCommand()
                e.Connection = ImportForm.gConnectionOpen3
                e.CommandType = CommandType.StoredProcedure
                e.Transaction = ImportForm.gTransaction3
                e.CommandText = ""
                Dim paramIndex As Integer = e.Parameters.Add(MigrateParameter.Clone())
                Logger.WriteMigrateLog(LogCategory.Info, "")
                Dim rowCount As Integer = e.ExecuteNonQuery()
                Logger.WriteMigrateLog(LogCategory.Info, "")
                ImportForm.gTransaction3.Commit()
                Result3 = ""
                ImportForm.gConnectionOpen3.Close()
            Catch f As Exception
                ' The connection is closed before logging here, which is fine because the log line
                ' reads only the form's firm number and the exception.
                ImportForm.gConnectionOpen3.Close()
                Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(ImportForm.leFirmNumber.EditValue) + "" + f.Message + "" + f.InnerException?.ToString() + "" + f.StackTrace)
                Result3 = ""
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Same steps as RunProcedure2 on connection 4; OpenConnection4 is called only for its side
        ''' effect of opening gConnectionOpen4.
        ''' </summary>
        Friend Function RunProcedure4() As Object
            Try
                ImportForm.OpenConnection4()
                ImportForm.gTransaction4 = ImportForm.gConnectionOpen4.BeginTransaction()
                Dim e As New OracleCommand()
                e.Connection = ImportForm.gConnectionOpen4
                e.CommandType = CommandType.StoredProcedure
                e.Transaction = ImportForm.gTransaction4
                e.CommandText = ""
                Dim paramIndex As Integer = e.Parameters.Add(MigrateParameter.Clone())
                Logger.WriteMigrateLog(LogCategory.Info, "")
                Dim rowCount As Integer = e.ExecuteNonQuery()
                Logger.WriteMigrateLog(LogCategory.Info, "")
                ImportForm.gTransaction4.Commit()
                Result4 = ""
                ImportForm.gConnectionOpen4.Close()
            Catch f As Exception
                Result4 = ""
                ImportForm.gConnectionOpen4.Close()
                Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(ImportForm.leFirmNumber.EditValue) + "" + f.Message + "" + f.InnerException?.ToString() + "" + f.StackTrace)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Same steps as RunProcedure2 on connection 5; the parameter index and row count are
        ''' discarded rather than stored.
        ''' </summary>
        Friend Function RunProcedure5() As Object
            Try
                Dim i As Object = ImportForm.OpenConnection5()
                ImportForm.gTransaction5 = ImportForm.gConnectionOpen5.BeginTransaction()
                Dim e As New OracleCommand()
                e.Connection = ImportForm.gConnectionOpen5
                e.CommandType = CommandType.StoredProcedure
                e.Transaction = ImportForm.gTransaction5
                e.CommandText = ""
                e.Parameters.Add(MigrateParameter.Clone())
                Logger.WriteMigrateLog(LogCategory.Info, "")
                e.ExecuteNonQuery()
                Logger.WriteMigrateLog(LogCategory.Info, "")
                ImportForm.gTransaction5.Commit()
                Result5 = ""
                ImportForm.gConnectionOpen5.Close()
            Catch f As Exception
                Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(ImportForm.leFirmNumber.EditValue) + "" + f.Message + "" + f.InnerException?.ToString() + "" + f.StackTrace)
                Result5 = ""
                ImportForm.gConnectionOpen5.Close()
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Same steps as RunProcedure2, using connection 6, transaction 6 and Result6.
        ''' </summary>
        Friend Function RunProcedure6() As Object
            Try
                ImportForm.OpenConnection6()
                ImportForm.gTransaction6 = ImportForm.gConnectionOpen6.BeginTransaction()
                Dim e As New OracleCommand()
                e.Connection = ImportForm.gConnectionOpen6
                e.CommandType = CommandType.StoredProcedure
                e.Transaction = ImportForm.gTransaction6
                e.CommandText = ""
                Dim paramIndex As Integer = e.Parameters.Add(MigrateParameter.Clone())
                Logger.WriteMigrateLog(LogCategory.Info, "")
                Dim rowCount As Integer = e.ExecuteNonQuery()
                Logger.WriteMigrateLog(LogCategory.Info, "")
                ImportForm.gTransaction6.Commit()
                Result6 = ""
                ImportForm.gConnectionOpen6.Close()
            Catch f As Exception
                Result6 = ""
                Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(ImportForm.leFirmNumber.EditValue) + "" + f.Message + "" + f.InnerException?.ToString() + "" + f.StackTrace)
                ImportForm.gConnectionOpen6.Close()
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Same steps as RunProcedure2, using connection 7, transaction 7 and Result7.
        ''' </summary>
        Friend Function RunProcedure7() As Object
            Try
                Dim i As Object = ImportForm.OpenConnection7()
                ImportForm.gTransaction7 = ImportForm.gConnectionOpen7.BeginTransaction()
                Dim e As New OracleCommand()
                e.Connection = ImportForm.gConnectionOpen7
                e.CommandType = CommandType.StoredProcedure
                e.Transaction = ImportForm.gTransaction7
                e.CommandText = ""
                Dim paramIndex As Integer = e.Parameters.Add(MigrateParameter.Clone())
                Logger.WriteMigrateLog(LogCategory.Info, "")
                Dim rowCount As Integer = e.ExecuteNonQuery()
                Logger.WriteMigrateLog(LogCategory.Info, "")
                ImportForm.gTransaction7.Commit()
                Result7 = ""
                ImportForm.gConnectionOpen7.Close()
            Catch f As Exception
                Result7 = ""
                Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(ImportForm.leFirmNumber.EditValue) + "" + f.Message + "" + f.InnerException?.ToString() + "" + f.StackTrace)
                ImportForm.gConnectionOpen7.Close()
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Same steps as RunProcedure2 on connection 8, except that the info log lines before and
        ''' after execution also include the firm number.
        ''' </summary>
        Friend Function RunProcedure8() As Object
            Try
                Dim i As Object = ImportForm.OpenConnection8()
                ImportForm.gTransaction8 = ImportForm.gConnectionOpen8.BeginTransaction()
                Dim e As New OracleCommand()
                e.Connection = ImportForm.gConnectionOpen8
                e.CommandType = CommandType.StoredProcedure
                e.Transaction = ImportForm.gTransaction8
                e.CommandText = ""
                Dim paramIndex As Integer = e.Parameters.Add(MigrateParameter.Clone())
                ' Reads leFirmNumber from the form on the calling thread, so this line touches a
                ' form control.
                Logger.WriteMigrateLog(LogCategory.Info, Convert.ToString(ImportForm.leFirmNumber.EditValue) + "")
                Dim rowCount As Integer = e.ExecuteNonQuery()
                Logger.WriteMigrateLog(LogCategory.Info, Convert.ToString(ImportForm.leFirmNumber.EditValue) + "")
                ImportForm.gTransaction8.Commit()
                Result8 = ""
                ImportForm.gConnectionOpen8.Close()
            Catch f As Exception
                Result8 = ""
                Logger.WriteMigrateLog(LogCategory.Error, Convert.ToString(ImportForm.leFirmNumber.EditValue) + "" + f.Message + "" + f.InnerException?.ToString() + "" + f.StackTrace)
                ' Close runs last in this catch, after Result8 is set and the error is logged.
                ImportForm.gConnectionOpen8.Close()
            End Try
            Return Nothing
        End Function
    End Class
End Class
