' Part of the mandate master form: it refuses to close until a flag allows it, and exposes a menu
' button through IMenuDetails.
Imports TORVEDOR.oCntrl
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient
Imports DevExpress.Spreadsheet.Commands
Imports System.Data.OleDb
Imports System.Net.Mime.MediaTypeNames
Imports clientlevel.clientlevel
Imports DevExpress.XtraSpellChecker.Native
Imports WindowsApplication1.F_WebLogIn
Imports System.Security.Policy
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmECSMandateMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "global Variables"
    ''' <summary>
    ''' Boolean starts as False, so every close request is refused until this is set to True before
    ''' closing.
    ''' </summary>
    Dim mbAllowClose As Boolean
#End Region

#Region "Form Events"
    Public Property pcOption As String
    ''' <summary>
    ''' Setting e.Cancel keeps the form open for any close request while the flag is False.
    ''' </summary>
    Private Sub frmECSMandateMaster_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If mbAllowClose = False Then e.Cancel = True
    End Sub

#End Region

    ''' <summary>
    ''' Returns the bar button item held by frmParent, so callers working through IMenuDetails can
    ''' reach it.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmParent.mnuLDHolidayMaster
        End Get
    End Property

End Class
