' Declares part of a DevExpress user control that holds a validator and four public whole-number
' amounts, builds its designer components when constructed and releases them when disposed.
Imports System.Data.OleDb
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraEditors
Imports System.ServiceModel
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports System.Math
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Security.Cryptography
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports DevExpress.Pdf.Native
Partial Public Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    Dim validate As New clsValidate
    ''' <summary>
    ''' Each public amount starts at zero and is a Long, so it cannot hold fractional values.
    ''' </summary>
    Public acopeningcharges As Long = 0 '18/02/25
    Public stampdutycharges As Long = 0
    Public totalchequeamount As Long = 0 '26/03/25
    Public totalmarginamount As Long = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, and only when the designer created a
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base class runs its own cleanup in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
