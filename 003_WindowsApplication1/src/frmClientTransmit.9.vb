' Designer half of the form: it holds per-instance data tables for the client, LD, CDSL and NSDL
' sources, their connection strings, a public franking flag, and disposal of designer components.
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private moLdcommFunc As LDcommonFunctions = New LDcommonFunctions()
    Private mbFormClose As Boolean
    Public gFranking As String = "Y"
    ''' <summary>
    ''' Each table is created empty with the form, so reading one before it is filled gives zero
    ''' rows, not Nothing.
    ''' </summary>
    Private moClientTransmit As DataTable = New DataTable()
    Private moLDBackOffice As DataTable = New DataTable()
    Private moCDSL As DataTable = New DataTable()
    Private moNSDL As DataTable = New DataTable()
    Private mcLDconn As String = ""
    Private mcCDSLconn As String = ""
    Private mcNSDLconn As String = ""
    Private mCucat As String
    Private Pcommonclientnumber As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, and only when the container is not
        ' Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
