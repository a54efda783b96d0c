' Declares part of a form class built on FrmLdBase that implements IZensatroOperation and
' IOperationRole. It holds designer-created grid columns, a check-box repository item, layout
' items and a text editor, plus private working state: a string array, a tilde delimiter constant,
' a CCMFileTransfer reference and two strings.
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet.Functions

Imports WindowsApplication1.DashboardCommon.CommonForms

Imports WindowsApplication1.DashboardCommon.CommonData
Imports WindowsApplication1.clsLayoutCtrlId
Imports CommonTYpe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these controls, and assigning a new
    ''' object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents colRetriveField As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGroupField As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repchkEditHidden As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutConverter1 As DevExpress.XtraLayout.Converter.LayoutConverter
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents grpFamilyProfileset As DevExpress.XtraLayout.LayoutControlGroup

    Friend WithEvents txtFamilyProfileCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem

    Private lDmasterdetails As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' This array stays Nothing until assigned, so indexing it before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private arrstring() As String
    ''' <summary>
    ''' As a Const, the tilde is inlined at each use and cannot change at run time.
    ''' </summary>
    Private Const tildadelimeter As String = "~"
    Private ccmFiletran As CCMFileTransfer
    Private txtStr As String
    Private tempFolder As String
    ''' <summary>
    ''' This is a Boolean field, so it starts as False until set.
    ''' </summary>
    Private iCountSelct As Boolean
End Class
