' Holds per-instance fields for a DevExpress XtraReport class: a clsClientReports object, firm
' code and name strings, a group of DataTables and a print flag.
Imports TORVEDOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class RptKsBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    Dim mobjClsClientReports As clsClientReports
    Dim mparFirmCode As String
    Dim mparFirmName As String

    ''' <summary>
    ''' Every DataTable field starts as Nothing until it is assigned.
    ''' </summary>
    Dim CashBrokData As DataTable
    Dim CdsBrokData As DataTable
    Dim FnODataCrt As DataTable
    Dim FnOData As DataTable
    Dim FnOOptionData As DataTable
    Dim FnOFuturetData As DataTable
    Dim FnOPhysicalData As DataTable
    Dim MCXDataCrt As DataTable
    Dim MCXData As DataTable
    Dim OthersData As DataTable
    Dim CurDataCrt As DataTable
    Dim CurData As DataTable
    Dim CashBrokDataCrt As DataTable
    ''' <summary>
    ''' Starts as False until it is set.
    ''' </summary>
    Dim mblnAllowToPrint As Boolean
End Class
