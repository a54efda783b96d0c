' Declares the DevExpress editor, layout and behavior controls that one part of this form uses for
' tax residence, tax-pay ID, tax-pay reason, remark and citizenship entry. It also declares
' private fields for four helper objects and a failure-message string. The form derives from
' FrmLdBase and implements IZensatroOperation and IOperationRole. Every control is Friend
' WithEvents, so any Handles clause in the class can bind to it and other code in the same
' assembly can reach it.
Imports TORVEDOR
Imports CCMService.Entity

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports CCMService.Authentication

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    'Required by the Windows Form Designer

    Friend WithEvents leFatcaIDType As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one moves its Handles-bound
    ''' event handlers from the old instance to the new one; setting a field to Nothing leaves those
    ''' handlers attached to no control.
    ''' </summary>
    Friend WithEvents leTaxPayReason5 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leTaxPayReason4 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leTaxPayReason3 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leTaxPayReason2 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leTaxPayReason1 As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' The remark, like the tax-pay IDs below, is a free-text TextEdit rather than a LookUpEdit, so
    ''' its value is typed rather than picked from a bound list.
    ''' </summary>
    Friend WithEvents ctxtFatcaTaxpay1remark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxPayID5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxPayID4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxPayID3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxPayID2 As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Tax residence uses LookUpEdit, so its value comes from whatever data source the lookup is
    ''' bound to rather than from free typing.
    ''' </summary>
    Friend WithEvents leFatcaTaxResidence5 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTaxResidence4 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTaxResidence3 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leFatcaTaxResidence2 As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' The order of these declarations does not affect on-screen placement; item 40 is declared
    ''' after 45 without changing where it appears, since position comes from each item's layout
    ''' settings.
    ''' </summary>
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem49 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem50 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem51 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem52 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem53 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem54 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem55 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' SimpleLabelItem shows caption text in the layout without hosting an editor, so these labels
    ''' carry no value of their own.
    ''' </summary>
    Friend WithEvents SimpleLabelItem33 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem34 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem35 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem36 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem37 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem38 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem39 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem40 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem41 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem42 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem43 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem44 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem45 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem46 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem47 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem48 As DevExpress.XtraLayout.SimpleLabelItem
    ''' <summary>
    ''' A LayoutControlGroup gathers layout items so they are arranged, shown or hidden together.
    ''' </summary>
    Friend WithEvents LayoutControlGroup10 As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' Fills layout space without hosting a control.
    ''' </summary>
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' BehaviorManager is the DevExpress component that attaches extra behaviors to controls on the
    ''' form.
    ''' </summary>
    Friend WithEvents BehaviorManager1 As DevExpress.Utils.Behaviors.BehaviorManager
    ''' <summary>
    ''' Citizenship is a plain TextEdit, unlike the lookup-based tax-residence fields.
    ''' </summary>
    Friend WithEvents ctxtcitizenship As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Dim at class level declares private fields, so these objects are reachable only inside this
    ''' class and hold Nothing until assigned.
    ''' </summary>
    Dim gclsclsLdmasterdetails As clsLdmasterdetails
    Dim gclsClsMasterLookup As clsMasterLookup
    Dim gclsclientmaster As clsClientMaster
    Dim gclsLocationTrio As LocationTrio
    ''' <summary>
    ''' Holds Nothing until assigned; VB string comparison treats Nothing as equal to an empty
    ''' string, but calling a member on it while Nothing throws a NullReferenceException.
    ''' </summary>
    Dim strActionFail As String

End Class
