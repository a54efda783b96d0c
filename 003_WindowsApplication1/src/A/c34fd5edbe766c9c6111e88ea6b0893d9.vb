Imports WindowsApplication1
Namespace Global.A
Partial Friend Class c34fd5edbe766c9c6111e88ea6b0893d9
    Inherits DevExpress.XtraEditors.XtraForm

    Private c14dc4d9078dab3e9fad72f327397b567 As System.ComponentModel.IContainer
    Private cb4da220df974b8df60606ae6a473bf82 As String = String.Empty
    Private c4eba75ef880ac5c73971df0e88ed1198 As String = String.Empty
    Private c50a03fb68caa3265fe8536521111b878 As Boolean = False
    Private c891aa3dbc5bedcdbd6a008025baba44e As DevExpress.Spreadsheet.Worksheet = Nothing
    Private cf37a8655205904f13c7296e301205f30 As c55ed26c319a94a9f6ce649cd83cfe346 = Nothing

    Public Sub New()
        c0892f5de904e8705bba20765bf30d678()
        cdfa23fa30afa2f6a24e40f2d9b9d50f9()
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, meaning Dispose was called
        ' directly, not from the finalizer.
        If disposing Then
            If c14dc4d9078dab3e9fad72f327397b567 IsNot Nothing Then c14dc4d9078dab3e9fad72f327397b567.Dispose()
        End If
        ' The base form is disposed on both paths, whether or not the container exists.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
