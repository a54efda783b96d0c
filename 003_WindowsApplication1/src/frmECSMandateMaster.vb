' Declares the designer-side part of a DevExpress XtraForm that implements IMenuDetails. It holds
' the form's editors: lookups for debit type and bank account type, a status combo box, a verify
' check box and a text box, each except Leboid paired with a layout item that places it. Empty
' space items act as spacers. Private fields keep the form's working state, and nine public events
' each use their own handler delegate type.
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Math
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmECSMandateMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem12 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' Each LookUpEdit or ComboBoxEdit here is paired with the LayoutControlItem declared right
    ''' after it, which hosts it inside the layout control.
    ''' </summary>
    Friend WithEvents Ledebittype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Lbldebittype As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Lebankacctype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Lblbankacctype As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Cmbstatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents Lblstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem11 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Chkverify As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LblVerify As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Leboid As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' These are declared at class scope, so all members of this partial class share one toolbar,
    ''' one data table and one helper object rather than building locals.
    ''' </summary>
    Dim LDTB As LDToolBar
    Dim dtMandate As System.Data.DataTable
    Dim LDL As LDcommonFunctions
    Dim mIsEditMode As Boolean

    ''' <summary>
    ''' Each event has a distinct delegate type, and raising one does nothing unless a subscriber
    ''' has attached through AddHandler or Handles.
    ''' </summary>
    Public Event FormEvent1 As FormEvent1EventHandler
    Public Event FormEvent2 As FormEvent2EventHandler
    Public Event FormEvent3 As FormEvent3EventHandler
    Public Event FormEvent4 As FormEvent4EventHandler
    Public Event FormEvent5 As FormEvent5EventHandler
    Public Event FormEvent6 As FormEvent6EventHandler
    Public Event FormEvent7 As FormEvent7EventHandler
    Public Event FormEvent8 As FormEvent8EventHandler
    Public Event FormEvent9 As FormEvent9EventHandler

    ''' <summary>
    ''' Every field below starts at its type's default (False, Nothing or 0) until code assigns it.
    ''' strEMID and strUName are Integer despite their prefix, so they hold numbers, not text.
    ''' </summary>
    Private m_blnIsFormLoading As Boolean
    Dim strid As String
    Dim strClientId As String
    Dim strstatus As String
    Dim intstatus As Integer
    Dim strEMID As Integer
    Dim objEmaster As clsMasterother
    Dim objMaster As clsMasterLookup
    Dim strUName As Integer
    Dim strTYU As String
    Dim strsrv As String
    Dim strEAtt As String
    Dim strpkey As String
    Dim Flagverify As Boolean

End Class
