' Partial DevExpress user control that holds per-instance account, client, application and
' loan-status strings, lookup and helper objects, and three shared strings. The constructor must
' call InitializeComponent before the control is used, and Dispose releases the component
' container before handing off to the base class.
Imports TORVEDOR
Imports LeasingDll
Imports DevExpress.XtraEditors.Controls
Imports System.Web
Imports System.Text.Json
Imports DevExpress.XtraSpreadsheet.Import.OpenDocument
Imports System.Drawing.Text
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Diagnostics

Imports CCMService.Common


Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private ValidateFrm As clsValidate = New clsValidate()
    Private lsAccountNo As String = String.Empty
    Private lsClientID As String = String.Empty
    Private lsApplicationid As String = String.Empty
    Friend WithEvents reptxtIFSCCode As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    ''' <summary>
    ''' Shared, so every instance of this control reads and writes the same three values; changing
    ''' them from one instance affects all others.
    ''' </summary>
    Public Shared tcSqlsource As String = ""
    Public Shared tcSqluser As String = ""
    Public Shared tcSqlUsercredential As String = ""
    Private cmaster As New clsMasterLookup()
    Dim objClose As New clientlevel.Cliole
    Dim objAppr As New TORVEDOR.clsClientMaster
    Private lsLoanStatus As String = ""
    Private objEkycData As New ekyc.ekycdata()

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container stays Nothing when nothing was added to it, so the check avoids a null
        ' reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Local Function"
#End Region

End Class
