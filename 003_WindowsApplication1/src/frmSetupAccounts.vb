' Declares the instance state of an account setup form, a DevExpress XtraForm that implements
' IMenuDetails: a toolbar, data tables, helper objects, grid editor definitions, and string and
' level settings.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports TORVEDOR
Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private components As System.ComponentModel.IContainer

    Private ldToolBar As LDToolBar
    Private dtCompany As DataTable
    Private dtLDACnumber As DataTable
    Private LDcommonFunctions As LDcommonFunctions '--- 20130115
    Private objValidate As clsValidate '--- Added as on 20190315
    ''' <summary>
    ''' Dim at class level declares Private instance fields, so these three are visible only within
    ''' this class; the Booleans start as False and the String as Nothing.
    ''' </summary>
    Dim Flagvar As Boolean
    Dim SaveAndClose As Boolean
    Dim ldAcCode As String
#Region " LookUp "
    ''' <summary>
    ''' Repository items are DevExpress in-place editor definitions; one instance can be assigned to
    ''' grid columns and is then shared by every cell that uses it.
    ''' </summary>
    Private repLeCityID As RepositoryItemLookUpEdit
    Private repGCiteh As RepositoryItemGridLookUpEdit
    Private repLeSalary As RepositoryItemImageComboBox
    Private repChkCheck As RepositoryItemCheckEdit
#End Region
    Private mSModubleName As String
    Private mSCommand As String
    Private mSTabName As String
    Private mSLoginLocationCode As String
    Private mNFillLevel As Integer
    Private mDtMasterDetailSource_Data As DataTable
    Private mSLoginUserCode As String
    Private mSARCode As String
    Private mSSpName As String
    Private mLdmasterdetails As TORVEDOR.clsLdmasterdetails
    Private clsMasterLookup As TORVEDOR.clsMasterLookup

End Class
