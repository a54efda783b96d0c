Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports CCMService.ReportClient
Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection

    ''' <summary>
    ''' Each form instance owns its own helper objects; they are not shared across open forms.
    ''' </summary>
    Private objclsMasterDetails As New TORVEDOR.clsLdmasterdetails
    Private objLDToolBar As New LDToolBar

    ''' <summary>
    ''' The tables are created with the form, so they are never Nothing, though they start with no
    ''' columns or rows.
    ''' </summary>
    Private dtTradingMember As New DataTable
    Private dtexchange As New DataTable
    Private dtGrid As New DataTable
    Private isBttnSave As Boolean
    Private comFunc As New LDcommonFunctions
    ''' <summary>
    ''' These codes start as empty strings rather than Nothing, so string calls on them do not throw
    ''' before a value is assigned.
    ''' </summary>
    Private ccode As String = ""
    Private ccode2 As String = ""
    Private objToolTipCtrl As New CCMToolTipCtrl
    Private GridCode As String = ""
    Private dtFirm As New DataTable

    ''' <summary>
    ''' The wait message is switched on before InitializeComponent so it is already set while the
    ''' controls are built. Nothing in this constructor switches it off again.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        WaitForm.Instance(WaitFormConstants.WAITMSG, Me) = True 'waitform message
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not from the finalizer, since other
        ' managed objects may already be gone then. The Nothing check covers a form whose designer
        ' added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form must still be disposed on both paths, after the components, so its own
        ' handles are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
