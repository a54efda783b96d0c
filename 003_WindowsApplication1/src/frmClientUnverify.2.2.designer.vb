Partial Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm


    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccCheckController As DevExpress.XtraEditors.StyleController

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Dim moLdcommFunc As New LDcommonFunctions
    Dim moClientVerify As New DataTable
    Dim moLDBackOffice As New DataTable
    Dim moCDSL As New DataTable
    Dim moNSDL As New DataTable
    Private mbFormClose As Boolean
    Dim IsExiting As Boolean = False
    Dim mCucat As String
End Class
