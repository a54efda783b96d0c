' Declares the designer-held part of a user control that inherits its request behaviour from
' UCRequestModuleBase. The DevExpress text boxes, lookups, labels and layout items hold nominee
' and guarantor entries: identifiers, email, share percentage, authentication mode, driving
' licence, passport number and a statement flag. Four private fields follow for state kept outside
' the designer: one LocationTrio for each party, a Binding and an AccountType.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCNomineeRequest
    Inherits WindowsApplication1.UCRequestModuleBase

    'Required by the Windows Form Designer

    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' Declaring the editors Friend WithEvents lets handlers in this class attach through Handles
    ''' clauses, and VB moves those handlers whenever a field is given a new control.
    ''' </summary>
    Friend WithEvents ntxtGuarUID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGuarVid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGuarEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGuarsharepercent As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleLabelItem33 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem32 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem34 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem35 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtnomuid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnomvid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnomsharepercent As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SimpleLabelItem37 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem36 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem38 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblauthmode As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents leauthmode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutCtrlAuthmode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldrivinglic As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ctxtnomdrivinglic As DevExpress.XtraEditors.TextEdit
    Friend WithEvents layoutctrldrivinglic As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblpassportno As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ntxtnompassportno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutCtrlPasportNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblholdingstmt As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents leNomStmtFlag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutCtrlHoldingstmt As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Nominee and guarantor each get their own LocationTrio, so changing one party's location data
    ''' leaves the other's alone. Dim at class level makes these fields Private, and with no New
    ''' they stay Nothing until assigned.
    ''' </summary>
    Dim NomineeILoctrio As LocationTrio
    Dim GuaILoctrio As LocationTrio

    ''' <summary>
    ''' This field starts as Nothing, so any member use before it is assigned throws
    ''' NullReferenceException.
    ''' </summary>
    Dim bind_dteNomDOB As Binding

    Dim accType As AccountType

End Class
