' Holds the designer-side half of a partial DevExpress XtraForm that implements IMenuDetails: its
' helper fields, a constructor that sets a WaitForm entry before building controls, and a Dispose
' override that releases the designer component container.
Imports TORVEDOR
Imports DevExpress.XtraBars
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSubProductMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private components As System.ComponentModel.IContainer

#Region "Local Variables"

    Private clstool As New LDToolBar
    Private dtTablecsv As New DataTable
    Dim obj As New LDcommonFunctions
    Private StrKey As String
    Private blnFlag As Boolean
    Dim OBJFRMSUBPRODUCTMASTER As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother()

#End Region

    Public Sub New()
        ' Runs before InitializeComponent, so this WaitForm entry is set before any designer
        ' controls exist.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The AndAlso check skips disposal when components was never created or when called with
        ' disposing False.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
