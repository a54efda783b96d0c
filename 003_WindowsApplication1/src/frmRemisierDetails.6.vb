' Designer half of the form: the constructor builds the controls through InitializeComponent,
' Dispose frees the components container before the base form, and the private fields hold
' form-level state for the class's other code.
Imports Microsoft.VisualBasic
Imports System.Reflection.MethodInfo
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports System.Resources
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose; a finalizer call passes False and
        ' skips this step.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases so the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer


#Region " Windows Form Designer generated code "

    Dim moLdcommFunc As New LDcommonFunctions

#Region "EVENT DEFINITIONS"

#End Region

#Region "Constructor"

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region


#End Region

    Private remisiercode As String


    Private IsExiting As Boolean
    Private mbFormClose As Boolean
    Dim moDataTable As New DataTable
    Private mCucat As String
    Dim moCcmValidation As clsValidate
    Dim moCcmTooltip As CCMToolTipCtrl
    Dim moLDToolBar As New LDToolBar

End Class
