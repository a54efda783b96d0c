' Wraps the DevExpress validation provider with an on/off switch. While the switch is off, the
' Validating override skips the base check. Turning it off first clears the error marks on
' controls that are currently flagged invalid, so none are left showing. Both constructors start
' with validation on.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class CCMDXValidationProvider
    Inherits DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider

    Public Sub New()
        EnableValidationToFire = True
    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyBase.New(container)
        EnableValidationToFire = True
    End Sub

    Private Property EnableValidationToFire As Boolean

    Protected Overrides Sub Validating(sender As Object, e As CancelEventArgs)
        If EnableValidationToFire Then
            MyBase.Validating(sender, e)
        End If
    End Sub

    Public Sub EnableValidation()
        If EnableValidationToFire = False Then
            EnableValidationToFire = True
        End If
    End Sub

    Public Sub DisableValidation()
        If EnableValidationToFire Then
            ' The invalid controls are copied into a separate list before their errors are
            ' removed, so the loop does not walk a set that RemoveControlError may change.
            Dim arrayList As ArrayList = New ArrayList()
            arrayList.AddRange(Me.GetInvalidControls())

            For Each ctrl As Control In arrayList
                Me.RemoveControlError(ctrl)
            Next

            EnableValidationToFire = False
        End If
    End Sub

End Class
