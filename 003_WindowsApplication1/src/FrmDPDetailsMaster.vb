' Declares the controls and per-form state of a DevExpress XtraForm that implements IMenuDetails.
' The form holds text boxes for client code, client name, LD code, NSDL and CDSL BO IDs and their
' statuses, and lookups for account type and firm. Grid columns and repository editors cover the
' DP recovery flag and date, default choice, POA, dpid flag, standing instruction and freeze
' values. Working state such as mode, new/edit flags, row indexes, and the lookup and DP tables
' sits in private fields, beside six public events. No field has an initializer, so each starts at
' its type's default.
Imports DevExpress.XtraBars
Imports System.Data
Imports TORVEDOR.clsClientMaster
Imports TORVEDOR.clsMasterLookup
Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService.Entity
Imports System.Drawing.Printing
Imports CCMService
Imports CCMService.Constants
Imports DevExpress.Docs
Imports System.Web
Imports DevExpress.CodeParser
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Relationship

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' As an IContainer, this can own non-visual components so that they are disposed together with
    ''' it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses bind to whatever control is stored in each field;
    ''' assigning a new instance detaches those handlers from the old control and attaches them to
    ''' the new one.
    ''' </summary>
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtNsdlBoId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCdslBoId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtclientcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLdCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leAcType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents RepositoryItemdpcode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemdpid As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItembenac As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repCboWmsField As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents leFirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImgBankMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents BtnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnTransmitInLD As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtlduserdefinedremarks As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grColDpRecoveryFlag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCboDpRecovery As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents grColDpRecoveryDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents chkDefaultDPChange As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grColSetDefault As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CmdShowSign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cTxtNsdlStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LblNsdlStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtCdslStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl106 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtLdStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl105 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grColSpicePoa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grColNonSpicePoa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grColdpidflag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolstandinstruction As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolfreeze As DevExpress.XtraGrid.Columns.GridColumn

#Region "Variable Declaration"
    Private mToolBar As LDToolBar

    Private dtDpDetails As DataTable
    Private dtLookup As DataTable

    Private objValidate As clsValidate
    Private objCommonFunctions As LDcommonFunctions
    Private objToolTip As CCMToolTipCtrl


    ''' <summary>
    ''' strMode, intRowIndex, blnIsNew and blnIsEdit start as Nothing, 0, False and False, so any
    ''' code reading them before assignment sees those values.
    ''' </summary>
    Private strMode As String
    Private intRowIndex As Integer
    Private blnIsNew As Boolean
    Private blnIsEdit As Boolean

    Private strClientCode As String
    Private strLdCode As String
    Private strFirmCode As String
    ''' <summary>
    ''' A Char field defaults to ChrW(0), not a space, until it is assigned.
    ''' </summary>
    Private chrFlag As Char
    ''' <summary>
    ''' Six events, each typed by its own delegate; RaiseEvent for them can only run inside this
    ''' class, while any code holding the form can attach handlers.
    ''' </summary>
    Public Event DpEvent1 As DpEventHandler1
    Public Event DpEvent2 As DpEventHandler2
    Public Event DpEvent3 As DpEventHandler3
    Public Event DpEvent4 As DpEventHandler4
    Public Event DpEvent5 As DpEventHandler5
    Public Event DpEvent6 As DpEventHandler6
    Private strDpCode As String
    Private blnLoaded As Boolean
    Private strDpId As String
    Private intClientId As Integer
    Private intDpCount As Integer
    Private strBenAc As String
    Private strAcType As String
    Private intFirmId As Integer
    Private strCdslBoId As String
    Private strNsdlBoId As String
    Private strClientName As String
    Private strRemarks As String
    Private strDepositoryName As String
    Private blnDefaultDpChanged As Boolean
    Private intMenuId As Integer
    Private intUserId As Integer
    Private intSelectedRow As Integer
    Private strStatus As String
    ''' <summary>
    ''' Friend rather than Private, so other code in the same assembly can set this flag on the
    ''' form; repDateEdit is the only other Friend field in this region.
    ''' </summary>
    Friend blnFromOtherForm As Boolean
    Private strQuery As String
    Private blnValidating As Boolean
    ''' <summary>
    ''' These repository editors are declared without WithEvents, so Handles clauses cannot target
    ''' them and any event wiring for them must use AddHandler.
    ''' </summary>
    Private repImgCboStatus As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private repGridLookUpDpCode As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private repGridLookUpDpId As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private objSelectedValue As Object
    Friend repDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private repCboFlag As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private intFocusedRow As Integer
    ''' <summary>
    ''' Dim at class level is Private by default, so this table has the same visibility as the
    ''' private fields above it.
    ''' </summary>
    Dim dtDpRecovery As System.Data.DataTable

#End Region
#Region "Create Object of Entity"
    ''' <summary>
    ''' Both entity objects are Nothing until assigned, so any member call through them depends on
    ''' that assignment happening first.
    ''' </summary>
    Private objClientMaster As TORVEDOR.clsClientMaster
    Private objMasterLookup As TORVEDOR.clsMasterLookup
#End Region
End Class
