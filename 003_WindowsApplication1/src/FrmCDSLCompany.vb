Imports TORVEDOR.clsCDSLMasterdetails
Imports TORVEDOR.clsCDSLMasterdetails.objcdslcompmasterdetails
Imports TORVEDOR.clsCDSLMasterdetails.objcdslcompaddress
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCDSLCompany
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IOperationRole

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Instance of clsCDSLMasterdetails
    ''' </summary>
    Private ObjClsCDSLMasterdetail As New TORVEDOR.clsCDSLMasterdetails

    ''' <summary>
    ''' Current Opearation of the from
    ''' </summary>
    Private mOperationStatus As Integer

    ''' <summary>
    ''' for combo location
    ''' </summary>
    Public moLocCombo As LocationTrio = Nothing
    ''' <summary>
    ''' This constructor never assigns a current DP. Form setup then runs with whatever DP the base
    ''' form holds by default.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub
    ''' <summary>
    ''' InitializeComponent must come first so the controls exist before the DP is assigned and the
    ''' form is set up.
    ''' </summary>
    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AssignCurrentDp(pCurrentDp)
        ' AssignCurrentDp runs before InitializeForm, so the passed DP is already set when form
        ' setup runs. Swapping these two calls would let setup run with no current DP assigned.
        InitializeForm()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components, so it is checked first.
        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on both paths so FrmCDSLBase and the form can always release their
        ' own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
