' Form base that links itself to a CDSL depository detail when constructed and keeps a firm-number
' grid column hidden. Both a grid data-source change and the all-data reload call HideGrvwColumn,
' so the column is hidden again after each rebind.
Imports System.ComponentModel
Imports CCMDPBase
Imports CCMService.Entity
Imports DevExpress.XtraEditors

Partial Public Class FrmCDSLBase
    Inherits FrmDpBase

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AssignCurrentDp(New DpDetail(Depository.CDSL, CType(Me, Form)))

    End Sub

    ''' <summary>
    ''' Returns without changing anything when no column has the field name or the column is already
    ''' hidden.
    ''' </summary>
    Public Sub HideGrvwColumn(ByRef pGrview As DevExpress.XtraGrid.Views.Grid.GridView, Optional ByVal pcFirmColFieldName As String = "FirmNumber")


        If pGrview.Columns.Contains(pGrview.Columns(pcFirmColFieldName)) = False Then Exit Sub

        If pGrview.Columns(pcFirmColFieldName).Visible = False Then Exit Sub

        pGrview.Columns(pcFirmColFieldName).Visible = False

    End Sub

    Public Sub grConFirmDetails_DataSourceChanged(ByVal sender As Object, ByVal e As EventArgs)

        With TryCast(sender, DevExpress.XtraGrid.GridControl)

            Dim grVWDetails As DevExpress.XtraGrid.Views.Grid.GridView
            grVWDetails = .MainView

            HideGrvwColumn(grVWDetails)

            .MainView = grVWDetails

        End With

    End Sub

    Public Sub FillAndSetDpDetails(ByVal pcDpId As String)


        FillFirmDetails()
        GetCurrentDp().GetAllData()
        GetCurrentDp().FillDpCodesDtoFrmOra(pcDpId)

    End Sub


    ''' <summary>
    ''' The base load runs first, so the column is hidden after grVWAllData is refilled.
    ''' </summary>
    Public Overrides Sub GetAllData()


        MyBase.GetAllData()

        HideGrvwColumn(grVWAllData)

    End Sub



End Class
