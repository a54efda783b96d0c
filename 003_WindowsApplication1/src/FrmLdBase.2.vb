Public Class FrmLdBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AssignCurrentDp(New CCMDPBase.DpDetail(CCMDPBase.Depository.LD, Me))
    End Sub

#Region "SET EDIT BOX VALUE"

    ' DETAILS OF FRM FILLED IN CACHE AND NODE DOUBLE CLIKED
    Public Sub FillAndSetFirmDetails(pcFirmNumber As String)
        ' Late bound through CObj, so a form lacking chkCboEditFirmNo fails only at run time.
        CObj(Me).chkCboEditFirmNo.RefreshEditValue()
        CObj(Me).chkCboEditFirmNo.SetEditValue(pcFirmNumber)
    End Sub

#End Region

End Class
