' Drives a report form whose report code is held in _ComCd: on activation it sets the caption from
' that code and, for codes 24 and 25, runs UserSetup with "CPTFilter". Closing is cancelled unless
' mbContinue is True, and Ctrl key shortcuts trigger export, preview, print or close. Option
' Compare Text makes string comparisons here, such as pcResultData = "SCREEN" or Subroutine <>
' cpyyy, ignore letter case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Partial Public Class frmComRpt_new
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Report code that picks both the caption and whether UserSetup runs; a code with no matching
    ''' Case, such as 12 or 24, leaves Me.Text unchanged.
    ''' </summary>
    Dim _ComCd As Integer
    ''' <summary>
    ''' While this is False, FormClosing cancels every close request.
    ''' </summary>
    Dim mbContinue As Boolean

#Region "setDefaultRouting"
    Private Sub frmComRpt_new_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            gbClickOnCloseDoesNotTerminateProgram = False

            Select Case _ComCd
                Case 1
                    Me.Text = R01_Text
                Case 2
                    Me.Text = R02_Text
                Case 3
                    Me.Text = R03_Text
                Case 4
                    Me.Text = R04_Text
                Case 5
                    Me.Text = R05_Text
                Case 6
                    Me.Text = R06_Text
                Case 7
                    Me.Text = R07_Text
                Case 8
                    Me.Text = R08_Text
                Case 9
                    Me.Text = R09_Text
                Case 10
                    Me.Text = R10_Text
                Case 15
                    Me.Text = R15_Text
                Case 16
                    Me.Text = R16_Text
                Case 17
                    Me.Text = R17_Text
                Case 18
                    Me.Text = R18_Text
                Case 19
                    Me.Text = R19_Text
                Case 20
                    Me.Text = R20_Text
                Case 11
                    Me.Text = R11_Text
                Case 22
                    Me.Text = R22_Text
                Case 23
                    Me.Text = R23_Text
                Case 26
                    Me.Text = R26_Text
                Case 27
                    Me.Text = R27_Text
                Case 28
                    Me.Text = R28_Text
                Case 29
                    Me.Text = R29_Text
                Case 30
                    Me.Text = R30_Text
                Case 31
                    Me.Text = R31_Text
                Case 32
                    Me.Text = R32_Text
                Case 42
                    Me.Text = R42_Text
                Case 46
                    Me.Text = R46_Text
                Case 47
                    Me.Text = R47_Text
            End Select

            ' Subroutine starts equal to cpyyy and changes only for codes 24 and 25, so UserSetup
            ' is reached only for those codes, and then only if cpyyy is not text-equal to
            ' "CPTFilter".
            Dim Subroutine As String = cpyyy
            If _ComCd = 24 Or _ComCd = 25 Then
                Subroutine = "CPTFilter"
            End If

            If Subroutine <> cpyyy Then
                UserSetup(LESendOutput, Subroutine, comcnf, comlvconnetcode, FrmComRpt(0), Nothing, gForm)
            End If

            ' Puts the cursor back to the arrow once activation work is done.
            Cursor = Cursors.Arrow
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub
#End Region


#Region " Form's Behavior "

    Private Sub frmComRpt_new_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The global flag and DestroyFilterObjects below still run when the close is cancelled
            ' here.
            If Not mbContinue Then
                e.Cancel = True
            End If
            gbClickOnCloseDoesNotTerminateProgram = True

            DestroyFilterObjects()
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub

    Private Sub frmComRpt_new_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape without Ctrl deliberately does nothing; only Ctrl+Escape closes the form.
            If e.KeyCode = Keys.Escape And Not e.Control Then
            ElseIf e.Control Then
                If e.KeyValue = Keys.Escape Then
                    Me.Close()
                    Exit Sub
                End If
                If e.KeyValue = Keys.E Then
                    ' Marks the result target as "EXCEL" before exporting, so later checks of
                    ' pcResultData see the export mode.
                    UsrRptComFilter1.pcResultData = "EXCEL"
                    cwExportToExcel()
                    Exit Sub
                End If
                ' When pcResultData is "SCREEN" in any letter case, preview is skipped; otherwise
                ' it runs.
                If e.KeyValue = Keys.O Or e.KeyValue = 113 Then
                    If UsrRptComFilter1.pcResultData = "SCREEN" Then
                        Exit Sub
                    Else
                        cwPreview()
                    End If
                    Exit Sub
                End If
                ' Ctrl+R prints.
                If e.KeyValue = Keys.R Then
                    cwPrint()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorFound(ex, Me)
        End Try
    End Sub

#End Region


End Class
