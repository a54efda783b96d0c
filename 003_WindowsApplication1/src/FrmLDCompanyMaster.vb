Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports TORVEDOR

Partial Public Class FrmLDCompanyMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    '********** MODULE LEVEL DECLARATIONS ************

    Dim LdMasterclass As New clsLdmasterdetails
    Dim mCurrentLocationInfo As LocationTrio = Nothing
    Dim mGroupCodeSaved As String = String.Empty

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetFormOperation()
    End Sub

    Public Sub New(ByVal pCurrentDp As CCMDPBase.DpDetail)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AssignCurrentDp(pCurrentDp)
        SetFormOperation()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer, and
        ' components stays Nothing when the designer added none.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        ' The base form is disposed on both paths.
        MyBase.Dispose(disposing)
    End Sub
End Class
