' Polls shared record counters on a 100 ms timer, showing records done, correct and in error as
' counts and percentages of the total, and closes the form when the run is complete.
Imports System.Threading.Thread
Imports DevExpress.XtraEditors
Public Class frmProcessStatus
    Sub New()
        ' The wait form is shown before the controls are built and is hidden again at the end of
        ' Load.
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub
    Private Sub frmProcessStatus_Load(sender As Object, e As EventArgs) Handles Me.Load
        tmProcess.Interval = 100
        ' The bar's maximum is set only at load, so gnTotalRec must be set before this form opens.
        PgBarProcess.Properties.Maximum = generalmodule.gnTotalRec
        PgBarProcess.EditValue = 0
        tmProcess.Start()
        ctxtRecOver.Text = 0
        WaitForm.Instance("Loading...", Nothing) = False
    End Sub
    Private Sub tmProcess_Tick(sender As Object, e As EventArgs) Handles tmProcess.Tick
        Try
            Dim gnMain As Integer
            Dim gnPercComp As Double
            Dim gnPercCorrect As Double
            Dim gnPercError As Double
            PgBarProcess.EditValue = gnRecOver
            ctxtTotalRec.Text = gnTotalRec.ToString
            ' Zero counts show as blank text rather than 0.
            ctxtRecOver.Text = IIf(gnRecOver = 0, "", gnRecOver.ToString)
            ' The / operator gives a Double, so with 25 of 200 done and 5 errors this shows 12.5%
            ' complete, 10% correct and 2.5% error.
            gnPercComp = gnRecOver / gnTotalRec * 100
            ctxtPercComple.Text = gnPercComp
            gnMain = gnRecOver - gnErrorRec
            ctxtCorrectRec.Text = IIf(gnMain = 0, "", gnMain.ToString)
            gnPercCorrect = (gnRecOver - gnErrorRec) / gnTotalRec * 100
            ctxtPercCorrect.Text = gnPercCorrect
            ctxtErrorRec.Text = IIf(gnErrorRec = 0, "", gnErrorRec.ToString)
            gnPercError = (gnErrorRec) / gnTotalRec * 100
            ctxtPercError.Text = gnPercError
            ' The form closes once every record is over, one record as any other count.
            If gnTotalRec <= gnRecOver Then
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
