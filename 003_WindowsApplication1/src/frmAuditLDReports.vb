' Holds the designer-built half of an XtraForm: the group controls and the report viewer, host,
' helper, filter text and data table that the form's other code shares. The constructor sets the
' WaitForm value for this form, builds the controls, then runs InitialiseForm. Dispose releases
' the component container before the base class.
Imports CCMService.Entity
Imports CCMService.Authentication
Imports DevExpress.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmAuditLDReports
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    Friend WithEvents gbAccountingDate As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl

    Dim LdCommonFunc As New LDcommonFunctions

    Private WithEvents moShortCutMenu As clsShortCutMenu = New clsShortCutMenu()

    Private mID As IdentityInfo = Nothing
    Private msVersion As String
    Private mbLoading As Boolean

    Friend mrptView As ReportViewers.cryReportsDetailDatasetViewer
    Friend mrptHost As ReportViewers.cryReportsHost
    Friend mrptHelper As ReportHelper = Nothing
    Friend mstrReportFilter As String = String.Empty
    ''' <summary>
    ''' Starts as an empty DataTable rather than Nothing, so code that reads it before any data
    ''' loads finds zero rows instead of a null.
    ''' </summary>
    Friend mdsData As DataTable = New DataTable()

    Public Event Quitform As QuitformEventHandler
    Private Event ReportLoaded As ReportLoadedEventHandler
    Private Event searchbycriteria As searchbycriteriaEventHandler

    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
        ' Runs after InitializeComponent, so the controls it touches already exist.
        InitialiseForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skips the call when components was never assigned, which avoids a null reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
