' Declares the control's DevExpress date and text editors, layout groups and items, grid columns
' with two option-type repository editors, and two validation providers, and keeps a
' ThirdPartyRequest in a private field. The constructor builds the designer layout first and then
' runs InitializeControls. Dispose releases the designer's component container before handing off
' to the base control.
Imports System.ComponentModel
Imports DevExpress.Utils.Commands
Imports ccmserviceentity
Imports CDSL_RequestModule.ThirdPartyMgmt
Imports CCMDXValidationProvider.CcmdxValidationProvider
Imports DevExpress.XtraBars.Docking2010.Customization
Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UCThirdPartyRequest
    Inherits UCRequestModuleBase
    Implements IDataOperations
    Implements IGridOperations

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DTPAuthorizationDate1 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cTxtTPAccType1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TabbedControlGroup7 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents colPoaId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CcmdxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents CcmdxValidationProvider2 As CCMDXValidationProvider
    Friend WithEvents colPoaOptionType As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Image combo and plain combo repository editors, presumably offered as in-place editors for
    ''' grid cells.
    ''' </summary>
    Friend WithEvents repimgpoaoptiontype As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents repcbopoaoptiontype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    Private tppRequest As ThirdPartyRequest

    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so every designer-created editor and layout item already
        ' exists when InitializeControls touches them.
        InitializeControls()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the container when it was never created; on the finalizer path (disposing
        ' False) managed components are left alone.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' Always reached, so the base control still frees its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
