' Drives a segment-details user control: it binds a stock-holding lookup to the shared
' query-builder table, checks ten-character PAN codes typed into two text boxes, and controls when
' the ODINDietFlag grid column can be edited. Several handlers read module-level state (mCucat,
' deviceName, myName, oneditclick, dst), and an empty mCucat switches off both the PAN check and
' the column gating. ODINDietFlag becomes editable only when focus leaves a row's flag column
' while that flag is Y, and it is locked again when focus leaves ODINDietFlag or moves to another
' row. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ComponentModel

Public Class usrSegmentDetails
    Dim pvalidate As New clsValidate

#Region "Form Events"
    Private Sub lestockholdingtype_HandleCreated(sender As Object, e As EventArgs) Handles lestockholdingtype.HandleCreated
        Dim hword As String = ""
        Dim curword As String = ""
        ' The data source is cleared before the Try, so if setup fails the lookup is left unbound
        ' rather than showing an earlier binding.
        lestockholdingtype.Properties.DataSource = Nothing
        Try
            With lestockholdingtype
                .Properties.DataSource = dst.Tables("tbQueryBuilder")
                .Properties.ShowPopupShadow = False
                ' Typed text is auto-completed against the Stockholding column while the popup
                ' never opens, and Space closes the editor.
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Stockholding", 20, "Stockholding"))
                .Properties.DisplayMember = "Stockholding"
                ' Display and value use the same column, so EditValue holds the stockholding text
                ' itself.
                .Properties.ValueMember = "Stockholding"
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            Call MASTERHEADMODULE.CatchSection(ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both PAN boxes, so sender is whichever box is losing focus.
    ''' </summary>
    Private Sub ctxtclientpan2_Validating(sender As Object, e As CancelEventArgs) Handles ctxtclientpan2.Validating, ctxtclientpan3.Validating
        Dim pvalidate As New clsValidate.CustomValidationRule
        Dim checkstring As Boolean = False
        Dim str1 As String = "L"
        Dim str2 As String = "T/R/E/U/H/P/F/F/D/J"
        Try
            ' With no client category loaded, the PAN check is skipped entirely.
            If mCucat = "" Then Exit Sub

            ' Only exactly ten characters pass. An empty box still shows the message but is not
            ' cancelled, so focus can leave it. "ABC" is cancelled.
            If sender.Text.ToString.Length <> 10 Then
                Dim popup As DialogResult = XtraMessageBox.Show("PAN Length is invalid. Kindly check this.", Me.Text)
                If sender.Text.ToString <> "" Then e.Cancel = True
                sender.Focus()
                Exit Sub

            End If

            If sender.Text.ToString <> "" Then

                ' The length check above guarantees ten characters, so these slices stay in range:
                ' (0,5) covers characters 1–5, (5,4) covers 6–9, and (9,1) covers character 10.
                checkstring = pvalidate.Validate(sender, sender.Text.ToString.Substring(0, 5), str2, "Alphabet", False)
                If Not checkstring Then
                    Dim popup As DialogResult = XtraMessageBox.Show("Value in first 5 character of PAN Should be Alphabet. kindly check this.", "CCM")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                checkstring = pvalidate.Validate(sender, sender.Text.ToString.Substring(5, 4), str1, "Alphabet", False)
                If Not checkstring Then
                    Dim popup As DialogResult = XtraMessageBox.Show("Value in 7th to 10th character of PAN Should be Number. kindly check this.", "CCM")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                checkstring = pvalidate.Validate(sender, sender.Text.ToString.Substring(9, 1), str2, "Alphabet", False)
                If Not checkstring Then
                    Dim popup As DialogResult = XtraMessageBox.Show("Value in 10th character of PAN Should be Alphabet. kindly check this.", "CCM")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                Dim fourthChar As String = sender.Text.Substring(3, 1)
                ' Because of Option Compare Text, a lowercase letter such as "p" also satisfies
                ' this test.
                If fourthChar <> "T" And fourthChar <> "R" And fourthChar <> "E" And fourthChar <> "U" And fourthChar <> "H" And fourthChar <> "P" And fourthChar <> "F" And fourthChar <> "D" And fourthChar <> "J" Then
                    Dim popup As DialogResult = XtraMessageBox.Show("Value in 4th character of PAN Should be either P, T, R, E, U, H, F, D, J. kindly check this.", "CCM")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            Call MASTERHEADMODULE.CatchSection(ex)
        End Try

    End Sub

    Private Sub usrSegmentDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The panel is enabled only for the MASTER category in edit mode. On any other device
            ' its enabled state is left untouched.
            If deviceName = myName Then
                If mCucat = "MASTER" And oneditclick Then
                    LayoutControlGroup1.Enabled = True
                Else
                    LayoutControlGroup1.Enabled = False

                End If
            End If
        Catch ex As Exception
            Call MASTERHEADMODULE.CatchSection(ex)
        End Try
    End Sub

    Private Sub grvwsegment_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwsegment.FocusedColumnChanged
        Dim irow As Integer

        If mCucat = "" Then
            Exit Sub
        End If

        Try
            With grvwsegment
                ' Negative handles, such as the new-item row or group rows, carry no cell values,
                ' so they are ignored.
                If grvwsegment.FocusedRowHandle < 0 Then Exit Sub
                irow = grvwsegment.FocusedRowHandle
                If e.PrevFocusedColumn.FieldName = "flag" Then
                    ' The value is trimmed and compared without regard to case. For example, a
                    ' flag of " y " becomes "Y" and unlocks ODINDietFlag.
                    Select Case grvwsegment.GetRowCellValue(irow, "flag").ToString.Trim

                        Case "Y"
                            .Columns("ODINDietFlag").OptionsColumn.AllowEdit = True

                        Case "N"
                            .Columns("ODINDietFlag").OptionsColumn.AllowEdit = False

                        Case Else
                            .Columns("ODINDietFlag").OptionsColumn.AllowEdit = False


                    End Select


                ElseIf e.PrevFocusedColumn.FieldName = "ODINDietFlag" Then
                    ' Leaving the diet column locks it again, so it stays editable for only one
                    ' visit after the flag was checked.
                    .Columns("ODINDietFlag").OptionsColumn.AllowEdit = False

                End If
            End With

        Catch ex As Exception
            Call MASTERHEADMODULE.CatchSection(ex)
        End Try
    End Sub

    Private Sub grvwsegment_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvwsegment.FocusedRowChanged
        Try
            ' Each row change withdraws the edit permission, so a Y on one row never unlocks
            ' another row.
            grvwsegment.Columns("ODINDietFlag").OptionsColumn.AllowEdit = False
        Catch ex As Exception
            Call MASTERHEADMODULE.CatchSection(ex, Me)
        End Try
    End Sub
#End Region

#Region "Control events"
    Private Sub chkFlag_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles chkFlag.EditValueChanging
        ' Only a change from Y to N is blocked and explained to the user. A change from N to Y
        ' goes through.
        If (e.OldValue = "Y" And e.NewValue = "N") Then

            Dim cdiag As DialogResult = XtraMessageBox.Show("Individual Segment De-Activated, Kindly verify the data if any further inspection on any segment... ", "CCM")

            e.Cancel = True

        End If
    End Sub


#End Region

End Class
