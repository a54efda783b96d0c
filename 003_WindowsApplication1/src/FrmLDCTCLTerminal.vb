' Partial XtraForm class holding the form's helper objects and lookup tables, all created with
' each instance. The constructor sets the WaitForm entry for this form to True before
' InitializeComponent builds the controls, and Dispose frees the designer container before the
' base form cleans up.
Imports System.ComponentModel
Imports CCMService.Entity
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports WindowsApplication1.NCR_CustomerCallDisplay
Imports System.Text.Json
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    Dim m_ldcfDetails As TORVEDOR.clsLdmasterdetails = New TORVEDOR.clsLdmasterdetails()
    Dim ToolBar As LDToolBar = New LDToolBar
    Dim LD_CommonFunctions As New LDcommonFunctions
    Dim DtLookup As DataTable = New DataTable
    Dim dtToolTipList As DataTable = New DataTable
    Dim s_Tooltip As CCMToolTipCtrl = New CCMToolTipCtrl
    Dim dtFirstLookup As DataTable = New DataTable
    Dim dtmul As DataTable = New DataTable

    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed parts are released only on an explicit dispose, and the Nothing check covers
        ' forms whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
