' DevExpress form implementing IMenuDetails whose constructor flags a "Loading..." wait form for
' itself before the designer builds its controls; its fields hold a toolbar, two tables, shared
' helpers and a tab index.
Partial Public Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private moLDToolBar As LDToolBar = New LDToolBar
    Private moDataTable As DataTable = New DataTable
    Private moPrintSet As DataTable = New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

#Region "Form Events"
#End Region
    Private mnTabIndex As Integer = 0
End Class
