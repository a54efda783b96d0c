' Designer half of a DevExpress form: the constructor builds its controls, disposal frees the
' component container, and private fields hold four data tables, a helper and closing flags.
Option Compare Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skips the container when Dispose runs from a finalizer or no components were created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Private Property Form_Purpose As frmClientUnverify.FormPurpose
    Dim moLdcommFunc As New LDcommonFunctions
    Dim moClientVerify As New DataTable
    Dim moLDBackOffice As New DataTable
    Dim moCDSL As New DataTable
    Dim moNSDL As New DataTable
    Private mbFormClose As Boolean
    Dim IsExiting As Boolean = False
    Dim mCucat As String
End Class
