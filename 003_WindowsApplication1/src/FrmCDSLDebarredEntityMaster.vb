' Defines a form derived from FrmCDSLBase whose two constructors each build the designer controls
' and then apply the alternate validation color; the one taking a DpDetail also passes it to
' AssignCurrentDp in between.
Imports CCMDPBase
Imports TORVEDOR.clsCDSLMasterdetails

Partial Public Class FrmCDSLDebarredEntityMaster
    Inherits FrmCDSLBase
    Implements IZensatroOperation, IOperationRole

#Region "ActiveDP Variable"
    Dim mCDSLMasterDetails As New TORVEDOR.clsCDSLMasterdetails
    Dim mNSDLMasterDetails As New TORVEDOR.clsNSDLmasterdetails
    ''' <summary>
    ''' Starts as Nothing, and neither constructor here assigns it.
    ''' </summary>
    Private mHelperDebarredEntity As ClsCDSLDebarredEntity_Helper = Nothing
#End Region

#Region "Variables"
    Public moDebarredCode As String = ""
#End Region

    Public Sub New()
        Call InitializeComponent()
        SetAlternateValidationColor()
    End Sub

    Public Sub New(pCurrentDp As DpDetail)
        Call InitializeComponent()
        AssignCurrentDp(pCurrentDp)
        SetAlternateValidationColor()
    End Sub

End Class
