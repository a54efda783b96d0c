' Shows how far a transaction has progressed by setting six stage check boxes from a single status
' code. The constructor calls InitStage, which clears the display, and callers later pass a status
' to WriteData to redraw it. WriteData first wipes every box, then turns on the stages that status
' implies. A box that is enabled but unchecked marks the next pending stage. Option Compare Text
' makes the status matching in WriteData case-insensitive.
Option Compare Text

Public Class UCStageIndicator

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitStage()
    End Sub

    ''' <summary>
    ''' Reuses the full reset at the top of WriteData, passing an empty status.
    ''' </summary>
    Friend Sub InitStage()
        WriteData("")
    End Sub

    ''' <summary>
    ''' Each call rebuilds the whole display from the status alone, so the result does not depend on
    ''' earlier calls.
    ''' </summary>
    Friend Sub WriteData(ByVal aStsID As String)
        ' All six boxes are disabled and unchecked first, so stages from a previous status cannot
        ' stay visible when the new status does not set them.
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
        ' The later cases compare these against the literal "NULL" to decide whether the dispatch
        ' and received boxes are shown as done.
        Dim sDocRcvdBy As String = ""
        Dim sDispBy As String = ""
        Dim sStsID As String = aStsID
        ' Status codes are matched against the fTrans_Status constants without regard to case.
        Select Case sStsID
            ' For example, a PD or ND status leaves one box checked (chkPuched) and enables
            ' chkScanVerify as the next stage.
            Case fTrans_Status_PD, fTrans_Status_ND
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
            Case fTrans_Status_SV
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                chkDispatch.Enabled = True
            Case fTrans_Status_DS
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                chkDispatch.Enabled = True
                chkDispatch.Checked = True
                chkReceived.Enabled = True
            ' Here chkReceived is checked and chkPhyDocVerified is enabled as the next stage,
            ' while chkDispatch depends on sDispBy.
            Case fTrans_Status_RR, fTrans_Status_RM
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                If sDispBy = "NULL" Then
                    chkDispatch.Enabled = False
                    chkDispatch.Checked = False
                Else
                    chkDispatch.Enabled = True
                    chkDispatch.Checked = True
                End If
                chkReceived.Enabled = True
                chkReceived.Checked = True
                chkPhyDocVerified.Enabled = True
            ' In this case chkUpdateLDDP stays disabled, and both chkDispatch and chkReceived
            ' depend on the "NULL" checks.
            Case fTrans_Status_RV
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                chkPhyDocVerified.Enabled = True
                chkPhyDocVerified.Checked = True
                If sDispBy = "NULL" Then
                    chkDispatch.Enabled = False
                    chkDispatch.Checked = False
                Else
                    chkDispatch.Enabled = True
                    chkDispatch.Checked = True
                End If
                If sDocRcvdBy = "NULL" Then
                    chkReceived.Enabled = False
                    chkReceived.Checked = False
                Else
                    chkReceived.Enabled = True
                    chkReceived.Checked = True
                End If
            ' This case sets the first five boxes checked unconditionally and enables
            ' chkUpdateLDDP as the next stage.
            Case fTrans_Status_AR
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
            ' This case checks chkUpdateLDDP, but chkDispatch and chkReceived still follow their
            ' "NULL" checks.
            Case fTrans_Status_PV
                chkPuched.Enabled = True
                chkPuched.Checked = True
                chkScanVerify.Enabled = True
                chkScanVerify.Checked = True
                chkPhyDocVerified.Enabled = True
                chkPhyDocVerified.Checked = True
                chkUpdateLDDP.Enabled = True
                chkUpdateLDDP.Checked = True
                If sDispBy = "NULL" Then
                    chkDispatch.Enabled = False
                    chkDispatch.Checked = False
                Else
                    chkDispatch.Enabled = True
                    chkDispatch.Checked = True
                End If
                If sDocRcvdBy = "NULL" Then
                    chkReceived.Enabled = False
                    chkReceived.Checked = False
                Else
                    chkReceived.Enabled = True
                    chkReceived.Checked = True
                End If
            ' A status matching no case leaves every box disabled and unchecked from the reset.
            Case Else

        End Select
    End Sub
End Class
