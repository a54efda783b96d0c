' Holds the disposal routine and the per-instance state fields of a partial DevExpress XtraForm
' class. Dispose releases the designer component container, then always passes control to the base
' form's disposal. Option Compare Text makes string comparisons written in this file
' case-insensitive, so "ABC" = "abc" is True here.
Option Compare Text

Imports DevExpress.XtraLayout
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.Data.Filtering
Imports CCMService.Entity.Common
Imports CCMService.Entity.Maker
Imports CCMService.Entity.Checker
Imports CCMService.Entity.Operation
Imports CCMService.Entity.WF
Imports System.Data.SqlClient
Imports CCMService.Entity.Configuration

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call (disposing True) and only
        ' when it exists; during finalization other managed objects may already be collected, so
        ' they are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form frees its own resources after the components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer


    Private RequestCache As ProfileRequestDict

    Private moldToolBar As LDToolBar
    Private OpenRequestTab As List(Of Integer)
    Private ListProfButtons As List(Of SimpleButton)
    Private ProfileRequestFlag As RequestFlag

    Private moCcmValidation As clsValidate
    Private moCcmTooltip As CCMToolTipCtrl
    Private moReqStepLogic As RequestStepLogic
    Private SelectedClientStatus As String
    Private boolsave As String

    ''' <summary>
    ''' These string fields start as Nothing until assigned.
    ''' </summary>
    Private mcinParamFileName As String
    Private mcbankFileName As String
    Private mcDpFileName As String
    Private mcSegmentFileName As String
    Private mcCommodityFileName As String
    Private mcPoaFileName As String
    Private mcSignImageFileName As String

    Private FileSeparator As String
    Private nAccountType As Integer
    Private dtImagePath As DataTable
    Private requestStatus As String
    Private innerTabPageName As String
    Private frmvsignclosing As Boolean
    Private AddressContStruct As AddressContRequest
    Private requestname As String
    Private mcsubcontactdetails As String
    Private mcdelinkremark As String

    Private RequestTable As System.Collections.Hashtable
    Private pdfTabpg As Object

    ''' <summary>
    ''' Declared Friend, unlike the other fields, so other code in the same assembly can read or set
    ''' it.
    ''' </summary>
    Friend CurrentAdvRequestType As ProfileRequestAdvBrowse

    Private _CheckForCurrentStatus As String


End Class
