Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPCRReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Creates and wires every WithEvents control, so any code that reads or sets those controls
    ''' must follow this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer, where managed objects must not be
        ' touched; components stays Nothing if the form created no container-hosted components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form releases its own handles even when nothing here was
        ' disposed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer



    ''' <summary>
    ''' Field initializers run before the constructor body, so this helper exists before any control
    ''' is created.
    ''' </summary>
    Dim moLdcommFunc As New LDcommonFunctions
    Dim mclstoolbar As LDToolBar
    Dim dt As New DataTable
    Dim filtervalue As Boolean = False
End Class
