' Declares part of a DevExpress form class that keeps data tables, helper objects and flags as
' per-instance fields and exposes nine public events that other objects can subscribe to.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.Drawing
Imports TORVEDOR
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.Spreadsheet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLDfamilymaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared with Dim at class level are Private, so only this class (across its partial
    ''' parts) can reach them; each starts as Nothing, except the Integer at zero and the Boolean at
    ''' False.
    ''' </summary>
    Dim objclsLdmasterdetails As clsLdmasterdetails
    Dim objtoolbar As LDToolBar
    Dim ldtblcommon As DataTable
    Dim ldmasterddata As DataTable
    Dim ldreldata As DataTable
    Dim objLDcommon As LDcommonFunctions
    Dim objToolTipCtrl As CCMToolTipCtrl
    Dim FirmName As Integer
    Dim Parentfirmname As String
    Dim UnLockFamilyMaster As Boolean

    ''' <summary>
    ''' Each event takes its handler signature from its named delegate type; subscribers attach with
    ''' AddHandler or through a WithEvents variable and a Handles clause.
    ''' </summary>
    Public Event FamilyMasterEvent1 As FamilyMasterEvent1EventHandler
    Public Event FamilyMasterEvent2 As FamilyMasterEvent2EventHandler
    Public Event FamilyMasterEvent3 As FamilyMasterEvent3EventHandler
    Public Event FamilyMasterEvent4 As FamilyMasterEvent4EventHandler
    Public Event FamilyMasterEvent5 As FamilyMasterEvent5EventHandler
    Public Event FamilyMasterEvent6 As FamilyMasterEvent6EventHandler
    Public Event FamilyMasterEvent7 As FamilyMasterEvent7EventHandler
    Public Event FamilyMasterEvent8 As FamilyMasterEvent8EventHandler
    Public Event FamilyMasterEvent9 As FamilyMasterEvent9EventHandler

End Class
