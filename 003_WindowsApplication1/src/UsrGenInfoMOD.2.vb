Option Strict Off

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer

    Dim pre As String = ""
    Dim c_val As New clsValidate

    Public Sub New(ByVal p_frm As DevExpress.XtraEditors.XtraForm)
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed parts are released only on explicit disposal; components is Nothing when the
        ' designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

End Class
