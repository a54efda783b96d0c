' Each instance starts with an empty suffix string and its own new clsconnection.
Imports System.IO.Compression
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports System.Net.Mail

Partial Public Class clsClientReports
    Dim _randomSuffix As String = ""
    Dim _connection As New clsconnection

End Class
