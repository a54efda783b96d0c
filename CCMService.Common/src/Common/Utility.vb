Imports System.Configuration

Namespace Common
    Public NotInheritable Class Utility
        Private Sub New()
        End Sub

        ''' <summary>A value of the program's appSettings; empty when the key is not there.</summary>
        Public Shared Function GetAppSetting(ByVal pcKey As String) As String
            Dim lcValue As String = ConfigurationManager.AppSettings(pcKey)
            Return If(lcValue, String.Empty)
        End Function
    End Class
End Namespace
