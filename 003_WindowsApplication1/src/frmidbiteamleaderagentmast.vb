' The designer-generated half of a partial XtraForm class, declaring its DevExpress editor and
' label controls, helper objects, a string field, a Boolean flag and nine private events. The
' constructor marks the shared WaitForm instance as opened and only then calls
' InitializeComponent. Dispose releases the designer's component container before the base form's
' cleanup.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.DXErrorProvider

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class handle these controls' events through Handles clauses,
    ''' and Friend access exposes the controls to the whole assembly.
    ''' </summary>
    Friend WithEvents lblAccountNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBankName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAccountNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMICRCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMICRCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkEmployee As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents chkSendSMS As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblEmailId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMobileNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMobileNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFaxNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblContactPerson As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPhonenumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFaxnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPhonenumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit

    ''' <summary>
    ''' These helpers are created once per form instance, because VB field initialisers run during
    ''' construction, after the base constructor and before the rest of New.
    ''' </summary>
    Dim objToolbar As New LDToolBar
    Dim objLDcon As New LDconnection
    Dim dtdisp As New DataTable
    Dim objcom As New LDcommonFunctions
    Dim strAddwiz As String

    ''' <summary>
    ''' Private events can be raised and handled only inside this class.
    ''' </summary>
    Private Event FormAction1 As FormAction1Handler
    Private Event FormAction2 As FormAction2Handler
    Private Event FormAction3 As FormAction3Handler
    Private Event FormAction4 As FormAction4Handler
    Private Event FormAction5 As FormAction5Handler
    Private Event FormAction6 As FormAction6Handler
    Private Event FormAction7 As FormAction7Handler
    Private Event FormAction8 As FormAction8Handler
    Private Event FormAction9 As FormAction9Handler

    Dim blnChkWiz As Boolean

    Public Sub New()
        ' The flag is set before InitializeComponent, so it is already true while the controls are
        ' being built.
        WaitForm.Instance.IsOpened = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose with a container present; during
        ' finalisation disposing is False and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs on both branches.
        MyBase.Dispose(disposing)
    End Sub

End Class
