Imports CCMService.Common
Imports CCMService.Entity
Imports TORVEDOR

Partial Public Class frmDisplayTurnover
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    Dim clsldMasterNormal As New TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Stays empty when the parameterless constructor is used.
    ''' </summary>
    Public pcTurnBrok As String = String.Empty
    Private Property IsPreviewKeyDown As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetFormDefaults()
    End Sub
    Public Sub New(ByVal pcTurnBrok As String)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.pcTurnBrok = pcTurnBrok
        ' Assigned first, so SetFormDefaults sees the caller's value.
        SetFormDefaults()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, never from the finalizer path.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
