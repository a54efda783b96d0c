Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Imports TORVEDOR

Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types



Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices

Imports System.ComponentModel
Imports DevExpress.XtraLayout
Imports System.DirectoryServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDisplayTerminalBrok
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose. It can be Nothing when
        ' the designer added no components that need it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class is always called, whether or not disposing is true, so it can release its
        ' own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ntxtFARContractBrok As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CmbMinApplicable As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem

    Dim LoadDBDetails As New clsLdmasterdetails
    ''' <summary>
    ''' Starts as String.Empty, not Nothing. When the parameterless constructor is used, it stays
    ''' empty unless a caller sets it later.
    ''' </summary>
    Public pcTermBrok As String = String.Empty
    ''' <summary>
    ''' Declared but not created here, so it stays Nothing until something assigns it.
    ''' </summary>
    Dim obj As LanbeDexTeminalBrok_Helper
    Private frmParant As Object
    ''' <summary>
    ''' Every control field below is Nothing until InitializeComponent creates it, so
    ''' SetFormDefaults and any other code that uses the controls must run after it.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetFormDefaults()
    End Sub
    ''' <summary>
    ''' Same setup as the parameterless constructor, but it stores the passed value before
    ''' SetFormDefaults runs, so the value is already in place by then.
    ''' </summary>
    Sub New(ByVal pcTermBrok As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' The parameter shadows the field of the same name, so Me is needed here. Without it the
        ' parameter would be assigned to itself and the field would stay String.Empty.
        Me.pcTermBrok = pcTermBrok
        ' Add any initialization after the InitializeComponent() call.
        SetFormDefaults()
    End Sub
    Dim Fclclsmstr As clsLdTerminal
    ''' <summary>
    ''' Defaults to False for every new form instance.
    ''' </summary>
    Private Property IsPreviewKeyDown As Boolean = False
End Class
