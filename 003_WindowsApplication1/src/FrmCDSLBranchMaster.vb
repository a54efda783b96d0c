Imports TORVEDOR
Imports CCMService.Entity
Partial Public Class FrmCDSLBranchMaster
    Implements IZensatroOperation, IOperationRole

    Dim Cls_CDSL_Master_OBJ As New clsCDSLMasterdetails

    Dim CDSLBranchHlp As FrmCDSLBranchMaster_Helper = Nothing
    Friend LocationHlp As LocationTrio = Nothing

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent, which creates the form's controls.
        FillCDSLFirms()

    End Sub

    ''' <summary>
    ''' Opens the form for a given DP; the parameterless constructor never calls AssignCurrentDp.
    ''' </summary>
    Public Sub New(pCurrentDp As CCMDPBase.DpDetail)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        AssignCurrentDp(pCurrentDp)
        FillCDSLFirms()
    End Sub

End Class
