Imports System.Text.Json.Serialization
Imports System.Windows.Forms
Imports TORVEDOR
Imports DevExpress.DataProcessing.InMemoryDataProcessor

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLdSubgroupmaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents leInterestAc As DevExpress.XtraEditors.LookUpEdit

    ''' <summary>
    ''' Field initializers run before the constructor body, so this instance already exists when
    ''' InitializeForm runs. Each form instance gets its own.
    ''' </summary>
    Private objclsmasterdetail As New clsLdmasterdetails

    ''' <summary>
    ''' InitializeComponent has to run first. InitializeForm then runs once the designer controls
    ''' exist, so anything it does with them finds them created.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no container-owned components. It is
        ' released only on an explicit Dispose (disposing True), not during finalization, when
        ' other managed objects may already be gone.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' This runs on every path so the base form still frees its window handle and controls.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' A class-level Dim is Private. This field is Nothing until something assigns it, so code
    ''' reading it must allow for Nothing.
    ''' </summary>
    Dim strcheckState As String

    ''' <summary>
    ''' This stays Nothing until assigned, so any member access on it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Dim myloc As LocationTrio = Nothing

End Class
