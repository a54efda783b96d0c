' Declares the fields of a DevExpress form built from vertical-grid rows: three category rows and
' forty-four editor rows, plus report and helper objects, a tooltip control, a data table, two
' flags and a grid reference. Every grid row is declared WithEvents, so methods of this class can
' attach to its events with Handles clauses, and assigning a new row to the field moves those
' attachments to it. Because the class is Partial, these fields are state shared by every part of
' it.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds Nothing until assigned, so any code that reads it must allow for that.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' In declaration order, CategoryRow9 precedes EditorRow81 to EditorRow90, CategoryRow10
    ''' precedes EditorRow91 to EditorRow101, and CategoryRow11 precedes EditorRow102 to
    ''' EditorRow124; the order of these declarations does not place the rows in the grid.
    ''' </summary>
    Friend WithEvents CategoryRow9 As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents EditorRow81 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow82 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow83 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow84 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow85 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow86 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow87 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow88 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow89 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow90 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents CategoryRow10 As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents EditorRow91 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow92 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow93 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow94 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow95 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow96 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow97 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow98 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow99 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow100 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow101 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents CategoryRow11 As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents EditorRow102 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow103 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow104 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow105 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow106 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow107 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow108 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow109 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow110 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow111 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow112 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow113 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow114 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow115 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow116 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow117 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow118 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow119 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow120 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow121 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow122 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow123 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow124 As DevExpress.XtraVerticalGrid.Rows.EditorRow

    ''' <summary>
    ''' Both helper fields start as Nothing, so their members can't be used until the class assigns
    ''' instances.
    ''' </summary>
    Private reportHelperobj As ReportHelper
    Private helperobj As FrmDailydataverify_Helper
    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so this field, IsEdit and isnwClick are as
    ''' private as the fields marked Private.
    ''' </summary>
    Dim ctrltooltp As CCMToolTipCtrl
    ''' <summary>
    ''' Starts as Nothing until a table is assigned.
    ''' </summary>
    Private m_dt As DataTable
    ''' <summary>
    ''' Both Boolean flags start False until some method sets them.
    ''' </summary>
    Dim IsEdit As Boolean

    Dim isnwClick As Boolean
    ''' <summary>
    ''' Typed as the general VGridControl, so it can refer to any vertical grid.
    ''' </summary>
    Private mnuvertgrid As VGridControl

End Class
