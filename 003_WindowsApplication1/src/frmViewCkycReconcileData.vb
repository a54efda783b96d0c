' Declares one part of a DevExpress form: vertical-grid editor rows and a category row that the
' designer wires up, plus private state made of strings, two DataTables, three Booleans and one
' TORVEDOR.clsMasterother instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewCkycReconcileData
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these rows through Handles clauses, and Friend
    ''' makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents EditorRow44 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow45 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow46 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow47 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow48 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow49 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    ''' <summary>
    ''' In XtraVerticalGrid, a CategoryRow is a header row that groups the rows placed under it.
    ''' </summary>
    Friend WithEvents CategoryRow5 As DevExpress.XtraVerticalGrid.Rows.CategoryRow
    Friend WithEvents EditorRow50 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow51 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow52 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow53 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow54 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow55 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow56 As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents EditorRow57 As DevExpress.XtraVerticalGrid.Rows.EditorRow

    Private sClientCode As String
    Private sCkycNumber As String
    ''' <summary>
    ''' Boolean fields start as False until something sets them.
    ''' </summary>
    Private authorisationAllowed As Boolean
    ''' <summary>
    ''' Both DataTables start as Nothing, so code must assign them before reading their rows.
    ''' </summary>
    Private ccmReconcile As DataTable
    Private ckycReconcile As DataTable
    Private ccmReconcileRowChosen As Boolean
    Private sLocation As String
    Private LDGDDetails As String
    Private ckycReconcileRowChosen As Boolean
    ''' <summary>
    ''' This reference also starts as Nothing until it is assigned.
    ''' </summary>
    Private clsMasterother As TORVEDOR.clsMasterother
End Class
