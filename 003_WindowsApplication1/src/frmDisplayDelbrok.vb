Imports TORVEDOR
Imports System.Windows.Forms
Imports TORVEDOR.clsEnum
Imports CCMService
Imports CCMService.Common


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDisplayDelbrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no container. Managed parts are disposed
        ' only when disposing is True, not from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called whether or not disposing is True, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

#Region "Variables"
    ''' <summary>
    ''' Created with the form, after the base constructor and before either constructor body runs.
    ''' </summary>
    Dim clsLdMasterDetails As New TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' These three start as Nothing and neither constructor assigns them, so any code that uses
    ''' them must assign them first.
    ''' </summary>
    Dim pvtHelper As LanbeDexDelbrok_Helper
    Dim pvtLOV As Object
    Dim pvtLoader As DisplayModuleUI.frmDisplayDelbrok_Loader_Bu
    ''' <summary>
    ''' Starts as String.Empty rather than Nothing, and the parameterless constructor leaves it that
    ''' way.
    ''' </summary>
    Public pcDelBrok As String = String.Empty

#End Region


    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AttachMenu()

    End Sub
    ''' <summary>
    ''' Same setup as the parameterless constructor, but pcDelBrok is stored before AttachMenu runs,
    ''' so AttachMenu already sees the passed value. InitializeComponent must still come first so
    ''' the controls exist.
    ''' </summary>
    Public Sub New(ByVal pcDelBrok As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Me is needed because the parameter has the same name as the field. Without it the
        ' parameter would be assigned to itself and the field would stay empty.
        Me.pcDelBrok = pcDelBrok

        ' Add any initialization after the InitializeComponent() call.
        AttachMenu()

    End Sub

End Class
