Imports DevExpress.Data.Helpers
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' VB names are case-insensitive, so in expressions inside this class LDToolbar means this
    ''' field and not the LDToolBar type.
    ''' </summary>
    Private LDToolbar As LDToolBar = New LDToolBar ' Instantiate a toolbar object
    ''' <summary>
    ''' Field initializers run before InitializeComponent, so this table already exists, with no
    ''' rows or columns, before any control is created.
    ''' </summary>
    Dim dtTeamleaderDSTmast As New DataTable 'create new table
    Dim lccommonfunctions As LDcommonFunctions = New LDcommonFunctions ' Common Helper class
    Private strScreen_Code As String
    Private mblnCancelAddNEW As Boolean         ''''  Set to TRUE on a CancelClick in an AddNew

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, because the WithEvents fields
    ''' stay Nothing until it assigns them. Assigning a WithEvents field is also what attaches its
    ''' Handles-clause handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose. When disposing is False the call
        ' comes from the finalizer, and other managed objects must not be touched then. components
        ' stays Nothing unless the designer created container-owned items.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths so the base form always releases its window handle and child
        ' controls, after the container is emptied.
        MyBase.Dispose(disposing)
    End Sub

End Class
