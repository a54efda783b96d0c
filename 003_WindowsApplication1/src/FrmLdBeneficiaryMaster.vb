' Declares the field part of a partial DevExpress XtraForm class that implements IMenuDetails. It
' holds the layout items, the beneficiary grid and its in-place repository editors, a checked
' combo box and two check boxes, plus private data tables, helper objects and string state. None
' of these fields has an initializer, so each starts as Nothing, and the Boolean as False, until
' it is assigned.
Imports DevExpress.XtraEditors.Controls
Imports LdSchil.LogFile
Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Ccm
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.EnumCCM
Imports System.Deployment.Internal.CodeSigning
Imports DevExpress.XtraReports.Serialization.Soap
Imports CCMService.Entity.ResClass

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLdBeneficiaryMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConBeneficiaryDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwBenefiaryAcc As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Repository items hold editor settings that grid columns use for in-place editing, so one
    ''' item can serve several columns.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemSearchLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSearchLookUpEdit
    Friend WithEvents RepositoryItemSearchLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' A CheckedComboBoxEdit lets the user tick several items at once, so its selection can hold
    ''' more than one firm.
    ''' </summary>
    Friend WithEvents CmbFirmName As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ChkPledgeAccount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkCMaccount As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Class-level Dim fields are Private, the same access as objLDToolBar's explicit Private.
    ''' </summary>
    Dim objLDDLL As clsLdmasterdetails
    Private objLDToolBar As LDToolBar
    ''' <summary>
    ''' blnFlag starts False.
    ''' </summary>
    Dim blnFlag As Boolean

    Dim dtProductCategory As DataTable
    Dim dtAccountType As DataTable
    Dim objcommon As LDcommonFunctions
    Dim dtSelFirmNumber As DataTable

    ''' <summary>
    ''' Xmldata, strData and strResult start as Nothing, so code that reads them before they are
    ''' assigned must handle Nothing.
    ''' </summary>
    Dim Xmldata As String

    Dim CustomTooltipCont As CCMToolTipCtrl
    Dim strData As String

    Dim TransModeTable As DataTable
    Dim strResult As String
End Class
