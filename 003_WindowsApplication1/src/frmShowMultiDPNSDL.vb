' Partial designer half of an XtraForm that declares its label, style-controller and date-editor
' controls, helper objects, a client DataTable, string and flag fields for old custodian and NSDL
' values, and six public events. The constructor replaces the shared
' GlobalVariables.frmClientMaster with a fresh FrmClientMaster_New before building the controls.
' Dispose releases the component container before handing off to the base form.
Imports DevExpress.XtraEditors
Imports System
Imports DevExpress.XtraExport
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports System.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmShowMultiDPNSDL
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents stcTextController As DevExpress.XtraEditors.StyleController
    Private WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents ddpGenDOB As DevExpress.XtraEditors.DateEdit

    Dim objLDToolBar As New LDToolBar 'object Declaration
    Dim comFunctions As New LDcommonFunctions

    Dim dtClientMaster As New DataTable
    Dim blStartUp As Boolean
    Dim displayOrder As Integer = 0

    Dim baseMenuId As Integer
    Dim menuId As Integer

    Dim strGEN_OLD_CUSTUDY_ACNAME As String = ""
    ''' <summary>
    ''' Unlike the neighbouring strings, this one has no initializer, so it holds Nothing until it
    ''' is assigned.
    ''' </summary>
    Dim strGEN_OLD_CUSTUDY_ACCODE As String
    Dim strGEN_OLD_CUSTUDY_NAME As String = ""
    Dim strGEN_OLD_CUSTUDY_ACTYPE As String = ""
    Dim strGEN_OLD_CUSTUDY_DPID As String = ""
    Dim blnGEN_OLD_CUSTUDY_ACTYPE As Boolean
    Dim strSET_NSDL_BO_ID As String = ""
    Dim strSET_NSDL_HLD_NAME As String = ""
    Dim strSET_NSDL_PAN As String = ""
    Dim strSET_NSDL_HLD_CATEGORY As String = ""
    Dim strSET_NSDL_TRNS_CLNT_NAME_NATURE As String = ""
    Dim strSET_NSDL_TRNS_CLNT_NAME_FIRST As String = ""
    Dim strSET_NSDL_TRNS_CLNT_NAME_LAST As String = ""

    Public Event EventSetCustInwardDate As EventEditCustInwardDateHandler

    Public Event EventEraseControls As EventEraseControlsHandler

    Public Event EventCustomerAccount_AddressControl As EventCustomerAccount_AddressControlHandler

    Public Event EventAddressControl As EventAddressControlHandler

    Public Event EventNomineeControl As EventNomineeControlHandler

    Public Event EventJointHolderControl As EventJointHolderControlHandler

    Public Sub New()
        ' This runs before InitializeComponent, so any client master form already held in
        ' GlobalVariables is replaced each time this form is constructed.
        GlobalVariables.frmClientMaster = New FrmClientMaster_New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components may be Nothing, so the check guards the call. When disposing is False, only
        ' the base form's cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
