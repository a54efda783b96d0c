' Form that sets up its wait form and then builds its controls on construction, and releases its
' component container only on explicit disposal.
Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Dim LDMasterdetails As New TORVEDOR.clsLdmasterdetails
    Private LDtoolBar As New LDToolBar
    Dim LDcon As New LDconnection
    Dim LDcommonFunction As New LDcommonFunctions
    Dim dttable As New DataTable
    Dim dttable1 As New DataTable
    Dim DELid As Integer = 0

    Public Sub New()
        ' Sets the WaitForm flag for this form before InitializeComponent runs.
        WaitForm.Instance("", Me) = True
        initializecomponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only on an explicit Dispose call and only if it
        ' exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
