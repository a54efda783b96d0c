' Declares the state of a DevExpress XtraReport partial class: a component container, a
' clsClientReports object, two strings, a flag and several DataTable fields.
Imports TORVEDOR
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RptKsBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' This field has no initializer, so it stays Nothing until code assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level makes these fields Private, so only this class can reach them.
    ''' </summary>
    Dim objClsClientRpts As clsClientReports
    Dim strCentercode, strfirmvalue As String
    Dim tblBrokerage As DataTable
    Dim tblFutuerOption As DataTable
    Dim flgflg As Boolean
    Dim tblFutuerCommodity As DataTable
    Dim tblCurrency As DataTable
    Dim tblCash As DataTable
    Dim tblOption As DataTable
    Dim tblFutureCurrency As DataTable
    Dim tblFutcarrybro As DataTable
    Dim Tblcharges As DataTable
    Dim tblNote As DataTable
    Dim tblCommodityOption As DataTable

    Dim CDS_car_dd As DataTable
    Dim Currency_car_dd As DataTable
End Class
