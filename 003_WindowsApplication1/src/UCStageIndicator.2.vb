' Shows a record's progress through six stages as checkboxes, driven by a single status code
' passed to SetCurrentStatus. The constructor and ClearIndicator both go through SetCurrentStatus,
' so every display change starts from the same full reset. Option Compare Text makes the status
' match case-insensitive, so "s" selects the same branch as "S".
Option Compare Text

Public Class UCStageIndicator

    Public Sub New()

        InitializeComponent()
        ' This must follow InitializeComponent, since the reset touches the checkboxes it creates;
        ' the control starts with all six stages unchecked and disabled.
        Call ClearIndicator()
    End Sub

    Friend Sub ClearIndicator()
        ' "X" matches no Case, so only the reset at the top of SetCurrentStatus takes effect.
        Call SetCurrentStatus("X")
    End Sub

    ''' <summary>
    ''' Each call first clears and disables all six boxes, then the chosen branch checks the
    ''' completed stages and enables the next stage unchecked. A status matching no Case leaves
    ''' everything cleared.
    ''' </summary>
    Friend Sub SetCurrentStatus(pcCurrentStatus As String)
        chkPuched.Enabled = False
        chkScanVerify.Enabled = False
        chkDispatch.Enabled = False
        chkReceived.Enabled = False
        chkPhyDocVerified.Enabled = False
        chkUpdateLDDP.Enabled = False
        chkPuched.Checked = False
        chkScanVerify.Checked = False
        chkDispatch.Checked = False
        chkReceived.Checked = False
        chkPhyDocVerified.Checked = False
        chkUpdateLDDP.Checked = False
        Dim lcHoDispatchedAt As String = ""
        Dim lcHoReceivedAt As String = ""
        Select Case pcCurrentStatus
            ' For example, "A" or "R" checks Puched and enables ScanVerify unchecked, leaving the
            ' other four boxes disabled.
            Case "A", "R"
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
            Case "S"
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                chkDispatch.Enabled = True
            Case "D"
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                chkDispatch.Enabled = True
                chkDispatch.Checked = True
                chkReceived.Enabled = True
            ' Dispatch follows the lcHoDispatchedAt test rather than being set outright; Received
            ' is checked, and PhyDocVerified is enabled unchecked as the next step.
            Case "U", "E"
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                If lcHoDispatchedAt = "0" Then
                    chkDispatch.Enabled = False
                    chkDispatch.Checked = False
                Else
                    chkDispatch.Enabled = True
                    chkDispatch.Checked = True
                End If
                chkReceived.Enabled = True
                chkReceived.Checked = True
                chkPhyDocVerified.Enabled = True
            ' PhyDocVerified is checked here, while Dispatch and Received are each set by their
            ' own test.
            Case "V"
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                chkPhyDocVerified.Enabled = True
                chkPhyDocVerified.Checked = True
                If lcHoDispatchedAt = "0" Then
                    chkDispatch.Enabled = False
                    chkDispatch.Checked = False
                Else
                    chkDispatch.Enabled = True
                    chkDispatch.Checked = True
                End If
                If lcHoReceivedAt = "0" Then
                    chkReceived.Enabled = False
                    chkReceived.Checked = False
                Else
                    chkReceived.Enabled = True
                    chkReceived.Checked = True
                End If
            ' Every stage up to PhyDocVerified is checked, and UpdateLDDP is enabled unchecked as
            ' the final step.
            Case "C"
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                chkDispatch.Enabled = True
                chkDispatch.Checked = True
                chkReceived.Enabled = True
                chkReceived.Checked = True
                chkPhyDocVerified.Enabled = True
                chkPhyDocVerified.Checked = True
                chkUpdateLDDP.Enabled = True
            ' Same as "V", but UpdateLDDP is also enabled and checked.
            Case "T"
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                chkPhyDocVerified.Enabled = True
                chkPhyDocVerified.Checked = True
                chkUpdateLDDP.Enabled = True
                chkUpdateLDDP.Checked = True
                If lcHoDispatchedAt = "0" Then
                    chkDispatch.Enabled = False
                    chkDispatch.Checked = False
                Else
                    chkDispatch.Enabled = True
                    chkDispatch.Checked = True
                End If
                If lcHoReceivedAt = "0" Then
                    chkReceived.Enabled = False
                    chkReceived.Checked = False
                Else
                    chkReceived.Enabled = True
                    chkReceived.Checked = True
                End If
            ' Unlisted codes fall here and keep the reset state.
            Case Else
        End Select
    End Sub
End Class
