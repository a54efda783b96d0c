Imports CDSLLibCtrl
Imports CDSLDll = CDSLLibCtrl
Imports CCMUpdate
Imports Velnefen.Common.SystemSettingDefault
Imports System.Drawing
Imports Velnefen.Common.FileDirectoryPath
Imports Velnefen.Common.IDLayouts
Imports Velnefen.Common.CommonConst
Imports DevExpress.XtraRichEdit
Imports Velnefen.Common.ExceptionHandle

''' <summary>
''' This class is used to provide a common base each and every form of CDSL
''' </summary>
''' <remarks>Place any methods here which you want others to access from within CDSL forms</remarks>
Partial Public Class FrmCDSLBase
    Public Sub New()

        ' This call is required by the designer.        
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AssignCurrentDp(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL, Me))
    End Sub

#Region "Custom Function Declaration"
    ''' <summary>
    ''' Method to hide the firm number column of a grid view
    ''' </summary>
    Public Sub HideGrvwColumn(ByRef pGrview As DevExpress.XtraGrid.Views.Grid.GridView, Optional pcFirmColFieldName As String = "FirmNumber")
        ' A name with no matching column finds nothing here, so the method simply returns.
        If pGrview.Columns.Contains(pGrview.Columns(pcFirmColFieldName)) = False Then
            Return
        End If
        If pGrview.Columns(pcFirmColFieldName).Visible = False Then
            Return
        End If
        pGrview.Columns(pcFirmColFieldName).Visible = False
    End Sub

    Public Sub grConFirmDetails_DataSourceChanged(sender As Object, e As EventArgs)
        Dim lcGridControl As DevExpress.XtraGrid.GridControl = TryCast(sender, DevExpress.XtraGrid.GridControl)
        HideGrvwColumn(lcGridControl.MainView, "FirmNumber")
    End Sub

    Public Sub FillAndSetDpDetails(ByVal pcDpId As String)
        ' The firm list is filled first so the id set below can match a loaded entry.
        FillFirmDetails(Nothing, Nothing)
        ' CObj makes these calls late bound, so chkCboEditFirmNo is looked up at run time on
        ' the actual form and must exist there.
        CObj(Me).chkCboEditFirmNo.RefreshEditValue()
        CObj(Me).chkCboEditFirmNo.SetEditValue(pcDpId)
    End Sub


    Public Overrides Sub GetAllData()
        MyBase.GetAllData()
        ' Hidden only after the base load, once the data has given the grid its columns.
        HideGrvwColumn(Me.grVWAllData, "FirmNumber")
    End Sub
#End Region


End Class
