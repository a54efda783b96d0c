Imports System.ComponentModel

Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer

    Dim sVariable As String = String.Empty
    Dim cVal As New clsValidate

    Public Sub New(ByVal p_frm As DevExpress.XtraEditors.XtraForm)
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only explicit disposal releases child components; components stays Nothing when the
        ' designer adds none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base control still frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
