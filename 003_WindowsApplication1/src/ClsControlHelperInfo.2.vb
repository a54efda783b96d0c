' Hooks F1 on form controls so it opens a topic in a compiled help file, taking each control's
' topic id from the private field of the same name on a help type T. SetControlHelpInfo stores the
' form and then calls RegisterAllEvents. That method collects the form's controls if none were
' supplied, creates T once, and joins T's fields to the controls by upper-cased name. Each match
' is recorded in Info and gets Control_KeyDown as a KeyDown handler. Dispose unsubscribes every
' collected control.
Option Compare Text

Imports System.Reflection
Imports DevExpress.XtraEditors

''' <summary>
''' Adds F1 help to a form: each private field of a help class T whose name matches a control gives
''' that control's topic id in ZENSATRO.chm.
''' </summary>
Public Class ClsControlHelperInfo
    Inherits ClsControlInfoBase
    Implements IDisposable


    Private InsUpdateFlag As String = String.Empty
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Supplying controls here makes GetAllControls skip walking the form.
    ''' </summary>
    Public Sub New(ByVal pCtrlList As List(Of Control))
        FormControls.AddRange(pCtrlList)
    End Sub
    Private Sub Control_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If Not e.KeyCode.Equals(Keys.F1) Then
            Exit Sub
        End If
        ' The lookup compares upper-cased names, so case differences between control and field
        ' names do not matter. A control with no entry gets no help.
        Dim ControlInfo As FieldAndInfo = (From item In Me.Info Where _
                                            item.ControlName.ToUpper.Equals(CType(sender, Control).Name.ToUpper) _
                                           Select item).FirstOrDefault()
        If ControlInfo Is Nothing Then
            Exit Sub
        End If
        ' First throws if no collected control has this name. Entries in Info come from a join
        ' over FormControls, so a match exists while that list is unchanged.
        Dim CurrentControl As Control = (From ctl In FormControls _
                                        Where ctl.Name.ToUpper = ControlInfo.ControlName.ToUpper _
                                        Select ctl).First
        Help.ShowHelp(CurrentControl, Application.StartupPath & "\" & "ZENSATRO.chm", HelpNavigator.TopicId, ControlInfo.ControlInfo)
    End Sub
    Private Sub RegisterAllEvents(Of T)()
        If FormControls.Count = 0 Then
            GetAllControls()
        End If
        ' T is instantiated only once, and the same instance is reused on later calls.
        If Me.moClassInstance Is Nothing Then
            Me.moClassInstance = Activator.CreateInstance(GetType(T))
        End If
        ' Fields declared with Dim in a class are private, so NonPublic finds them and public
        ' fields are ignored.
        Dim Flds As FieldInfo() = Me.moClassInstance.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
        ' Controls with no same-named field drop out of the join. Each matching field's value is
        ' cast to String and used as the topic id.
        Dim CtrlList As IEnumerable(Of j(Of Control, Object)) = FormControls.Join(Flds, Function(ctrl) ctrl.Name.ToUpper, Function(Fld) Fld.Name.ToUpper, _
                                Function(ctrl, Fld) New j(Of Control, Object)(ctrl, Fld.GetValue(Me.moClassInstance)))
        For Each ctrl In CtrlList
            Info.Add(New FieldAndInfo(ctrl.ctrl.Name, CType(ctrl.ctrlInfo, String)))
            AddHandler ctrl.ctrl.KeyDown, AddressOf Control_KeyDown
        Next

    End Sub

    Private Sub GetAllControls()
        If FormControls.Count = 0 Then
            AddAllControls(ControlForm)
        End If
    End Sub
    ''' <summary>
    ''' ControlForm must be set before RegisterAllEvents runs, because GetAllControls walks it. A
    ''' non-XtraForm argument makes CType throw.
    ''' </summary>
    Public Sub SetControlHelpInfo(Of T)(ByVal pForm As Object)
        ControlForm = CType(pForm, XtraForm)
        RegisterAllEvents(Of T)()
    End Sub


#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Removes the handler from every collected control, including controls that were
                ' never subscribed; on those, RemoveHandler has no effect.
                For Each ctrl As Control In Me.FormControls
                    RemoveHandler ctrl.KeyDown, AddressOf Control_KeyDown
                Next
                Me.moClassInstance = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
