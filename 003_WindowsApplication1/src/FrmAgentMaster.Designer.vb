Partial Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private clsCompanySpecificMaster As TORVEDOR.clsCompanySpecificMaster = New TORVEDOR.clsCompanySpecificMaster()
    Private clsMasterLookup As TORVEDOR.clsMasterLookup = New TORVEDOR.clsMasterLookup()
    Private TB As LDToolBar = New LDToolBar()
    Dim dtTempRegionName As New DataTable
    Dim LDCom As LDcommonFunctions = New LDcommonFunctions()


End Class
