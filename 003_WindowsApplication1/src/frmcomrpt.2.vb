' Sets up a report form whose caption and help code depend on the integer pnMenuIndex, so callers
' must set that property before the form is activated. Activation sets the caption, clears
' g_pnIsFileSave and, for indexes 24 and 25, calls Show_Title. Closing is refused unless
' blnEODReport is set; it sets g_pnIsFileSave back to True and calls Reset_Title. KeyDown turns
' Ctrl shortcuts into calls to the Exit, OK and criteria button handlers. Option Compare Text
' makes the string equality tests below case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Structure
Partial Public Class frmcomrpt
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The two Select blocks do not cover the same values: 24 and 25 get a help code but keep the
    ''' existing caption, while 22, 23 and 47 get a caption but no help code.
    ''' </summary>
    Public Property pnMenuIndex As Integer
    ''' <summary>
    ''' Maps pnMenuIndex to a member of UBOUND_Apl; both 24 and 25 give the same member.
    ''' </summary>
    Private Function getHelpCode() As Object
        Select Case pnMenuIndex
            Case 1
                Return UBOUND_Apl.mnurptclient
            Case 2
                Return UBOUND_Apl.mnurptverify
            Case 3
                Return UBOUND_Apl.mnurptnverify
            Case 4
                Return UBOUND_Apl.mnuutireport1
            Case 5
                Return UBOUND_Apl.mnuutireport2
            Case 6
                Return UBOUND_Apl.mnuutireport3
            Case 7
                Return UBOUND_Apl.mnuutirpt12
            Case 8
                Return UBOUND_Apl.mnuutireport6
            Case 9
                Return UBOUND_Apl.mnuutirpt11
            Case 10
                Return UBOUND_Apl.mnuutirpt10
            Case 15
                Return UBOUND_Apl.mnuutirpt9
            Case 16
                Return UBOUND_Apl.mnuutirpt8
            Case 17
                Return UBOUND_Apl.mnuutireport11
            Case 18
                Return UBOUND_Apl.mnuutireport13
            Case 19
                Return UBOUND_Apl.mnuutirpt7

            Case 20
                Return UBOUND_Apl.mnuutireport4
            Case 11
                Return UBOUND_Apl.mnuidbiclientdetails

            Case 26
                Return UBOUND_Apl.mnuRptInventory
            Case 27
                Return UBOUND_Apl.mnurptutipoa
            Case 28
                Return UBOUND_Apl.mnurptutisa
            Case 29
                Return UBOUND_Apl.mnurptkra
            Case 30
                Return UBOUND_Apl.mnurptageing
            Case 31
                Return UBOUND_Apl.mnurptutifatca
            Case 32
                Return UBOUND_Apl.mnuUserlistReport
            Case 42
                Return UBOUND_Apl.mnuRptInOutAudit
            Case 24, 25
                Return UBOUND_Apl.mnurptduplicatemobile
            Case 46
                Return UBOUND_Apl.mnurptUCCExport
        End Select
        ' Any index with no matching Case, such as 12 or 21, gives Nothing, so callers must allow
        ' for a missing help code.
        Return Nothing
    End Function
    Private Sub frmcomrpt_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            ' Cleared on every activation and set to True again in FormClosing, so the flag is
            ' False only while this form is the active one.
            g_pnIsFileSave = False
            ' Indexes with no Case keep whatever caption the form already had.
            Select Case pnMenuIndex
                Case 1
                    Me.Text = gp_Rlbl(1871268)
                Case 2
                    Me.Text = gp_Rlbl(1871329)
                Case 3
                    Me.Text = gp_Rlbl(1871356)
                Case 4
                    Me.Text = gp_Rlbl(1871387)
                Case 5
                    Me.Text = gp_Rlbl(1871420)
                Case 6
                    Me.Text = gp_Rlbl(1790028)
                Case 7
                    Me.Text = gp_Rlbl(1871433)
                Case 8
                    Me.Text = gp_Rlbl(1871452)
                Case 9
                    Me.Text = gp_Rlbl(1871487)
                Case 10
                    Me.Text = gp_Rlbl(1871532)
                Case 15
                    Me.Text = gp_Rlbl(1871575)
                Case 16
                    Me.Text = gp_Rlbl(1871584)
                Case 17
                    Me.Text = gp_Rlbl(1871615)
                Case 18
                    Me.Text = gp_Rlbl(1871644)
                Case 19
                    Me.Text = gp_Rlbl(1871717)
                Case 20
                    Me.Text = gp_Rlbl(1871734)
                Case 11
                    Me.Text = gp_Rlbl(1871783)
                Case 22
                    Me.Text = gp_Rlbl(1871822)
                Case 23
                    Me.Text = gp_Rlbl(1871885)
                Case 26
                    Me.Text = gp_Rlbl(1871944)
                Case 27
                    Me.Text = gp_Rlbl(1871977)
                Case 28
                    Me.Text = gp_Rlbl(1871998)
                Case 29
                    Me.Text = gp_Rlbl(1872017)
                Case 30
                    Me.Text = gp_Rlbl(1872056)
                Case 31
                    Me.Text = gp_Rlbl(1872083)
                Case 32
                    Me.Text = gp_Rlbl(1872108)
                Case 42
                    Me.Text = gp_Rlbl(1872139)
                Case 46
                    Me.Text = gp_Rlbl(1872178)
                Case 47
                    Me.Text = gp_Rlbl(1872213)
            End Select
            ' Label 5403 is the default value, and only indexes 24 and 25 replace it. For index
            ' 24, strHelpFile becomes label 1872266; if that label differs from label 5403,
            ' Show_Title runs. Any other index leaves the default, so the test fails and
            ' Show_Title is skipped.
            Dim strHelpFile As String = gp_Rlbl(5403)
            If pnMenuIndex = 24 Or pnMenuIndex = 25 Then
                strHelpFile = gp_Rlbl(1872266)
            End If
            If strHelpFile <> gp_Rlbl(5403) Then
                Dim strTitle As String = Show_Title(LESendOutput, strHelpFile, gp_UserId, gp_Session, gp_Params(0), Nothing, Nothing)
            End If
            ' Resets the cursor to the arrow after activation.
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            ' Any exception in activation is shown by ShowErrMess and not rethrown, so the form
            ' stays open.
            Call ShowErrMess(ex, Me)
        End Try
    End Sub

    Private Sub frmcomrpt_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The window stays open until Exit's confirmed close sets blnEODReport.
            If Not blnEODReport Then
                e.Cancel = True
            End If
            ' These two statements run even when the close was just cancelled, so every close
            ' attempt sets the flag and calls Reset_Title.
            g_pnIsFileSave = True
            Call Reset_Title()
        Catch ex As Exception
            Call ShowErrMess(ex, Me)
        End Try
    End Sub

    Private Sub frmcomrpt_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Escape without Ctrl only re-enables the criteria button. It does not close the form.
            If e.KeyCode = Keys.Escape And Not e.Control Then
                btncriteria.Enabled = True
            Else
                If e.Control = True Then
                    ' The key values are standard key codes: 27 is Escape, 69 is E, 79 is O, 113
                    ' is F2 and 82 is R.
                    If e.KeyValue = 27 Then
                        ' Closing goes through Exit, whose confirmed close lets FormClosing pass.
                        btnExit_Click(sender, e)
                    ElseIf e.KeyValue = 69 Then
                        ' Ctrl+E stores label 1872400 in the filter control's pcResultData before
                        ' running Exit, so that value is already set when the Exit handler runs.
                        UsrRptComFilter1.pcResultData = gp_Rlbl(1872400)
                        btnExit_Click(sender, e)

                    ElseIf e.KeyValue = 79 Or e.KeyValue = 113 Then
                        ' Focus moves to OK for Ctrl+O and Ctrl+F2 even when the check below stops
                        ' the click from running.
                        btnOk.Focus()
                        ' If pcResultData equals label 1872409, ignoring case, the OK handler is
                        ' skipped.
                        If UsrRptComFilter1.pcResultData = gp_Rlbl(1872409) Then
                            Exit Sub
                        End If
                        btnOk_Click(sender, e)
                    ElseIf e.KeyValue = 82 Then
                        ' Ctrl+R, key value 82, focuses the criteria button and then runs
                        ' its handler.
                        btncriteria.Focus()
                        btncriteria_Click(sender, e)
                    End If
                End If
            End If
        Catch ex As Exception
            Call ShowErrMess(ex, Me)
        End Try
    End Sub

End Class
