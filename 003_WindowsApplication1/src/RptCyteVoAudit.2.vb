' Provides the constructor, which only calls InitializeComponent.
Imports DevExpress.XtraReports.UI
Public Class RptCyteVoAudit
    ''' <summary>
    ''' Just My Code debugging steps over this constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
