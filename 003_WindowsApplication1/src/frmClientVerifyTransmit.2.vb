' Declares the state and lifetime handling for a DevExpress form: helper objects, working tables
' and strings, and the designer component container. The constructor builds the designer controls
' first, and Dispose releases the container before handing off to the base form's cleanup.
#Region "Imports"
Imports AxThumbnailLib
Imports AxScanLib
Imports CCMService.Entity
Imports System.Drawing.Printing
#End Region

Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private componentContainer As System.ComponentModel.IContainer

    ''' <summary>
    ''' One helper instance of each kind is created with the form and lives for its whole lifetime.
    ''' </summary>
    Private moLdCommonFunc As LDcommonFunctions = New LDcommonFunctions
    Private moValidator As clsValidate = New clsValidate

    Private mbExitRequested As Boolean = False

    ''' <summary>
    ''' These tables and strings start empty rather than Nothing, so reading them before anything is
    ''' loaded yields zero rows or an empty string instead of a null reference.
    ''' </summary>
    Private c425db5f8f1763f666f7a99cd17913722 As DataTable = New DataTable
    Private c16575829a7dc07128b6daeeb6facf654 As DataTable = New DataTable
    Private c57eb98141a4a671983bcb7daade90437 As DataTable = New DataTable
    Private cbff8949506f2b53f08d8e98728566d11 As DataTable = New DataTable
    Private cfa2bf85928d922aefdca9976f565ae2e As String = ""
    Private cb5cd2f53bfde26fe080f2ee840c2474f As String = ""
    Private cf7272d3798d8c25b455ebc159a5b6978 As String = ""
    Private mcImportFileType As String = ""
    Private c84e6ce9312fba4b603d93ec976452f8b As String = ""
    Private cb300a9cd6eabc8df57956771a9cd760e As String = ""
    Private c2f2bb5d0feb8fa363335d482dd16b7f9 As Boolean = False
    Private mcImportResult As String = ""
    Private c378ed17066b6854eea6e25c6c067e275 As String = ""
    Private moMasterOtherQueries As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother

#Region "Event Handlers"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit dispose, and only if it exists, so a form
        ' without designer components still disposes.
        If disposing AndAlso componentContainer IsNot Nothing Then componentContainer.Dispose()
        ' Base cleanup always runs, whatever the container's state.
        MyBase.Dispose(disposing)
    End Sub

End Class
