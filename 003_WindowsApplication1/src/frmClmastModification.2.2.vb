' Adds four class-level "N" flags to the form; Option Compare Text makes this file's string
' comparisons case-insensitive.
Option Compare Text
Imports System.Data.OracleClient
Imports System.Data
Imports Oracle.ManagedDataAccess
Imports Oracle.ManagedDataAccess.Types
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Client.OracleDataReader
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Being Shared, every instance of the form sees the same value.
    ''' </summary>
    Public Shared poachkentry As String = "N"
    Public Shared proxychkentry As String = "N"
    Public Shared Marginchkentry As String = "N"
    Public Shared MarginMoneychkentry As String = "N"

#Region "Declarations"


#End Region

End Class
