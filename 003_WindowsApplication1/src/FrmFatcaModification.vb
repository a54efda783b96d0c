' Partial designer class for a DevExpress form that holds the form's state fields for client, lead
' and modification values, plus six public events. The constructor sets the wait form, builds the
' designer controls, then replaces the shared client master form. Dispose releases the designer's
' component container before the base form cleanup.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports TORVEDOR
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmFatcaModification
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RepositoryItemCheckEdit13 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Dim ToolBarMenu As New LDToolBar
    Dim ComFunction As New LDcommonFunctions
    Dim dt As New DataTable
    Dim fatcadeta As Boolean
    Dim RecordCount As Double
    Public Event FillDetails As FillDetailsEventHandler
    Public Event ClearDetails As ClearDetailsEventHandler
    Public Event SaveDetails As SaveDetailsEventHandler
    Public Event ValidateDetails As ValidateDetailsEventHandler
    Public Event LoadDetails As LoadDetailsEventHandler
    Public Event TransmitDetails As TransmitDetailsEventHandler
    Dim FormId As Integer
    Dim ToolBarId As Integer
    Dim LeadId As Integer = 0
    Dim FieldName As String = ""
    Dim Clientcode As String = ""
    Dim Clientname As String = ""
    Dim Modification As String
    Dim newstring As String = ""
    Dim PreviousModification As String = ""
    Dim FrmmodificationInward As String = ""
    Dim led_Status As String
    Dim cls As New clsModification()

    Public Sub New()
        ' Runs before InitializeComponent, so it is set before any designer control exists.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
        ' Each new instance of this form overwrites the shared objFrmClientMaster reference with a
        ' fresh form.
        GlobalModule.objFrmClientMaster = New FrmClientMaster_New()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer created no disposable components, so the
        ' check avoids a null call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs whether or not components existed.
        MyBase.Dispose(disposing)
    End Sub
End Class
