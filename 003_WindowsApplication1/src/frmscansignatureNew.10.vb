Option Compare Text

Imports CCMService
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private IsExiting As Boolean
    Private mcSourceFile As String
    Private mcTargetFile As String
    ''' <summary>
    ''' Nothing in this part creates these lists; they stay Nothing until code elsewhere assigns
    ''' them.
    ''' </summary>
    Private devices As List(Of String)
    Private images As List(Of Image)

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when this runs from the finalizer, and other managed objects may
        ' already be finalized by then, so components is disposed only on the True path.
        ' components stays Nothing when the designer added no container-owned component, hence the
        ' check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths and after components, so the base form still releases its window
        ' handle and child controls when components is Nothing or disposing is False.
        MyBase.Dispose(disposing)
    End Sub
End Class
