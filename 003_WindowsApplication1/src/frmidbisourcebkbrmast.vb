' Partial form class that declares lookup and text editors, a tooltip controller and helper
' objects, exposes nine public events for code that owns the form, and sets the WaitForm.Instance
' indexer for this form in its constructor before InitializeComponent builds the designer
' controls.
Imports TORVEDOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbisourcebkbrmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only when disposing is True, so a finalizer call
        ' skips the managed components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents leBankCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit

    Private lToolBar As New LDToolBar
    ''' <summary>
    ''' Starts as an empty table with no columns.
    ''' </summary>
    Private vDtblSourceBkSelect As New DataTable
    Private vCommonFunctions As New LDcommonFunctions
    Private vLineNum As String
#Region "Handel Keydown KeyUp Event"
    ''' <summary>
    ''' The form declares these nine events, but the code here never raises them.
    ''' </summary>
    Public Event _ShowNextTabledata As _ShowNextTabledataEventHandler
    Public Event _MovetoNextTable As _MovetoNextTableEventHandler
    Public Event _FormEvent3 As _FormEvent3EventHandler
    Public Event _FormEvent4 As _FormEvent4EventHandler
    Public Event _FormEvent5 As _FormEvent5EventHandler
    Public Event _FormEvent6 As _FormEvent6EventHandler
    Public Event _FormEvent7 As _FormEvent7EventHandler
    Public Event _FormEvent8 As _FormEvent8EventHandler
    Public Event _FormEvent9 As _FormEvent9EventHandler
#End Region
    ''' <summary>
    ''' Starts as False, the Boolean default in Visual Basic.
    ''' </summary>
    Private vStatusFlag As Boolean

    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

End Class
