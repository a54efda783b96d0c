' Declares one part of a partial DevExpress form class: its buttons, text and picture editors,
' panels, a split container, a grid with its columns and check-box editor, and private tables, a
' flag and strings for working state.
Imports TORVEDOR.LDCCMDTO
Imports TORVEDOR.LDCCMDAL
Imports CCMService.Common

Imports CCMService.Entity.BO
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in any part of this partial class handle these controls' events
    ''' through Handles clauses, and Friend makes the controls reachable from the whole assembly.
    ''' </summary>
    Friend WithEvents cmdRefresh As SimpleButton
    Friend WithEvents LabelControl1 As LabelControl
    Friend WithEvents ctxtMaker As TextEdit
    Friend WithEvents PanelControl5 As PanelControl
    Friend WithEvents SplitContainerControl1 As SplitContainerControl
    Friend WithEvents PanelControl2 As PanelControl
    Friend WithEvents PanelControl3 As PanelControl
    Friend WithEvents PanelControl4 As PanelControl
    Friend WithEvents grConReTransmit As GridControl
    Friend WithEvents grVwReTransmit As GridView
    Friend WithEvents CCLIENTCODE As GridColumn
    Friend WithEvents CCLIENTNAME As GridColumn
    Friend WithEvents CCHK1 As GridColumn
    Friend WithEvents RepositoryTransmit As RepositoryItemCheckEdit
    Friend WithEvents Status As GridColumn
    Friend WithEvents commonno As GridColumn
    Friend WithEvents Actype As GridColumn
    Friend WithEvents Tdate As GridColumn
    Friend WithEvents GridColumn6 As GridColumn
    Friend WithEvents GridColumn5 As GridColumn
    Friend WithEvents GridView2 As GridView
    Friend WithEvents picCDSLBoSignature As PictureEdit
    Friend WithEvents PanelControl7 As PanelControl
    Friend WithEvents PanelControl6 As PanelControl

    ''' <summary>
    ''' Plain Private fields, unlike the controls above, cannot be bound with Handles.
    ''' </summary>
    Private objcommon As LDcommonFunctions

    ''' <summary>
    ''' Starts as False until some code sets it.
    ''' </summary>
    Private cvcl_flagamt As Boolean

    ''' <summary>
    ''' These DataTable fields start as Nothing, so any read before assignment must check for that.
    ''' </summary>
    Private tmpMkrChkrData As DataTable
    Private tmpBranchdatatable As DataTable
    Private tmpFamilydatatable As DataTable
    Private tmpSbroker As DataTable

    ''' <summary>
    ''' Starts at zero; the String fields below start as Nothing.
    ''' </summary>
    Private tmpMax As Integer
    Private tmpFilterClientid As String
    Private tmpFilterClientname As String
    Private tmpFilterBrokerage As String
    Private tmpFilterTransDP As String

End Class
