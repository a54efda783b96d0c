''' <summary>
''' Layout is only a detail band holding one empty panel.
''' </summary>
Public Class RptTest

    Public Sub New()
        MyBase.New()

        'This call is required by the Report Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

End Class
