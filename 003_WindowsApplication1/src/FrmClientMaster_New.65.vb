' Adds to the client master form a settings check that reads entry 16 of the shared runtime table
' and returns Nothing. Option Compare Text makes string comparisons in this file ignore case.
Option Compare Text

Imports System.Deployment.Application
Imports System.Security.Principal
Imports CCMService.Auth
Imports CCMService.Entity
Imports CLM
Imports DevExpress.LookAndFeel
Imports DevExpress.Mvvm.Native
Imports DevExpress.Utils
Imports DevExpress.Utils.SvgImages
Imports DevExpress.XtraCharts.ChartDesigner
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports TORVEDORGen
Imports Oracle.ManagedDataAccess.Client
Imports WindowsApplication1.FrmClientMaster_New

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Callers get Nothing on every path, so they must treat the Object result as absent.
    ''' </summary>
    Private Function CheckStoredSetting() As Object
        If RuntimeData.Table.Values(16) = "" Then
        End If
        ' The result is never assigned before it is returned.
        Dim result As Object = Nothing
        Return result
    End Function
End Class
