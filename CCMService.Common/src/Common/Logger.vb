Imports System.Threading

Namespace Common
    ''' <summary>
    ''' Writes the program's log lines to a daily file in the program's folder
    ''' (CCMLog_yyyyMMdd.log next to the executable or the service's bin folder).
    ''' </summary>
    Public NotInheritable Class Logger
        Private Shared ReadOnly gLock As New Object

        Private Sub New()
        End Sub

        ''' <summary>Full path of today's log file, or of the migration log when pcPrefix says so.</summary>
        Public Shared Function LogFilePath(Optional ByVal pcPrefix As String = "CCMLog") As String
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, pcPrefix & "_" & Date.Now.ToString("yyyyMMdd") & ".log")
        End Function

        Public Shared Sub WriteLog(ByVal Category As LogCategory, ByVal Message As String)
            WriteLine("CCMLog", Category.ToString(), Message)
        End Sub

        ''' <summary>Lines of the data migration (client import) go to their own file.</summary>
        Public Shared Sub WriteMigrateLog(ByVal pCategory As LogCategory, ByVal pcMessage As String)
            WriteLine("CCMMigrateLog", pCategory.ToString(), pcMessage)
        End Sub

        Public Shared Sub WriteErrorLog(ByVal pError As ServiceError)
            If pError Is Nothing Then Return
            WriteLine("CCMLog", "ERROR", pError.ToString())
        End Sub

        Private Shared Sub WriteLine(ByVal pcPrefix As String, ByVal pcCategory As String, ByVal pcMessage As String)
            Dim lcLine As String = String.Format("{0:yyyy-MM-dd HH:mm:ss.fff} [{1}] [{2}] {3}", Date.Now, Thread.CurrentThread.ManagedThreadId, pcCategory, pcMessage)
            Try
                SyncLock gLock
                    File.AppendAllText(LogFilePath(pcPrefix), lcLine & Environment.NewLine)
                End SyncLock
            Catch ex As IOException
                ' A log line that cannot be written must not stop the caller.
            Catch ex As UnauthorizedAccessException
            End Try
        End Sub
    End Class
End Namespace
