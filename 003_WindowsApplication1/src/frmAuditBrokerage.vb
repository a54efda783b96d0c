
' Designer part of a DevExpress form: it holds shared fields, declares two events, sets a
' wait-form entry for itself before building its controls, and disposes designer components before
' the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAuditBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl

    Dim dt As New DataTable
    Dim loCommon As New LDcommonFunctions
    Private WithEvents moShortCutMenu As New clsShortCutMenu
    Private msUserName As String
    Dim mblnRedraw As Boolean
    Dim mblnDisabled As Boolean
    Public Event BeforeQuickOrder As BeforeQuickOrderEventHandler
    Public Event Refresh As RefreshEventHandler
    ''' <summary>
    ''' Field initializers like this run when the instance is created, before the rest of the
    ''' constructor body.
    ''' </summary>
    Private moAppearances As New DevExpress.XtraGrid.Design.XAppearances(Application.StartupPath & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1128429))

    Public Sub New()
        WaitForm.Instance(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1213146), Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit dispose; components stays Nothing when the
        ' designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
