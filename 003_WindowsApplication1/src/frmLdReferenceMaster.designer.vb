Partial Class frmLdReferenceMaster
    Inherits FrmLdBase

    Private components As System.ComponentModel.IContainer
    Dim mObjLDMasterdetails As New TORVEDOR.clsLdmasterdetails
    Dim mobjMasterlookup As New TORVEDOR.clsMasterLookup
    Dim mobjclientmaster As New TORVEDOR.clsClientMaster
    Dim MlabelRole1 As LocationTrio = Nothing
    Public mcldaadharnumber As String = ""
    Public mcldmaskaadharnumber As String = ""
    Public mcFATCAaadharnumber As String = ""
    Public mcFATCAmaskaadharnumber As String = ""

    Public Sub New()
        InitializeComponent()
        ApplyFormSettings()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
