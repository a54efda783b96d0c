' Declares the state of a designer-generated, partial DevExpress XtraForm: record objects exposed
' publicly, helper objects, lookup DataTables, Boolean flags, string buffers and DevExpress editor
' repository items. None of these fields has an initializer, so each one starts at its language
' default, Nothing or False, and any code that reads a field must run after something assigns it.
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraLayout
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraSpreadsheet.Menu
Imports DevExpress.DXperience.Demos
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTab
Imports System.Net.Mail

Imports System.Data.OleDb

Imports System.Security.Cryptography.Pkcs
Imports Renci.SshNet.Sftp
Imports System.Data
Imports System.ComponentModel
Imports LdSchil
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
Imports CCMService.OrderEntites
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are Public fields, so code outside the form can read or replace these record objects
    ''' directly. Each one is Nothing until it is assigned.
    ''' </summary>
    Public loUsrGenInfo As UsrGenInfoMOD
    Public loUsrCDSLDetails As UsrCDSLDetailsMod
    Public loUsrKRADetails As UsrKRADetailsMOD
    Public loUsrNSDLDetails As UsrNSDLDetailsMOD
    Public loUsrFATCADet As UsrFATCADetMOD

    ''' <summary>
    ''' A Dim field at class level is Private in Visual Basic, so this field and the other Dim
    ''' fields can be seen only inside this class.
    ''' </summary>
    Dim loLDT As LDToolBar

    Dim loValidate As clsValidate
    Dim nLDcommfunc As LDcommonFunctions

    ''' <summary>
    ''' This flag starts False, like the other Boolean fields here, because no field has an
    ''' initializer.
    ''' </summary>
    Dim nBoolTabclagen As Boolean

    ''' <summary>
    ''' The three lookup tables start as Nothing. Reading Rows or Columns on one of them before it
    ''' is filled throws a NullReferenceException.
    ''' </summary>
    Dim odtdistributor As DataTable
    Dim odtdistributordealer As DataTable
    Dim odtkracountry As DataTable

    Dim nBoolexcelupload As Boolean

    Dim nContextMenuStripBoolyesno As Boolean

    ''' <summary>
    ''' The type is written with its full TORVEDOR prefix, although that namespace is also imported
    ''' above.
    ''' </summary>
    Dim loClientMaster1 As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' This field is Friend, so any code in the same assembly can set it, not only this form.
    ''' </summary>
    Friend mccomclno As String



    Dim mcGentab As String
    Friend mcCdsltab As String

    Friend mckratab As String

    Dim odthloclient As DataTable
    Dim odthlocafno As DataTable
    Dim ocldtfhrelationship As DataTable

    ''' <summary>
    ''' This is a Friend flag, so code across the assembly can read and write it. It starts False.
    ''' </summary>
    Friend mbloadrecord As Boolean

    Dim mbnewbtn As Boolean

    ''' <summary>
    ''' The array is declared with no bounds, so it stays Nothing until an array is assigned to it.
    ''' </summary>
    Dim mcSplit() As String

    ''' <summary>
    ''' These string fields come in groups of three variants, fh, sh and th, for PAN number, email,
    ''' date of birth and relation code. The relation-name fields below have only the fh and sh
    ''' variants.
    ''' </summary>
    Dim pcclientcode As String
    Dim pcfhpancardno As String
    Dim pcshpancardno As String
    Dim pcthpancardno As String

    Dim pcfhemail As String
    Dim pcshemail As String
    Dim pcthemail As String

    ''' <summary>
    ''' Dates of birth are kept as String, so no date type check applies when these values are
    ''' assigned.
    ''' </summary>
    Dim pcfhdob As String
    Dim pcshdob As String
    Dim pcthdob As String

    Dim pcfhrelcode As String
    Dim pcshrelcode As String
    Dim pcthrelcode As String

    Dim pcfhrelname As String
    Dim pcshrelname As String




    ''' <summary>
    ''' The field is typed as Object, so it can hold any kind of value, and using it needs either
    ''' late binding or a cast.
    ''' </summary>
    Friend convertedphoto As Object

    ''' <summary>
    ''' These editor repository items are declared but not created here. Each one is Nothing until
    ''' it is instantiated.
    ''' </summary>
    Friend RepositoryItemImageComboBox1 As Repository.RepositoryItemImageComboBox
    Friend repolegen_occupationcombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolegen_incomecombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolegen_pepcombolist As Repository.RepositoryItemComboBox
    Friend repolegen_nationalitycombolist As Repository.RepositoryItemGridLookUpEdit

    Friend repolegenselfcountrycombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolehoccupationcombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolehincomecombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolegenowncheckbox As Repository.RepositoryItemCheckEdit
    Friend repolegenmandatorycombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolegengendercombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolegenmaritalstatuscombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolegenresidentialstatuscombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolegendirectorrelativecombolist As Repository.RepositoryItemGridLookUpEdit
    Friend RepositoryItemGridLookUpEdit4 As Repository.RepositoryItemGridLookUpEdit
    Friend RepositoryItemGridLookUpEdit5 As Repository.RepositoryItemGridLookUpEdit
    Friend RepositoryItemImageComboBox2 As Repository.RepositoryItemImageComboBox
    Friend repolesblistcombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolenatureactivitylistcombolist As Repository.RepositoryItemComboBox
    Friend repoleannualincomelistcombolist As Repository.RepositoryItemComboBox
    Friend RepositoryItemGridLookUpEdit6 As Repository.RepositoryItemGridLookUpEdit
    Friend RepositoryItemGridLookUpEdit7 As Repository.RepositoryItemGridLookUpEdit
    Friend RepositoryItemComboBox1 As Repository.RepositoryItemComboBox
    Friend RepositoryItemGridLookUpEdit8 As Repository.RepositoryItemGridLookUpEdit


    ''' <summary>
    ''' This field uses the full DevExpress.XtraEditors.Repository path, while the nearby fields use
    ''' the shorter Repository prefix, which resolves through the imported DevExpress.XtraEditors
    ''' namespace. Both forms name the same namespace.
    ''' </summary>
    Friend repotxtkrarelcode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit



    Friend RepositoryItemGridLookUpEdit1 As Repository.RepositoryItemGridLookUpEdit
    Friend RepositoryItemGridLookUpEdit2 As Repository.RepositoryItemGridLookUpEdit
    Friend RepositoryItemGridLookUpEdit3 As Repository.RepositoryItemGridLookUpEdit


    Friend repolegenotherruraloptioncombolist As Repository.RepositoryItemComboBox
    Friend repolegenotherurbanoptioncombolist As Repository.RepositoryItemComboBox
    Friend repolegensametwocombolist As Repository.RepositoryItemGridLookUpEdit
    Friend repolegensamethreecombolist As Repository.RepositoryItemGridLookUpEdit

End Class
