' Shared instance state for the form: helper objects and DataTables are created with each form, so
' every part of this partial class works with the same objects, and the constructor and Dispose
' bracket the form's lifetime.
Imports System.Data
Imports System.Data.OleDb
Imports TORVEDOR
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports AxWMPLib
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Authentication
Imports System.Web.UI
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmLDDepositoryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer

    Dim objSaveMaster As New clsLdmasterdetails
    Dim objToolbarLevel30 As New LDToolBar
    Dim Objcommon As New LDcommonFunctions

    ''' <summary>
    ''' These tables start empty for each new form; nothing in this part fills them.
    ''' </summary>
    Dim dtspNATIONALITY As New DataTable
    Dim dtspCOUNTRY As New DataTable

    Dim objToolTipCtrl As New CCMToolTipCtrl

    Dim dtpartamasterdetails As New DataTable
    Dim DTlinkdetails As New DataTable

    Public Sub New()
        ' This runs before InitializeComponent, so it takes effect before any designer controls
        ' exist.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose, while the base Dispose
        ' below runs in every case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
