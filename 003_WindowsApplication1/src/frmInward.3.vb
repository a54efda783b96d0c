' Keeps the form open unless a flag allows it to close, resets the shared status on every close
' attempt, and passes any error to a common handler.
Partial Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Controls FormClosing: while this is False, which is its default, every attempt to close the
    ''' form is cancelled.
    ''' </summary>
    Private blnCanClose As Boolean
    Private Event InwardEvent1 As InwardEvent1EventHandler
    Private Event InwardEvent2 As InwardEvent2EventHandler
    Private Event InwardEvent3 As InwardEvent3EventHandler
    Private Event InwardEvent4 As InwardEvent4EventHandler
    Private Event InwardEvent5 As InwardEvent5EventHandler
    Private Event InwardEvent6 As InwardEvent6EventHandler
    Private Event InwardEvent7 As InwardEvent7EventHandler
    Private Event InwardEvent8 As InwardEvent8EventHandler
    Private Event InwardEvent9 As InwardEvent9EventHandler
    Private Event InwardEvent10 As InwardEvent10EventHandler

    Private Sub frmInward_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not blnCanClose Then e.Cancel = True
            ' Runs whether or not the close was cancelled, so the status resets on every attempt.
            CommonFunctions.ResetStatus()
        Catch ex As Exception
            CommonFunctions.HandleError(ex, Me)
        End Try
    End Sub
End Class
