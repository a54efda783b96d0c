' Declares the form's DevExpress editor text boxes, layout items and groups, a grid column, and
' private state for repository editors, a data table, toolbar and helper objects, and mode and
' status flags. No field here has an initial value, so each reference-typed field starts as
' Nothing, each Boolean as False and each Integer as 0 until other code assigns it.
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Resources
Imports System.ComponentModel
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars

Imports Renci.SshNet
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security
Imports DevExpress.XtraEditors.Popup
Imports System.Data.SqlClient
Imports TORVEDOR.clsLdmasterdetails
Imports TORVEDOR.clsMasterLookup

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of this class with a Handles clause receive these controls'
    ''' events, and Friend makes the controls reachable from any type in the same assembly.
    ''' </summary>
    Friend WithEvents ctxtldfamilycode As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' In the DevExpress layout control each LayoutControlItem hosts one control, and a
    ''' LayoutControlGroup arranges items and nested groups.
    ''' </summary>
    Friend WithEvents grpBOdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A DevExpress StyleController shares its appearance settings with every editor whose
    ''' StyleController property points to it, so a change here restyles all of those editors at
    ''' once.
    ''' </summary>
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtldsubgroupcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtGenpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGencorreemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldemailcc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtemailbcc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem49 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem50 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem51 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem52 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtGencorreline1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGencorreline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup12 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem53 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem54 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtGencorreline3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGencorrepin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtisdstdcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxttelephone2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem55 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem56 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem57 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem58 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtGenpermline1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenpermline2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGenpermline3 As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' A GridColumn shows data only after it is added to a grid view's Columns collection and its
    ''' FieldName matches a field of that view's data source.
    ''' </summary>
    Friend WithEvents GridColumn35 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Repository items carry editor settings that grid columns use for in-place editing. Because
    ''' these are Private and lack WithEvents, their events can only be handled through AddHandler.
    ''' </summary>
    Private mrepoImageCombo1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private mrepoImageCombo2 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private mrepoImageCombo3 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private mobjValue As Object
    ''' <summary>
    ''' Until a DataTable is assigned, any access to its rows or columns raises a
    ''' NullReferenceException.
    ''' </summary>
    Private mdtMaster As System.Data.DataTable
    Private ldmasterdTldToolBar As LDToolBar
    Private ldmasterdetails As LDcommonFunctions
    Private mbRecFound As Boolean
    Private mstrZipp As String
    Private mstrPath As String
    Private mstrOldPath As String
    ''' <summary>
    ''' These two fields are Public, so any code holding the form instance can set them, for example
    ''' before the form is shown.
    ''' </summary>
    Public mcclientcode As String
    Public mbcalledfromverify As Boolean
    Private mbrecordchanged As Boolean
    Private mintCurrentRow As Integer
    Private objValidate As clsValidate
    Private mintMode As Integer
    ''' <summary>
    ''' As with the image combos above, these lookup and combo repository items are Nothing until
    ''' created and are usable by a grid column only after being assigned to its ColumnEdit.
    ''' </summary>
    Private mrepoGridLookup1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private mrepoGridLookup2 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private mrepoGridLookup3 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Private mrepoComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' Unlike the private repository items above, these two are Friend, so other types in the
    ''' assembly can read or replace them.
    ''' </summary>
    Friend repoImageComboBoxA As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend repoImageComboBoxB As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Private mbIsLoading As Boolean
    Private mbIsEditing As Boolean
    Private mbIsNew As Boolean
    Private mstrMode As String
    Private mbValidated As Boolean
    Private mbSaved As Boolean
    Private mintRecordCount As Integer
    ''' <summary>
    ''' Declared without New, so calling a member before an instance is assigned raises a
    ''' NullReferenceException.
    ''' </summary>
    Private objMasterother As TORVEDOR.clsMasterother
    Private objUtility As TORVEDOR.clsUtility

End Class
