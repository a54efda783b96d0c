' Designer-side part of a user control built on UCRequestModuleBase: it holds grid columns, a
' lookup editor, layout items, two DataTables and a string field, and frees its component
' container on disposal.
Imports LdSchil
Imports System.Windows.Forms
Imports System.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraLayout
Imports System.Data.OleDb
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UCEContDietSegRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations

    ''' <summary>
    ''' Only Dispose releases this container, and only when disposing is True and the container is
    ''' not Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents colCommExchange As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCommFlag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cboCommCategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem

    Private objEContDietRequest As EContDietRequest
    Dim ContSegtable As New DataTable
    Dim ContRegTypeTable As New DataTable
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so reads before any assignment return "".
    ''' </summary>
    Public IBTDiet As String = ""

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the designer fields are already assigned when it
        ' executes.
        InitControls()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs in every case, including when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class
