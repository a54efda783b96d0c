<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class usrAddressDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Holds designer-created components that are not child controls; Dispose releases them only on
    ''' the explicit disposal path.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This field initializer runs before the constructor body, so the validator exists even before
    ''' InitializeComponent creates the controls.
    ''' </summary>
    Private objvalidate As New clsValidate

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so any code that touches
    ''' the editors or lookups has to come after that call.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True; on the finalizer path they
        ' may already have been collected. The container can also be Nothing if the designer
        ' created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call always runs, even when components is Nothing, so the child editors and the
        ' window handle are still released.
        MyBase.Dispose(disposing)
    End Sub
End Class
