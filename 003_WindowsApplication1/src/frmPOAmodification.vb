' Declares only the fields of a DevExpress XtraForm that also implements IMenuDetails: a toolbar,
' data tables, validation and lookup helpers, grid editor repository items, and the flags and
' selected values the form keeps between calls.
Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private LdFormToolbar As LDToolBar
    ''' <summary>
    ''' In Visual Basic, a class-level Dim declares a Private field, so these fields have the same
    ''' access as the ones marked Private; all four tables are DataTable because they share one As
    ''' clause.
    ''' </summary>
    Dim dtcdslmaster, dtnsdlmaster, dtdpmaster, dtcliendpmaster As DataTable
    Dim comcls As LDcommonFunctions
    Dim objValidate As clsValidate
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, until code assigns them.
    ''' </summary>
    Dim Autonumber As String
    Dim Modificationtype As Integer
    ''' <summary>
    ''' Boolean fields such as this one start as False.
    ''' </summary>
    Dim errflag As Boolean
    Dim doneflag As Boolean
    Dim Oprtyp As String
    Dim sims As String
    Dim selclname As String
    Dim i As Char
    Dim oldrelno As String

    ''' <summary>
    ''' This repository item is Friend, so code elsewhere in the assembly can reach it, unlike the
    ''' other repository items, which are Private.
    ''' </summary>
    Friend RepositoryItemGridLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private RepositoryItemImageComboBoxProofType1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private RepositoryItemImageComboBoxresiper As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private RepositoryItemCheckEditNSDLBOdel As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private RepositoryItemGridLookUpEditholder As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private rypholdername As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private rypacentno As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private rypardcity As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private rypcorcity As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private rypardstate As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private rypcorstate As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private rypardcountry As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private RepositoryItemGridLookUpEditexch As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    Dim rowcount As Integer
    Dim lvNoClose As Boolean
    Dim msgstr As String
    Dim rowloopselected As Integer
    Dim selreqtype As String
    Dim selcdslmasterpoaholder As String
    ''' <summary>
    ''' Integer fields such as this one start at 0.
    ''' </summary>
    Private selcdslholderno As Integer
    Private cltcode As String
    Private pmsComp As String
    Private pmsBroker As String
    Private selclientcode As String
    Private appno As Integer
    Private rowPOA As Integer
    Dim Ftpflag As String
    Private ToolTip1 As System.Windows.Forms.ToolTip
    Dim MFName As String
    Private DelCheck As Boolean
    Private trnmsn As Boolean
    Private vals As TORVEDOR.clsModification
    Private clsMasterother As TORVEDOR.clsMasterother
    Private Masterclslookup As TORVEDOR.clsMasterLookup
End Class
