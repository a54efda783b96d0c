''' <summary>
''' Shows live progress of a batch whose counts come from gcActive. The constructor raises the
''' WaitForm busy flag, and Load sizes the bar to TotalRecord, starts a 100 ms timer and lowers the
''' flag. Each tick copies RecOver and RecError into the bar and text boxes, then closes the form
''' once RecOver reaches TotalRecord.
''' </summary>
Public Class frmProcessStatus
    Public Sub New()

        WaitForm.Instance("IsBusy", Me) = True
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmProcessStatus_Load(sender As Object, e As EventArgs) Handles Me.Load
        tmProcess.Interval = 100
        PgBarProcess.Properties.Maximum = gcActive.TotalRecord
        PgBarProcess.EditValue = 0
        tmProcess.Start()
        ctxtRecOver.Text = 0
        WaitForm.Instance("IsBusy", Nothing) = False
    End Sub
    Private Sub tmProcess_Tick(sender As Object, e As EventArgs) Handles tmProcess.Tick
        Try

            PgBarProcess.EditValue = gcActive.RecOver
            ctxtTotalRec.Text = gcActive.TotalRecord.ToString
            ' Zero counts show as blank rather than 0.
            ctxtRecOver.Text = IIf(gcActive.RecOver = 0, "", gcActive.RecOver.ToString)
            ' For example, 3 of 12 records done gives 25.
            Dim dPercCom As Double = (gcActive.RecOver / gcActive.TotalRecord) * 100
            ctxtPercComple.Text = dPercCom
            Dim iCorrect As Integer = gcActive.RecOver - gcActive.RecError
            ctxtCorrectRec.Text = IIf(iCorrect = 0, "", iCorrect.ToString)
            Dim dPercCorrect As Double = ((gcActive.RecOver - gcActive.RecError) / gcActive.TotalRecord) * 100
            ctxtPercCorrect.Text = dPercCorrect
            ctxtErrorRec.Text = IIf(gcActive.RecError = 0, "", gcActive.RecError.ToString)
            Dim dPercError As Double = (gcActive.RecError / gcActive.TotalRecord) * 100
            ctxtPercError.Text = dPercError
            ' Both branches close only when RecOver is no longer below TotalRecord; otherwise the
            ' timer keeps polling.
            If gcActive.TotalRecord = 1 Then
                Select Case gcActive.TotalRecord > gcActive.RecOver
                Case True

                Case False
                    Me.Close()
                End Select
            Else
                If gcActive.TotalRecord > gcActive.RecOver Then

                Else
                    Me.Close()
                End If
            End If


        Catch ex As Exception
            ' Errors are shown through ShowMesg, and polling continues on the next tick.
            gcActive.ShowMesg(ex, Me)
        End Try

    End Sub
End Class
