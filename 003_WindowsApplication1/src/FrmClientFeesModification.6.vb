Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no container. disposing is False when
        ' called from the finalizer, so managed objects must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its window handle and its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private mbClose As Boolean
    Private mcUact As String

    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Dim mnaccounttype As Integer
End Class
