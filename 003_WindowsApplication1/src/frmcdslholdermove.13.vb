' Adds one public, parameterless method, fatcadetailsmove, to the frmcdslholdermove form class.
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.Utils
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates


Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The body is empty, so a call returns at once without reading or changing any form state.
    ''' </summary>
    Public Sub fatcadetailsmove()

    End Sub

End Class
