Imports System.IO
Imports CCMService.Common
Imports System.Data.SqlClient
Imports CCMService.Common.SSO

''' <summary>
''' A utility class
''' </summary>
Public Class Utility

    ''' <summary>
    ''' Represents download file path
    ''' </summary>
    Public Shared ReadOnly DownloadPath As String = String.Concat(AppDomain.CurrentDomain.BaseDirectory, Constaints.gstrDownloadPath)

End Class
