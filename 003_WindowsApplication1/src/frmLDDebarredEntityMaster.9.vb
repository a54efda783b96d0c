' Partial form class for the debarred entity master screen, built on a DevExpress XtraForm. This
' part cleans up designer components on disposal and declares the form's private events and state
' fields, such as the user action, entity code, firm, account name, a counter and save and close
' flags.
Imports System.Data.SqlClient
Imports CCMDB.DataProvider
Imports CCMService.Common
Imports CCMService.Authentication
Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only when Dispose is called with disposing true; the
        ' base Dispose always runs afterward.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem

#Region "Variable"

    Private mcUserAction As String
    ''' <summary>
    ''' These events are Private, so only code inside this class can raise or handle them.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmRefresh As frmRefreshEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmExit As frmExitEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private mbFormClose As Boolean
    Dim moEntityCode As String
    Dim mncount As Integer
    Dim moFirm As String
    Dim moAccountName As String
    Dim lbIsSave As Boolean
#End Region

End Class
