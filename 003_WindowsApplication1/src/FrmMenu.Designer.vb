Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

    Private WithEvents Timer1 As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    Private objToolbar As LDToolBar = New LDToolBar
    Dim trAInSl As Data.DataTable = New DataTable
    Public ntmcount As Integer = 0
    Private sUserName As String = ""
    Private sUserLvl As String = ""
    Private sUserPwd As String = ""
    Private blnCBC As Boolean = False
    Private intUserID As Integer = 0

    Private WithEvents moContextMenuStrip As ContextMenuStrip = New ContextMenuStrip

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
