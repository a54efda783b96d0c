Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.XtraSpreadsheet.Commands
Imports System.ServiceModel
Imports CCMService.Authentication
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR
Imports DevExpress.XtraPrinting

Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private ToolTip1 As New System.Windows.Forms.ToolTip()
    ''' <summary>
    ''' These are Shared, so every instance of this control uses one value. Each starts empty until
    ''' assigned.
    ''' </summary>
    Public Shared tcSqlsource As String = ""
    Public Shared tcSqluser As String = ""
    Public Shared tcSqlUsercredential As String = ""
    Private cls As New clientlevel.Cliole


    Private mcls As New ekyc.ekycdata


    Private mclsCM As New TORVEDOR.clsClientMaster()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when called through Dispose, not from the
        ' finalizer. components stays Nothing if the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
