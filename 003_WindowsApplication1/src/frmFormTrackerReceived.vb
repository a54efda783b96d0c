' Holds the shared state of a DevExpress XtraForm: data tables for branches, couriers and dates,
' add and edit flags, account and user strings, grid repository editors and lookup helpers. No
' field has an initializer, so other members of the partial class must fill each one before it is
' used.
Imports System.Data.SqlClient
Imports DevExpress.Data.Filtering

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private lstruserauthlevel As LDToolBar
    Dim tblbranch As DataTable
    Dim tblbranchflag As DataTable
    Dim tblcourier As DataTable
    Dim tblselectedcourier As DataTable
    Dim tblrecDate As DataTable
    Dim tblCourierDetails As DataTable
    Dim tblcurdate As DataTable
    Dim ldfunctions As LDcommonFunctions
    Dim strfromdate As String
    Dim intgrouprowhandle As Integer
    ''' <summary>
    ''' All four flags start as False, so add and edit stay off until code sets them.
    ''' </summary>
    Dim blnaddnewstatus As Boolean
    Dim blneditstatus As Boolean
    Dim blnAuthaddnew As Boolean
    Dim blnAuthEdit As Boolean
    Dim introque As Integer
    Dim intrwhndle As Integer
    Dim stroldIoflg As String
    Dim intcrncy As Integer
    Dim intbrcode As Integer
    Dim strditem As String
    Dim strDaccount As String
    Dim strGLaccount As String
    Dim struserid As String
    Dim struserbranch As String
    Dim tblcmbbranchflag As DataTable
    ''' <summary>
    ''' These editors start as Nothing and must be created before a grid column uses them.
    ''' </summary>
    Dim repCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim repTextEdit As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Dim ldcmasterlookup As TORVEDOR.clsMasterLookup
    Dim ldcmaster As TORVEDOR.clsMasterother

End Class
