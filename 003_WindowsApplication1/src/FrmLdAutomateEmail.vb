' Declares the controls and private fields of a designer-generated partial form that derives from
' FrmLdBase and implements IZensatroOperation and IOperationRole. A layout control arranges the
' items, and bar dock controls frame the form. The report-detail grid has columns for report code,
' report name, email, a day count, a start date and a next due value. Image combo, spin and date
' repository editors are declared beside those columns. Per-instance state includes a pipe field
' separator, a file-transfer object, a log-on name and a company name.
Imports DevExpress.Data.Filtering
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmLdAutomateEmail
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    ''' <summary>
    ''' Container the designer uses for non-visual components that belong to this form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem

    ''' <summary>
    ''' The four dock controls mark the form edges where DevExpress bars can dock.
    ''' </summary>
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents grConReportDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwReportDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colReportCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReportName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colEmail As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are editor definitions that grid columns can reference for editing inside
    ''' cells, and WithEvents lets handlers attach to their events.
    ''' </summary>
    Friend WithEvents RepImgCboEmail As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents colDays As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepSpinDays As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents colStartDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepDateStartDt As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents colNextDue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem

#Region " Class Attributes "

    ''' <summary>
    ''' At class level, Dim declares a private instance field.
    ''' </summary>
    Dim LdMasterDetails As clsLdmasterdetails

    ''' <summary>
    ''' Compile-time constant, so every instance splits or joins fields on the same pipe character.
    ''' </summary>
    Private Const fieldSeparator As String = "|"
    Private mCCMFileTranfer As CCMFileTransfer
    Dim mlogOnName As String
    Private CompName As String

#End Region
End Class
