Option Compare Text
Imports System.Reflection
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

''' <summary>
''' Opens help topics on F1 for form controls. The topics come from the private fields of a class
''' whose field names match the controls.
''' </summary>
Public Class ClsControlHelperInfo
    Inherits ClsControlInfoBase
    Implements IDisposable


    'Header Text
    Private strExceptionHeader As String = String.Empty


    'Is Dispose
    Private mbDisposed As Boolean

    'Constructor
    Public Sub New()
    End Sub

    'Constructor
    Public Sub New(ByVal pCtrlList As List(Of Control))
        'Adding the Controls
        FormControls.AddRange(pCtrlList)
    End Sub



#Region "  F1 Help  "

    ''' <summary>
    ''' Only controls wired in SetControlInfoInternal get this handler. Names are matched ignoring
    ''' case.
    ''' </summary>
    Private Sub KeyDownEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'FieldAndInfo
        Dim oFieldAndInfo As FieldAndInfo
        Dim ocontrol As Control
        'Key is Pressed
        If e.KeyCode.Equals(Keys.F1) Then
            'Check the Info with Control
            oFieldAndInfo = Info.Where(Function(oInfo) oInfo.ControlName.ToUpper.Equals((TryCast(sender, Control).Name.ToUpper))).Select(Function(oInfo) oInfo).FirstOrDefault
            'Its Null Then Exit the Function
            If oFieldAndInfo Is Nothing Then Exit Sub
            'Captuing the Control 
            ocontrol = FormControls.Where(Function(oCtrl) oCtrl.Name.ToUpper = oFieldAndInfo.ControlName.ToUpper).Select(Function(oCtrl) oCtrl).First
            ' The field's value is passed as the topic ID within the help file under the startup
            ' folder.
            Help.ShowHelp(ocontrol, Application.StartupPath & cda349dbc7c82f72eec74e03f8d61da9b(809727), HelpNavigator.TopicId, oFieldAndInfo.ControlInfo)
        End If
    End Sub

    ''' <summary>
    ''' A control is wired only if its Name equals a non-public instance field of T, ignoring case;
    ''' others are skipped. T needs a parameterless constructor.
    ''' </summary>
    Private Sub SetControlInfoInternal(Of T)()
        'Adding the Control
        If FormControls.Count = 0 Then
            'Adding all the Controls
            LoadAllControls()
        End If
        'Assigning the Instance
        If moClassInstance Is Nothing Then moClassInstance = Activator.CreateInstance(GetType(T))
        'Get all the field
        Dim oFieldInfo() As FieldInfo = moClassInstance.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
        'Geting the Control Instance
        Dim ocontrolAndInfo = From ctrl In FormControls _
                            Join ofield In oFieldInfo On ctrl.Name.ToUpper() Equals ofield.Name.ToUpper _
                            Select ctrl, ctrlInfo = ofield.GetValue(moClassInstance)
        'Adding the Control and Info
        For Each oControlInfo In ocontrolAndInfo
            ' The field value becomes the topic text, e.g. a field holding 2765 gives "2765".
            Info.Add(New FieldAndInfo(oControlInfo.ctrl.Name, CStr(oControlInfo.ctrlInfo)))
            'Adding the Key Down Event handler
            AddHandler oControlInfo.ctrl.KeyDown, AddressOf KeyDownEvent
        Next
    End Sub


    ''' <summary>
    ''' The form is scanned only when no controls were passed to the constructor.
    ''' </summary>
    Private Sub LoadAllControls()
        'Adding the Controls
        If FormControls.Count = 0 Then AddAllControls(ControlForm)
    End Sub

    'Set Control info
    Public Sub SetControlHelpInfo(Of T)(ByVal pForm As Object)
        'Setting the Form Instance
        ControlForm = pForm
        'Calling the SetControlInfo
        SetControlInfoInternal(Of T)()
    End Sub

    'This code added to correctly implement the disposable pattern.
#Region "  IDisposable Support  "

    ''' <summary>
    ''' The flag makes repeated calls harmless. Handlers are removed from every control in
    ''' FormControls.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.mbDisposed Then
            If disposing Then
                'Detach the Events
                For Each ctrl In FormControls
                    'Detach the event handler for KeyDown
                    RemoveHandler ctrl.KeyDown, AddressOf KeyDownEvent
                Next
                'Making as nothing
                moClassInstance = Nothing
            End If
            Me.mbDisposed = True
        End If
    End Sub

    'This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        'Do not change this code. Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region


#End Region

End Class
