' Declares one part of the partial form class frmBulkSubBrokerage: its DevExpress editor, label
' and layout-group controls, and the form-level fields it keeps between calls. The editors are
' grouped by a numeric suffix. Each group holds text editors for options, futures, delivery,
' jobbing and slbm values, and some groups also have combo boxes of the same suffix ending in
' "per". The Dim fields are private state shared by every member of the class across its partial
' parts. They cover connection and toolbar helpers, DataTables, flags named for toolbar actions,
' file-reading state and two thread handles.
Imports clientlevel
Imports CCMService.Entity
Imports DevExpress.Tutorials
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraEditors.ButtonPanel
Imports System.Windows
Imports System.Windows.Forms
Imports System.IO
Imports DevExpress.Utils.Navigation
Imports DevExpress.XtraEditors.Filtering.Templates
Imports LDMComCtl
Imports DevExpress.XtraExport
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.Xml
Imports LdSchil
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is Friend WithEvents, so any handler declared with a Handles clause on it
    ''' is attached whenever the field is assigned, and moves to the new object if the field is
    ''' replaced.
    ''' </summary>
    Friend WithEvents ntxtoptions3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtfutures3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtdelivery3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtjobbing3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl33 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl34 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl35 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl36 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblldsubcode3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' The suffix, not the declaration order, pairs these editors with lblldsubcode2, ntxtslbm2 and
    ''' the suffix-2 combo boxes.
    ''' </summary>
    Friend WithEvents ntxtoptions2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtfutures2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtdelivery2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtjobbing2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' grpldsubbrokerdetailes runs from 1 to 4, while the options, futures, delivery and jobbing
    ''' text editors here run only from 1 to 3 and slbm runs from 1 to 4.
    ''' </summary>
    Friend WithEvents grpldsubbrokerdetailes1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldsubbrokerdetailes2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldsubbrokerdetailes3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldsubbrokerdetailes4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldsubcode2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtoptions1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtfutures1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtdelivery1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtjobbing1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl31 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl32 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' These are ComboBoxEdit controls, so a selection comes back as an Object through EditValue
    ''' and must be converted before any numeric use.
    ''' </summary>
    Friend WithEvents lejobbing1per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents leoptions4per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lefutures4per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ledelivery4per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lejobbing4per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents leoptions3per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lefutures3per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl51 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' ntxtslbm4 is declared here without a leslbm4per to match it, unlike suffixes 1 to 3.
    ''' </summary>
    Friend WithEvents ntxtslbm4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leslbm3per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl50 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl49 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtslbm3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leslbm2per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl48 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl47 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtslbm2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leslbm1per As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl46 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl45 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtslbm1 As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Dim at class level makes a field Private, and reference-type fields start as Nothing, so
    ''' using one before it is assigned throws NullReferenceException.
    ''' </summary>
    Dim objconnection As LDconnection
    Dim objToolbar As LDToolBar
    Dim dtbBranch As DataTable
    Dim objLDcommonFunctions As LDcommonFunctions
    Dim dtSubBrokDetails As DataTable
    Dim dtBranchdetails As DataTable
    Dim dtClientInfo As DataTable
    Dim dtClientList As DataTable
    Dim dtImportDetails As DataTable
    Dim _clsvalidate As clsValidate
    ''' <summary>
    ''' String fields start as Nothing rather than an empty string; VB's = treats Nothing as equal
    ''' to "", but member calls such as Trim or Length on it throw.
    ''' </summary>
    Dim _susercode As String
    ''' <summary>
    ''' Boolean fields default to False, so each flag reads as not allowed until code sets it.
    ''' </summary>
    Dim bAllowAdd As Boolean
    Dim bAllowEdit As Boolean
    Dim bAllowDelete As Boolean
    Dim bAllowPrint As Boolean
    Dim bAllowSearch As Boolean
    Dim bAllowImport As Boolean
    Dim bAllowExport As Boolean
    Dim objtoboardbar As LDToolBar

    Dim objvalidation As clsValidate
    Dim Objtooltip As CCMToolTipCtrl
    ''' <summary>
    ''' filename, filepath and filetype are separate strings, so keeping them consistent with what
    ''' fpath returned depends on the code that assigns them.
    ''' </summary>
    Dim fpath As OpenFileDialog
    Dim filename As String
    Dim filepath As String
    Dim filetype As String
    ''' <summary>
    ''' A StreamReader held in a field keeps its file open across calls until it is closed or
    ''' disposed.
    ''' </summary>
    Dim objfilereader As StreamReader
    Dim line As String
    Dim sline As String
    Dim repoCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim sccommoderType As String
    Dim sccommodetypeFClient As String
    Dim sccommodetypeToClient As String
    Dim sccommodetypeClient As String
    Dim bFcli As Boolean
    Dim sstring As String
    Dim sfilter As String
    ''' <summary>
    ''' dtbclientlist is a DataSet, not a DataTable like dtbBranch, so its rows are reached through
    ''' its Tables collection.
    ''' </summary>
    Dim dtbclientlist As DataSet
    ''' <summary>
    ''' A Thread object can be started only once, so running the work again needs a new Thread
    ''' assigned to the field.
    ''' </summary>
    Dim THFrommain As Threading.Thread
    Dim THFromClientmain As Threading.Thread

End Class
