' Part of the menu form that declares its shared state: a user32 key-state import and string
' fields for file names and sign-in records. Option Compare Text makes every string comparison in
' this file ignore case.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports System.Data.OleDb
Imports System.Threading
Imports System.Net.Mail
Imports CCMUpdate
Imports WindowsApplication1.ZENSATRO
Imports CCMService.Entity
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Integer
    Private _inactiveTimeRetriever As cIdleTimeStool
    Dim mcSourceFile As String
    Dim mcTargetFile As String
    Dim mErrorFile As String
    Private _LastSuccessfulLogIn As String
    Private _LastSuccessfulLogout As String
    Private _LastUnSuccessfulLogIn As String
    ''' <summary>
    ''' The attempt count is kept as a String, so it must be parsed before any numeric comparison or
    ''' increment.
    ''' </summary>
    Private _UnSuccessfulLogInAttempts As String

End Class
