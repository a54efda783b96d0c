' Declares part of a DevExpress XtraForm that implements IMenuDetails and holds the form's working
' state: a toolbar, a DataTable, a lookup helper, a service object, and popup document controls
' (PDF viewer and picture editor) with content, extension and size fields. The constructor sets
' the WaitForm entry for this form before building the designer controls, and Dispose releases the
' designer container.
Imports System.Data.OleDb
Imports System.Net.Http
Imports System.Windows.Forms.Design.AxImporter
Imports DevExpress.CodeParser
Imports DevExpress.LookAndFeel
Imports DevExpress.Pdf
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPdfViewer

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCmMaster
    Inherits XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private objToolBar As LDToolBar = New LDToolBar()
    Dim dtCmMaster As DataTable = New DataTable()
    Dim objcomLookUP As LDcommonFunctions = New LDcommonFunctions()
    Dim strDocPath As String
    Dim bShowNotification As Boolean
    Public gcDocFileName As String = ""
    ''' <summary>
    ''' These controls are created with the form itself, while the content, extension and size
    ''' fields below start as an empty string and zero.
    ''' </summary>
    Dim PopUpDoc As PopupContainerControl = New PopupContainerControl()
    Dim pdvMVS As PdfViewer = New PdfViewer()
    Dim PicMVS As PictureEdit = New PictureEdit()
    Dim strMVSDocContent As String = ""
    Dim strMVSDocExtension As String = ""
    Dim lngMVSDocSize As Integer = 0
    Dim objClsMasterotherCMService As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother()

    Public Sub New()
        ' This is set before InitializeComponent, so it is already in effect while the designer
        ' controls are built.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, because the finalizer path passes
        ' False.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
