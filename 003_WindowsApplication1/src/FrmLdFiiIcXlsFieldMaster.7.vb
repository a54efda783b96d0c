Option Compare Text

Imports System.IO.StringWriter

Partial Public Class FrmLdFiiIcXlsFieldMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    'Required by the Windows Form Designer

    ''' <summary>
    ''' This is a compile-time constant shared by every instance. It is separate from the separator
    ''' the user types into ctxtFileSeparator, so editing that box never changes this value, and
    ''' changing this one needs a rebuild.
    ''' </summary>
    Private Const mCFileSeparator As String = "~"
    Private moFileTransfer As CCMFileTransfer
    ''' <summary>
    ''' This defaults to False until it is set.
    ''' </summary>
    Private mbAssignClientCode As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, and other managed objects
        ' must not be touched then, so the container is released only on an explicit Dispose. The
        ' components field stays Nothing when the designer created nothing that the container
        ' owns, hence the null check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on every path, including when disposing is False or components is
        ' Nothing, so the cleanup in FrmLdBase and Form still happens; returning before it would
        ' skip that cleanup.
        MyBase.Dispose(disposing)
    End Sub
End Class
