' Sets up the employee form: the constructor sets the WaitForm instance for this form before the
' designer controls are built, and the class declares one public event per menu command so outside
' code can subscribe.
Imports WindowsApplication1.LDconnection

Imports WindowsApplication1.WaitForm

Partial Public Class frmEmployee
    Implements IMenuDetails

    Private ldtoolbar As New LDToolBar
    Private NAVCON As New LDconnection
    Private funcDt As New DataTable
    Dim lddf As New LDcommonFunctions
    Dim strFill As String
    Dim locationstatus As Boolean
    Dim ocspm As New TORVEDOR.clsCompanySpecificMaster
    ''' <summary>
    ''' WaitForm.Instance is set before InitializeComponent, so it is already set while the designer
    ''' creates the controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        WaitForm.Instance("", Me) = True
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#Region "Menu Navigation"
    Public Event Save As SaveEventHandler
    Public Event Delete As DeleteEventHandler
    Public Event Edit As EditEventHandler
    Public Event Find As FindEventHandler
    Public Event Cancel As CancelEventHandler
    Public Event CloseMe As CloseMeEventHandler
    Public Event GetAccount As GetAccountEventHandler
    Public Event Print As PrintEventHandler
    Public Event [New] As NewEventHandler
#End Region
End Class
