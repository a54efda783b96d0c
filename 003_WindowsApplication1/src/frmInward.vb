' Declares the form's controls and state: designer editors bound through WithEvents, plus private
' data tables, flags, counters, codes and grid repository editors. frmInward derives from a
' DevExpress XtraForm and implements IMenuDetails, and every other part of this partial class can
' use these fields. Option Explicit On makes each variable need a declaration before use.
Option Explicit On
Imports DevExpress.XtraEditors
Imports CCMCOL.CCMCollection
Imports System.Net.Mail
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraRichEdit.Commands.Internal
Imports itextsharp.text.pdf
Imports DevExpress.XtraEditors.Mask
Imports System.Security
Imports CCMService.AuthService
Imports System.IO.Compression
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.ViewInfo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of the class attach to these controls'
    ''' events, and Friend makes them reachable anywhere in the assembly.
    ''' </summary>
    Friend WithEvents LabelControl79 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkNRIflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtOutMobileno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CcmdxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents lbldob As Windows.Forms.Label
    Friend WithEvents ddpinwarddob As DevExpress.XtraEditors.DateEdit

    ''' <summary>
    ''' Reference fields start as Nothing until code assigns them, so code that reads them first
    ''' must create or check them.
    ''' </summary>
    Private objToolBar As LDToolBar
    ''' <summary>
    ''' None of these data tables is created here; each stays Nothing until assigned.
    ''' </summary>
    Private dtAccountType As System.Data.DataTable
    Private dtDocumentType As System.Data.DataTable
    Private dtInwardDetails As System.Data.DataTable
    Private dtOutwardDetails As System.Data.DataTable
    Private dtInRejection As System.Data.DataTable
    Private dtDocDetail As System.Data.DataTable
    Private dtCourier As System.Data.DataTable
    Private dtOutwardEntry As System.Data.DataTable
    Private dtUpdateStatus As System.Data.DataTable
    Private dtRejectionDetail As System.Data.DataTable
    Private strQuery As String
    Private intRowIndex As Integer
    ''' <summary>
    ''' Boolean fields default to False, so a new instance starts with every flag cleared.
    ''' </summary>
    Private blnIsNew As Boolean
    Private blnIsEdit As Boolean
    Private blnIsLoading As Boolean
    Private strClientCode As String
    Private strBranchCode As String
    Private strInwardNo As String
    Private strStatus As String
    ''' <summary>
    ''' Repository editors are declared without New and stay Nothing until created in code.
    ''' </summary>
    Private repLeCourier As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private repTxtPOD As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repChkSend As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private repChkReceive As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private repTxtRemark As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Private repLeLookup As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Private repTxtEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repTxtEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repTxtEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repTxtEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' The popup container, grid control and grid view are separate fields, and each must be
    ''' created before use.
    ''' </summary>
    Private popAttemptRemark As DevExpress.XtraEditors.PopupContainerControl
    Private grConAttemptRemark As DevExpress.XtraGrid.GridControl
    Private grVwAttemptRemark As DevExpress.XtraGrid.Views.Grid.GridView
    Private blnFlag As Boolean
    ''' <summary>
    ''' Integer fields default to 0.
    ''' </summary>
    Private intCount As Integer
    Private blnLoaded As Boolean
    Private strRemarks As String
    Private strMode As String
    Private strUserId As String
    Private blnHold As Boolean
    ''' <summary>
    ''' Starts as Nothing, like the other data tables above.
    ''' </summary>
    Private dtAttempt As System.Data.DataTable
    Private objToolTip As CCMToolTipCtrl
    Private intAttempt As Integer
    Private strMaker As String
    Private strChecker As String
    Private strDocType As String
    Private blnVerified As Boolean
    Private strModificationType As String
    Private strRegionCode As String
End Class
