' Gives the form a private property that keeps whatever is assigned to it as a string.
#Region "Imports"
#End Region

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    Private Property CurrentValue As Object
        Get
            Return mCurrentValue
        End Get
        Set(value As Object)
            ' CStr throws InvalidCastException for any value that has no conversion to String.
            mCurrentValue = CStr(value)
        End Set
    End Property

End Class
