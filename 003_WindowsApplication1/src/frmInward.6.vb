' Reacts to the form's tab-change event by forcing a garbage collection, then passing the change
' on to TabMainSelectedPageChanged for every tab except indexes 0 and 3.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub TabMain_SelectedPageChanged() Handles Me.TabMainPageChanged
        Try
            GC.Collect()
            If TabMain.SelectedTabPageIndex = 3 Then
                Return
            Else
                If TabMain.SelectedTabPageIndex = 0 Then
                Else
                    TabMainSelectedPageChanged()
                End If
            End If

        Catch ex As Exception
            ' Errors raised by the forwarded handler are shown here instead of escaping the event.
            ExceptionModule.ShowException(ex, Me)
        End Try
    End Sub
End Class
