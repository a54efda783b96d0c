' Declares a DevExpress user control marked as designer-generated, with its check boxes, text
' boxes, lookup editor and layout items, plus four plain fields. Because the controls are declared
' WithEvents, Handles clauses anywhere in the class can attach handlers to their events.
Imports System.Runtime.ExceptionServices
Imports TORVEDOR
Imports TORVEDOR.UIBuilderHLPR
Imports System.Runtime.CompilerServices


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class UsrGenInfo
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkGenclminorflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkNomineeObtain As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkNomineeOptout As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtLocationCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkFreezeaccount As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' Despite the lbl prefix, these are LayoutControlItems, which in a DevExpress LayoutControl
    ''' wrap one control together with its caption and position.
    ''' </summary>
    Friend WithEvents lblLocationCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblFreezeaccount As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A LookUpEdit picks one row from a bound list, and its EditValue holds the selected key
    ''' rather than the shown text.
    ''' </summary>
    Friend WithEvents leNomAuthMode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnomineeAuthmode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtLongitude As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIPaddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLatitude As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblLongitude As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblIPaddress As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblLatitude As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtNomoptoutacknowledgeno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNomoptoutacknowledgeno As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Until they are assigned, argstr and status are Nothing and mintFilterRowHandle is 0.
    ''' </summary>
    Dim argstr As String
    Dim _cls As clsValidate
    Dim status As String
    Dim mintFilterRowHandle As Integer

End Class
