' Declares one part of a partial DevExpress XtraForm class: the layout items, bar manager and dock
' controls, style controllers and editors the form displays, plus form-level fields for query
' text, error flags, data tables and helper objects. No methods appear here, so each field holds
' its default value, Nothing or False, until other code of the class assigns it.
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses attach to these controls, and assigning a new
    ''' object to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControl5 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImageCollectionNewM As DevExpress.Utils.ImageCollection
    ''' <summary>
    ''' The four barDockControl fields below are the edges of the form where this manager's bars,
    ''' such as Bar1, can dock.
    ''' </summary>
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' A CheckedComboBoxEdit lets the user tick several items at once, so this editor can hold more
    ''' than one firm.
    ''' </summary>
    Friend WithEvents CmbFirmName As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ctxtterminalcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents cmbCMCode As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' A class-level Dim is Private, so these fields are visible only inside this class.
    ''' </summary>
    Dim objLDToolBar As LDToolBar
    Dim DtCdsl As DataTable
    Dim LDToolTip As CCMToolTipCtrl
    ''' <summary>
    ''' Both names take the trailing As String, so strQuery1 is a String as well.
    ''' </summary>
    Dim strQuery, strQuery1 As String

    ''' <summary>
    ''' Both flags start False.
    ''' </summary>
    Dim blnisError As Boolean
    Dim blnValidateError As Boolean

#Region "declaration Global variable"

    Dim objcomm As LDcommonFunctions
    Dim dtFirm As DataTable
    Dim dtExchange As DataTable

    Dim strfirmname As String
    Dim strFirmdesc As String
    Dim strExCode As String
    Dim mExchange As String
    Dim CustodianMasterData As clsLdmasterdetails

#End Region
End Class
