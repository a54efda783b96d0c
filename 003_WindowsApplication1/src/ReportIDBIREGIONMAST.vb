' Constructing this class runs InitializeComponent to set up its components.
Partial Public Class ReportIDBIREGIONMAST

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
