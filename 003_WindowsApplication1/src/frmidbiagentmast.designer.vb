Partial Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private toolbar As LDToolBar = New LDToolBar()

    Private dtMain As DataTable = New DataTable()
    Private cls As LDcommonFunctions = New LDcommonFunctions()

End Class
