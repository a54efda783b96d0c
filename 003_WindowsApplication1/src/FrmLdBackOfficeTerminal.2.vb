' Declares the form's working fields, a constructor that sets a wait indicator for this form
' before building its controls, and the standard disposal of designer components.
Imports CCMService.Entity
Imports DevExpress.Compatibility.System.Web
Imports DevExpress.CodeParser
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports System.IO.Compression
Imports System.Net.Http
Imports System.Security
Imports System.Text.Json
Imports System.Windows.Forms.AxHost


Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'dll pointer
    Dim Obj As New TORVEDOR.clsLdmasterdetails

    'for final button LToolbar
    Dim objbuttons As New LDToolBar
    Dim objLDFunctions As New LDcommonFunctions
    Dim dtselectgrid As New DataTable
    Dim dtfirstgrid As New DataTable
    Dim flag_msg As String = ""
    Dim ToolTip As New CCMToolTipCtrl
    Dim dtdata1 As New DataTable
    Dim dtdata2 As New DataTable

    Public Sub New()
        ' Assigned before InitializeComponent, so it takes effect ahead of control creation.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created none, so this check guards the call;
        ' the base Dispose below runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
