' Exposes form-level fields through private Object-typed properties that convert values on
' assignment, and stops the form from closing while canClose is False.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls


Partial Public Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

    Private Property OnlyActive As Object
        Get
            Return _glbOnlyAvtive
        End Get
        Set(value As Object)
            ' CStr stores the string form of whatever is assigned, while the getter hands the
            ' field back as Object.
            _glbOnlyAvtive = CStr(value)
        End Set
    End Property

    Private Property ExportDataSet As Object
        Get
            Return _dsExport
        End Get
        Set(value As Object)
            ' CType throws InvalidCastException unless the assigned value is a DataSet or Nothing.
            _dsExport = CType(value, System.Data.DataSet)
        End Set
    End Property

    Private Property RefNo As Object
        Get
            Return gsRef
        End Get
        Set(value As Object)
            gsRef = CStr(value)
        End Set
    End Property

    Private Property SubstPath As Object
        Get
            Return gsSubstPath
        End Get
        Set(value As Object)
            gsSubstPath = CStr(value)
        End Set
    End Property

    Private Property LocalPath As Object
        Get
            Return gslocalPath
        End Get
        Set(value As Object)
            gslocalPath = CStr(value)
        End Set
    End Property

    Private Sub frmFatcaDetailsExport_Closing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Every close attempt, including the title-bar button, is cancelled until canClose
            ' becomes True.
            If Not canClose Then

                e.Cancel = True
            End If

        Catch ex As Exception
            ' The exception is reported rather than rethrown, so the close goes ahead unless
            ' Cancel was already set.
            NotifyError(ex, Me)
        End Try
    End Sub

End Class
