' Declares the controls and working state of a DevExpress XtraForm: a BarManager with one bar and
' four dock controls, an image collection, two layout controls arranging text, spin, lookup and
' check editors with labels, two grid controls with two grid views, and two style controllers.
' Every control field is Friend WithEvents, so handlers in the class can bind to it with Handles
' clauses, and reassigning a field moves those bindings to the new control. Below the controls sit
' plain fields holding tables, flags, ids and tooltip controls that live as long as the form.
Imports DevExpress.XtraBars
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A BarManager docks its bars into dock controls at the form edges, so the four BarDockControl
    ''' fields below give it one area per side: top, bottom, left and right.
    ''' </summary>
    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents MainBar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    ''' <summary>
    ''' An ImageCollection hands out images by index, so any item bound to it by ImageIndex shows
    ''' whatever sits at that position; inserting or removing entries shifts the icons of later
    ''' items.
    ''' </summary>
    Friend WithEvents imgReferenceMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' A SpinEdit reports its number through Value as a Decimal, so reading it into an Integer
    ''' needs a conversion.
    ''' </summary>
    Friend WithEvents SpContractPeriod As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents cTxtBaseUnit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtContractMul As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' A LookUpEdit's EditValue holds the value-member field of the chosen row, not the displayed
    ''' text, and stays empty until a row is picked.
    ''' </summary>
    Friend WithEvents LeInstrumentType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cTxtSearchCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtFoUnderlying As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtReuters As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtBloomberg As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtCUSIP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtSeedol As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A GridControl draws its data through a view; columns, the focused row and the selection live
    ''' on a GridView, so row-level work goes through the view rather than the control.
    ''' </summary>
    Friend WithEvents grConDerivativesMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwDerivativesMast As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cTxtDPrice As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtDenom As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConFirmNumber As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwFirmNumber As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Editors that point at a StyleController take its appearance, so changing one of these two
    ''' controllers restyles every editor linked to it at once.
    ''' </summary>
    Friend WithEvents StyleControllerText As DevExpress.XtraEditors.StyleController
    Friend WithEvents StyleControllerLabel As DevExpress.XtraEditors.StyleController
    Friend WithEvents LayoutControlItem55 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkPhysical As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem56 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtShortScripName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem57 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' An EmptySpaceItem reserves layout space without hosting a control.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtClearingCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem59 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtexchangetoken As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem60 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtBSEFTradingCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Class-level Dim fields are Private and start as Nothing for objects, strings and tables, 0
    ''' for Integers and False for Booleans, so any code reading them must cope with those values
    ''' before first assignment.
    ''' </summary>
    Dim objclsLDMaster As TORVEDOR.clsLdmasterdetails
    Dim objLDtoolbar As LDToolBar
    Dim objLdcommonfunctions As LDcommonFunctions
    Dim dtgrdcompdeposit As DataTable
    Dim vpsecid As Integer
    Dim FormFocus As Boolean
    ''' <summary>
    ''' The access flags here and below are Strings rather than Booleans, so every test on them
    ''' compares text.
    ''' </summary>
    Dim checkFormAccess As String
    Dim checkFormdelete As String
    Dim CommandPrimaryKey As String
    ''' <summary>
    ''' _tooltips and tooltipCtrl are separate CCMToolTipCtrl fields; assigning one leaves the other
    ''' unchanged.
    ''' </summary>
    Private _tooltips As CCMToolTipCtrl
    Dim checkauthorityFlag As String
    Dim curPan As String
    Dim checkFormEdit As String
    Dim downloaddt As DataTable
    Dim DMtDt As DataTable
    Dim LeInstrumentTypeTempdt As DataTable
    Dim cashsearchemptytempdt As DataTable
    Dim Checkcode As Integer
    Dim tooltipCtrl As CCMToolTipCtrl
    Dim leInstrumentTypedt As DataTable
    Dim cashsearchcodedt As DataTable
    ''' <summary>
    ''' DataTable is a reference type, so assigning one of these table fields from another makes
    ''' both name the same table, and row changes through either show in both.
    ''' </summary>
    Dim cashsearchcodedtAll As DataTable
    Dim CheckBoundExcel As String
    ''' <summary>
    ''' vpSrId is a String, unlike the Integer vpsecid, so it starts as Nothing rather than 0 and
    ''' comparing it with a number needs an explicit conversion.
    ''' </summary>
    Private vpSrId As String

End Class
