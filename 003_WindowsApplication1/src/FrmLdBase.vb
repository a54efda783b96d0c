' Form base tied to the LD depository that reloads its depository object's firm details for a firm
' number.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports CCMBO.BO
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMDPBase

Public Class FrmLdBase
    Inherits FrmDpBase
    Public Sub New()
        InitializeComponent()
        AssignCurrentDp(New CCMDPBase.DpDetail(DepoSitory.LD, Me))

    End Sub


    Public Sub FillAndSetFirmDetails(ByVal pcFirmNumber As String)
        ' Late-bound through Object, so Dp is resolved at run time.
        CType(Me, Object).Dp.ClearFirmDetails()
        CType(Me, Object).Dp.FunFillFirmDetails(pcFirmNumber)
    End Sub
End Class
