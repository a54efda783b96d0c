' Partial form class that holds per-instance state shared by its other parts: toolbar, connection,
' a data table, common helpers, mode flags and identifying strings. The constructor shows the wait
' form before building controls, and Dispose frees designer components before the base form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports LDplCommonModule

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmldNbfcPoaslipbook
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private ldToolbar As New LDToolBar
    Private LDconnection As New LDconnection
    Private dtblCust As New DataTable
    Private ld_cmnFunc As New LDcommonFunctions

    Private blnEditmode As Boolean

    Private blnAddmode As Boolean = False

    Private strFormMode As String
    Private strClientCode As String = ""
    Private strControl As String = ""
    Private intFirmNumber As Integer = 0
    Private strId As String = ""
    Dim ldMasDet As New TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' The wait form is raised before InitializeComponent, so it is visible while the controls are
    ''' created.
    ''' </summary>
    Public Sub New()
        'Showing waitform until all data gets loaded
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, and only when the designer created a
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
