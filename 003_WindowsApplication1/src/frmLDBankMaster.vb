' Declares the DevExpress editors and layout items of a form derived from FrmLdBase, plus a few
' private values it keeps. The form also implements IZensatroOperation and IOperationRole. Each
' control sits in a WithEvents field, so Handles clauses in this class can bind to its events.
#Region "---imports---"
Imports System
Imports DevExpress.Pdf.Native.BouncyCastle.Utilities
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.clsLdmasterdetails
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports TORVEDOR
Imports WindowsApplication1.LocationTrio
Imports System.Security.Cryptography
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraBars.ToolbarForm

#End Region

Partial Public Class frmLDBankMaster : Inherits FrmLdBase : Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Typed as System.ComponentModel.IContainer, the standard type for grouping components so they
    ''' can be disposed together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the assembly. WithEvents moves any
    ''' Handles-bound handlers to the new object whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents ChkMapping As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cTxtODINBankC As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents cTxtLienCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem12 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem13 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem15 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckEdit2 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkAtomBank As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtcommonifsccode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtatombankcode As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' LookUpEdit lets the user pick a value from a bound list rather than type free text, unlike
    ''' the TextEdit fields around it.
    ''' </summary>
    Friend WithEvents lealphaaccount As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Simplelabelbutton18 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Simplelabelbutton16 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Simplelabelbutton17 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleLabelItem14 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents leasbaaccount As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Although named like a limit, this is a plain TextEdit, so its value arrives as text and must
    ''' be converted before any numeric use.
    ''' </summary>
    Friend WithEvents ntxtRTGSValueLimit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleLabelItem16 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem

#Region "---variables---"
    ''' <summary>
    ''' These private fields start as Nothing, so code reading them must allow for Nothing until
    ''' they are assigned.
    ''' </summary>
    Private oLdMasterDetails As TORVEDOR.clsLdmasterdetails
    Private cLdType As String
    Private LdAccNo As String
    Private objLocation As LocationTrio
#End Region

#Region "---properties---"
    ''' <summary>
    ''' This is a public field, not a property, despite its region name; it defaults to False unless
    ''' a caller assigns it.
    ''' </summary>
    Public mbcalledfrommultifirm As Boolean
#End Region

End Class
