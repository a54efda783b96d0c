' Holds the designer-side part of a DevExpress form: when the form is built it creates helper
' objects for the toolbar, the connection and common functions, and it declares one event per
' toolbar action. The constructor sets the wait form before the controls are built, and Dispose
' releases the designer components.
Imports CCMService.Entity
Imports CCMService.Relationships
Imports CCMService.SubTypeSearch
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports CCMService.Common
Imports CCMService.Evaluations
Imports CCMService.DTO
Imports CCMService.Questionnaire
Imports CCMService.Authentication
Imports CCMService.BOConfiguration
Imports DevExpress.Priority
Imports DevExpress.XtraPdfViewer
Imports System.Net.Http
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security
Imports System.Security.Cryptography
Imports System.Text.Json
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAccCategoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim objclsToolBar As LDToolBar = New LDToolBar
    Dim objClsConnection As New LDconnection
    Private dtDisplay As New DataTable
    Dim ObjCommon As LDcommonFunctions = New LDcommonFunctions
    Dim strFilterString As String

    ''' <summary>
    ''' Handlers attach to these nine toolbar-action events, from New through Find.
    ''' </summary>
    Public Event NewClicked As NewClickedEventHandler
    Public Event EditClicked As EditClickedEventHandler
    Public Event DeleteClicked As DeleteClickedEventHandler
    Public Event SaveClicked As SaveClickedEventHandler
    Public Event CancelClicked As CancelClickedEventHandler
    Public Event CloseClicked As CloseClickedEventHandler
    Public Event ReportClicked As ReportClickedEventHandler
    Public Event PrintClicked As PrintClickedEventHandler
    Public Event FindClicked As FindClickedEventHandler

    Private _mblnAddMode As Boolean
    Dim ObjclsCompanySpecificMaster As New TORVEDOR.clsCompanySpecificMaster

    Public Sub New()
        ' Sets the wait-form entry for this form before InitializeComponent, so it is already in
        ' place while the controls are created.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Frees the designer container only on an explicit dispose, not on a finalizer pass, and
        ' skips it when no container was created.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
