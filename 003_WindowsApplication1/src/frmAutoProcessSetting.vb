' Declares part of a settings form: editor and label controls for user IDs, passwords, a passkey,
' a member code and an upload URL, a check box for the UCC export flag, and a few private helper
' fields. The constructor creates and lays out the controls through InitializeComponent. The
' WithEvents control fields stay Nothing until that call returns.
Imports System.ComponentModel
Imports CCMService
Imports CCMService.ccmservice
Imports System.ServiceModel.Channels
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.BandedGrid


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAutoProcessSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these fields are WithEvents, any handler declared with Handles on them is attached
    ''' when the field is assigned and detached when it is replaced.
    ''' </summary>
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtCVLUserID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtndmlpasskey As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtndmlPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtndmluserid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkUCCExportflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl7 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtBSEMMemberCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBSEMPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBSEMUserId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBSEMUploadURL As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Both helper instances are created by field initializers, which run before the constructor
    ''' body and so before InitializeComponent.
    ''' </summary>
    Dim _comfunction As LDcommonFunctions = New LDcommonFunctions
    ''' <summary>
    ''' Stays Nothing until some code assigns it, so reads must handle an unset mode.
    ''' </summary>
    Private sMode As String
    Dim bpop As Boolean = False
    Dim _ofilereader As clsMasterClientsetting = New clsMasterClientsetting

    ''' <summary>
    ''' Any code that touches a control field must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
