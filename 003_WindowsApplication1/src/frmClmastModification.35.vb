' Declares part of a DevExpress XtraForm class: a Dispose override plus module-level state shared
' by the form's other members, namely exit and close flags, file-name strings, several DataTables
' and DevExpress repository editor items. Option Compare Text makes the file's string comparisons
' case-insensitive.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports System.IO
Imports System.Math
Imports System.Web.Mail

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Object
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.IO.StringReader
Imports DevExpress.XtraEditors
Imports System.Text

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose (disposing True) and
        ' only when it was created, so the finalizer path never touches managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the XtraForm still frees its own window and
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#Region "Public, Private and Declarations..."
    '*********************************************************************
    ''' <summary>
    ''' Boolean fields start as False, so the form begins neither exiting nor closing until code
    ''' sets these flags.
    ''' </summary>
    Dim IsExiting As Boolean
    Dim mbFormClose As Boolean



    '******************************Declaring file names in String variables*******************************************
    '*********************************************************************

    Private mcSourceFile As String
    ''' <summary>
    ''' Like the other String fields, these start as Nothing rather than an empty string until code
    ''' assigns a path.
    ''' </summary>
    Private mcTargetFile As String

    Private uploadfilename As String


    ''' <summary>
    ''' Each DataTable starts as Nothing, so code must fill one before reading its rows.
    ''' </summary>
    Private modpdetailsdatatable As DataTable
    Private moproxydetailsdatatable As DataTable
    Private monomineedetailsdatatable As DataTable
    Private moSegmentdetailsdatatable As DataTable
    Private momfSegmentdetailsdatatable As DataTable
    Private mocheckdetailsdatatable As DataTable
    Private mouserdefinedDataTable As DataTable
    Private mokradirectorsdatatable As DataTable
    '*******************************FOR DATASET**************************************
    '--------------------------------------------------------------------------------


    '*******************************TO Call the User Controls ClientDetails, AddressDetails,
    '                         ContactDetails, BankDetails,DpDetails,NomineeDetails, ProxyDetails.....************** 

    '******************************************************************************************

    Private lodata As DataTable

    ''' <summary>
    ''' Repository items are editor templates that grid columns can share; Friend lets other code in
    ''' the same assembly reach them, and each stays Nothing until created.
    ''' </summary>
    Friend repolekraholder As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend repolekratrans As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend repolecdslmasterpoa As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repotxtkraupdatecode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    ''' <summary>
    ''' GridLookUpEdit items show a dropdown grid for choosing a row, unlike the ComboBox items
    ''' above, which list plain values.
    ''' </summary>
    Friend repolekrastate As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repolekracountry As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repolekraaddrproof As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repotxtkraRelId As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend repolekrapepstatus As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend repolekrareln As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
#End Region


End Class
