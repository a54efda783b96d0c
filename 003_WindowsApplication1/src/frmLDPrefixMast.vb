' Designer part of an IMenuDetails XtraForm, holding its component container and disposal, its
' helper objects, state fields and events; the constructor builds the designer controls, sets a
' WaitForm instance entry for this form, then calls BindScreenDropdown.
Imports CCMService.Authentication
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports LDDCL
Imports LdSchil
Imports Oracle.ManagedDataAccess.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDPrefixMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call releases the container, and it stays Nothing when the
        ' designer adds no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, so the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each form instance gets its own helper objects, which are created before the constructor
    ''' body runs.
    ''' </summary>
    Dim Toolbar As LDToolBar = New LDToolBar()
    Dim LDco As LDconnection = New LDconnection()
    Dim dt As DataTable = New DataTable()
    Dim LDCF As LDcommonFunctions = New LDcommonFunctions()
    Dim IsDataDelete As Boolean
    Public Event Savecommand As SavecommandEventHandler
    Public Event Copyrow As CopyrowEventHandler
    Public Event Addrow As AddrowEventHandler
    Public Event ToSave As ToSaveEventHandler
    Public Event NewForm As NewFormEventHandler
    Public Event EditForm As EditFormEventHandler
    Public Event ToPrint As ToPrintEventHandler
    Public Event Deleterow As DeleterowEventHandler
    Public Event Showsql As ShowsqlEventHandler
    Dim FromFirm As Boolean = False
    Private menuOpen As String
    Private menuClose As String = ""
    Private chkpanel As String = ""
    Private editmode As Integer = 0
    Private scanopt As String = ""
    Private UpdateID As String = ""

    Sub New()

        InitializeComponent()
        WaitForm.Instance("", Me) = True
        ' This is called after InitializeComponent, so the designer-created controls exist when it
        ' runs.
        BindScreenDropdown()

    End Sub

End Class
