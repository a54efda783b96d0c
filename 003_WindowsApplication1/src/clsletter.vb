Imports LdSchil.clslddbconnect
Imports System.Data.SqlClient

Partial Public Class clsletter
    ''' <summary>
    ''' Created with the instance, so it is never Nothing unless reassigned; the two DataTable
    ''' fields below start as Nothing.
    ''' </summary>
    Private p_DS As New DataSet
    Private p_cashdtls As DataTable
    Private p_SivilInmate As DataTable
    Private p_sLetterRef As String = String.Empty
    Private Ip_bRecordfound As Boolean
    Private Ip_bMsgFlag As Boolean
    ''' <summary>
    ''' Exposes Ip_bRecordfound without checks, so reads and writes go straight to that field.
    ''' </summary>
    Public Property p_bRecordfound() As Boolean
        Get
            Return Ip_bRecordfound
        End Get
        Set(ByVal value As Boolean)
            Ip_bRecordfound = value
        End Set
    End Property

End Class
