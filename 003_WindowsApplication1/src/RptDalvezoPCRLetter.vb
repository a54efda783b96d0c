' A DevExpress report class whose constructor builds its layout through InitializeComponent, and
' whose Dispose releases the components container before the base report's own cleanup.
Imports DevExpress.XtraReports.UI
Imports TORVEDOR.LDCCMC
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Partial Public Class RptDalvezoPCRLetter
    Inherits DevExpress.XtraReports.UI.XtraReport


    Dim marrReg As New ArrayList
    Dim msDateFrom As String = ""
    Dim msDateTo As String = ""

    Dim mskodeterm As String = ""
    Dim mskodedalvezo As String = ""

    Dim msprepare As String = ""
    Public moDataset As New DataSet
    Dim marglist As New ArrayList
    Dim mloList As New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not during finalization; the
        ' Nothing check covers an absent container.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
