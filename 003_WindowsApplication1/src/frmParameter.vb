' Declares part of a DevExpress XtraForm: the designer's component container, two text editors,
' and private fields for data tables, a toolbar, helper objects and a flag.
Imports DevExpress.XtraEditors
Imports TORVEDOR.Methodology
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports CCMService.Entity

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmParameter
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declaring Handles clauses on these editors receive their events.
    ''' </summary>
    Friend WithEvents cTxtObvaliaLoginPass As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtObvaliaHostName As DevExpress.XtraEditors.TextEdit

    Dim BranchTable As DataTable
    Dim FirmTable As DataTable
    Dim ImportdateTable As DataTable
    Dim UserTable As DataTable
    Dim tls_Tool As LDToolBar
    Dim Info As LDcommonFunctions
    Dim dtClientcodeSeriesDtls As DataTable
    ''' <summary>
    ''' Holds a String, not a DataTable, despite the dt prefix.
    ''' </summary>
    Dim dtBranchDetail As String
    Dim MIsModify As Boolean
    Dim _objLDUtilityClass As TORVEDOR.clsUtility
End Class
