' Forwards to the form's late-bound ControlInfo.InitializeComponent, which needs Option Strict
' Off; the one-type overload passes Short as the second type.
Option Strict Off
Imports WindowsApplication1
Namespace Global.A
Module My_Project
    Sub Init_Component(Of T)(pForm As Object)

        Call pForm.ControlInfo.InitializeComponent(Of T, Short)(pForm)

    End Sub

    Sub Init_Component(Of T, U)(pForm As Object)

        Call pForm.ControlInfo.InitializeComponent(Of T, U)(pForm)

    End Sub


End Module
End Namespace
