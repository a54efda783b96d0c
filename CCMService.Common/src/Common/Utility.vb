Imports System.Configuration

Namespace Common
    Public NotInheritable Class Utility
        Private Sub New()
        End Sub

        ''' <summary>A value of the program's appSettings; empty when the key is not there.</summary>
        Public Shared Function GetAppSetting(ByVal pcKey As String) As String
            Return If(ConfigurationManager.AppSettings(pcKey), String.Empty)
        End Function

        ''' <summary>
        ''' Records an upload request in the service log with the files it left unzipped in pcFolder
        ''' under pcFileName. The onward service that took these files is not part of this program.
        ''' </summary>
        Public Shared Sub UoloadFile(ByVal pcFolder As String, ByVal pcUserName As String, ByVal pcFileName As String,
                                     ByVal pcPassword As String, ByVal pcMsgId As String, ByVal pcFromAddress As String,
                                     ByVal plBmPortal As Boolean, ByVal plWhitelisted As Boolean, ByVal pcFileType As String)
            Dim laFiles As String() = Directory.GetFiles(pcFolder, pcFileName & "*")
            Logger.WriteLog(LogCategory.Service, String.Format("Upload {0} from {1} (message {2}, user {3}, type {4}, portal {5}, whitelisted {6}): {7}",
                                                               pcFileName, pcFromAddress, pcMsgId, pcUserName, pcFileType, plBmPortal, plWhitelisted,
                                                               String.Join(", ", laFiles.Select(Function(f) Path.GetFileName(f)))))
        End Sub
    End Class
End Namespace
