' Declares part of a DevExpress XtraForm that implements IMenuDetails. It holds a run of designer
' layout items that arrange the form's controls, then form-level state fields and nine public
' events. The layout items are Friend WithEvents, so other code in the assembly can reach them and
' Handles clauses can bind to their events. The state fields are class-level Dim declarations,
' which are Private inside a class, and none has an initializer, so each starts at its type's
' default until assigned. Because the class is Partial, these members merge with any other
' declarations of frmLDDebarredEntityMaster in the same assembly into one type.
Imports System.ComponentModel
Imports DevExpress.Docs
Imports DevExpress.Parts
Imports DevExpress.XtraEditors.DXErrorProvider
Imports TORVEDOR.clsLdmasterdetails
Imports DevExpress.Office.Crypto
Imports TORVEDOR
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The numeric suffixes skip values and appear out of order, so they say nothing about where an
    ''' item sits on the form. WithEvents binding goes by field name, so renaming an item means
    ''' updating every reference to it, including any Handles clause.
    ''' </summary>
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem49 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem50 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem51 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem52 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' EmptySpaceItem entries only pad the layout, and SimpleLabelItem entries show text without
    ''' hosting an editor, so neither kind holds user input.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem53 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem54 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem55 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem56 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem57 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem58 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem59 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem60 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem11 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem12 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem13 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem14 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem15 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem18 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem19 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem17 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Both helper objects start as Nothing, so calling a member on either before it is assigned
    ''' throws a NullReferenceException.
    ''' </summary>
    Dim clsDebEntity As TORVEDOR.clsLdmasterdetails
    Dim ComFunction As LDcommonFunctions
    Dim ToolBar As LDToolBar
    ''' <summary>
    ''' The three DataTable fields also start as Nothing, so they must be created or filled before
    ''' their Rows or Columns are read.
    ''' </summary>
    Dim m_dtDdl As DataTable
    Dim dtAllClients As DataTable
    Dim dtPostData As DataTable
    Dim css As String
    ''' <summary>
    ''' Each event is typed by its own named delegate, so an attached handler must match that
    ''' delegate's signature. RaiseEvent on an event with no handlers attached does nothing rather
    ''' than failing.
    ''' </summary>
    Public Event EntitySaved As EntitySavedEventHandler
    Public Event EntityDeleted As EntityDeletedEventHandler
    Public Event EntityLoaded As EntityLoadedEventHandler
    Public Event EntityCleared As EntityClearedEventHandler
    Public Event EntityVerified As EntityVerifiedEventHandler
    Public Event PanVerified As PanVerifiedEventHandler
    Public Event ClientSelected As ClientSelectedEventHandler
    Public Event FirmSelected As FirmSelectedEventHandler
    Public Event CitySelected As CitySelectedEventHandler
    ''' <summary>
    ''' Starts as False until assigned.
    ''' </summary>
    Dim m_blnReadStatus As Boolean
    Dim tooltip As CCMToolTipCtrl
    ''' <summary>
    ''' Exchange and the three code strings below start as Nothing rather than an empty string.
    ''' String.IsNullOrEmpty covers both states when checking whether one has been set.
    ''' </summary>
    Dim Exchange As String
    Dim dtDebEntityDetails As DataTable
    ''' <summary>
    ''' Starts at 0, so a comparison against 0 cannot tell an unassigned ID from a real ID of 0.
    ''' </summary>
    Dim EntityID As Integer
    Dim ClientCode As String
    Dim BranchCode As String
    Dim SubBrokerCode As String
    ''' <summary>
    ''' Starts as False, the Boolean default, until code sets it.
    ''' </summary>
    Dim Validation As Boolean
End Class
