''' <summary>
''' Ties the form to the NSDL depository on construction and keeps the firm-number column out of its
''' grids, hiding it after the base data load and whenever a grid's data source changes.
''' </summary>
Public Class FrmNSDLBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AssignCurrentDp(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, Me))
    End Sub

#Region "METHODS TO HIDE GRIDVIEW COLUMN"

    Public Sub HideGrvwColumn(ByRef pGrview As DevExpress.XtraGrid.Views.Grid.GridView, _
                        Optional pcFirmColFieldName As String = "FirmNumber")
        ' Exits when the view has no column with that field name.
        If Not pGrview.Columns.Contains(pGrview.Columns(pcFirmColFieldName)) Then Exit Sub
        If pGrview.Columns(pcFirmColFieldName).Visible = False Then Exit Sub
        pGrview.Columns(pcFirmColFieldName).Visible = False
    End Sub

    Public Sub grConFirmDetails_DataSourceChanged(sender As Object, e As EventArgs)
        Me.HideGrvwColumn(TryCast(sender, DevExpress.XtraGrid.GridControl).MainView, "FirmNumber")
    End Sub

#End Region

#Region "SET EDIT BOX VALUE"

    ' DETAILS OF FRM FILLED IN CACHE AND NODE DOUBLE CLIKED
    Public Sub FillAndSetDpDetails(pcDpId As String)
        FillFirmDetails(Nothing, Nothing)
        ' Late binding through CObj resolves the editor member at run time.
        CObj(Me).chkCboEditFirmNo.RefreshEditValue()
        CObj(Me).chkCboEditFirmNo.SetEditValue(pcDpId)
    End Sub

#End Region

#Region "GET ALL DATA CALLED FOR CDSLSmbs POA FRMPLS"
    Public Overrides Sub GetAllData()
        ' The base load runs first, so the column is hidden after the grid is filled.
        MyBase.GetAllData()
        Me.HideGrvwColumn(grVWAllData, "FirmNumber")
    End Sub
#End Region

End Class
