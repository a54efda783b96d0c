Imports DevExpress.Utils
Imports CCMService.Entity

Partial Public Class usrAcEkycTradingSegment
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer

    Dim g As newekyc.newekycdata = New newekyc.newekycdata
    ' Tambahkan instance CCMToolTipCtrl sebagai class-level member
    Dim toolTip As New CCMToolTipCtrl

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call, never from the finalizer, and
        ' only when the container exists.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so the control's own handle still gets freed.
        MyBase.Dispose(disposing)
    End Sub
End Class
