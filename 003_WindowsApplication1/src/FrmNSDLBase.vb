' Form base tied to the NSDL depository that keeps the firm-number column hidden in its grids. It
' hides the column after the all-data grid is filled and in a handler for grid data-source
' changes, and it reloads firm details for a depository id.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMDPBase

Public Class FrmNSDLBase
    Inherits FrmDpBase
    Public Sub New()
        InitializeComponent()
        AssignCurrentDp(New CCMDPBase.DpDetail(DepoSitory.NSDL, Me))
    End Sub
    Public Sub HideGrvwColumn(ByRef pGrview As GridView, Optional ByVal pcFirmColFieldName As String = "FirmNumber")
        ' Exits when the named column is absent or already hidden, so repeated calls change
        ' nothing.
        If (Not pGrview.Columns.Contains(pGrview.Columns(pcFirmColFieldName))) Then Exit Sub
        If (Not pGrview.Columns(pcFirmColFieldName).Visible) Then Exit Sub
        pGrview.Columns(pcFirmColFieldName).Visible = False
    End Sub
    Public Sub grConFirmDetails_DataSourceChanged(sender As Object, e As EventArgs)
        Dim agridContorlView As GridControl = TryCast(sender, GridControl)
        Dim lView As GridView = CType(agridContorlView.MainView, GridView)
        HideGrvwColumn(lView)
        agridContorlView.MainView = lView
    End Sub

    Public Sub FillAndSetDpDetails(ByVal pcDpId As String)
        Dim DdlstDpName As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
        ' Called with no combo box and no second argument before the depository's firm details are
        ' reloaded by id.
        Me.FillFirmDetails(DdlstDpName, Nothing)
        CType(Me, Object).Dp.ClearFirmDetails()
        CType(Me, Object).Dp.FunFillFirmDetails(pcDpId)
    End Sub

    ''' <summary>
    ''' GetAllData this method is used to fill grid
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        HideGrvwColumn(grVWAllData)
    End Sub
End Class
