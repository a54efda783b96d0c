' Declares the fields of a DevExpress XtraUserControl in this part of the class: eight text
' editors, two lookup editors, four check boxes, a validation provider and the layout items that
' place them. It also holds one clsValidate instance. The constructor builds the controls, and
' Dispose releases the designer's component container.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class usrNomineeDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets other code in the assembly reach these editors and lets Handles
    ''' clauses in the class bind to their events.
    ''' </summary>
    Friend WithEvents ntxtGuarMobNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtGuarPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtGuarResNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGuarCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGuarAdd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGuarAdd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtNomEmail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents legurnomstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lenomstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtGuarRelation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents chkSameAsPerm As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkSameAsCorr As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkSameAsPermNg As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSameAsCorrng As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The empty space items take up unused room in the layout so the items around them keep their
    ''' positions.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Created by a field initializer, so it exists once per control instance and is ready before
    ''' InitializeComponent runs in the constructor.
    ''' </summary>
    Dim objv As New clsValidate

    ''' <summary>
    ''' Initialization code must go after InitializeComponent, because the WithEvents fields above
    ''' are Nothing until they are assigned.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container can be Nothing when no non-visual components were added.
        ' Disposing is False on the finalizer path, and managed objects must not be touched there.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the XtraUserControl can release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
