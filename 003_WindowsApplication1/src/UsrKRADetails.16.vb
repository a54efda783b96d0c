' When the KRA occupation lookup passes validation, its text is copied into the occupation lookups
' of the LD, CDSL and NSDL detail controls on frmKRAMain. Each copy is translated to that
' control's own code and caption. Which of the three are filled depends on leAcType.EditValue, and
' afterwards the other-occupation text box is enabled only for OTHERS. Option Compare Text makes
' every string comparison here case-insensitive, including the Select Case labels, so "service"
' and "SERVICE" land in the same branch.
Option Compare Text

Partial Public Class UsrKRADetails

    ''' <summary>
    ''' Since sender is typed Object, each sender.Text below is resolved by late binding at run
    ''' time.
    ''' </summary>
    Private Sub lefhkraoccupation_Validated(sender As Object, e As EventArgs) Handles lefhkraoccupation.Validated

        With ModKRA.frmKRAMain
            ' An empty strOccupation, or Nothing, which VB treats as equal to "", skips all
            ' copying and also leaves the other-occupation box's enabled state as it was.
            If .strOccupation = "" Then
            Else

                ' The values tested by the three blocks are those from 1 to 7 with the 1, 2 and 4
                ' bit set respectively. So 7 fills LD, CDSL and NSDL, 3 fills LD and CDSL only,
                ' and 4 fills only NSDL.
                If .leAcType.EditValue = 1 Or .leAcType.EditValue = 3 Or .leAcType.EditValue = 5 Or .leAcType.EditValue = 7 Then ''LDimp
                    ' LD stores text codes in both EditValue and Text rather than numbers; the
                    ' trimmed sender text picks the branch.
                    Select Case sender.Text.ToString.Trim
                        Case "BUSINESSMAN"
                            .loUsrLDDetails.leldoccupation.EditValue = "BUSINESS"
                            .loUsrLDDetails.leldoccupation.Text = "BUSINESS"
                        Case "STUDENT"
                            .loUsrLDDetails.leldoccupation.EditValue = "RETIRED"
                            .loUsrLDDetails.leldoccupation.Text = "RETIRED"
                        Case "OTHERS"
                            .loUsrLDDetails.leldoccupation.EditValue = "OTHERS"
                            .loUsrLDDetails.leldoccupation.Text = "OTHERS"
                        Case "BUSINES"
                            .loUsrLDDetails.leldoccupation.EditValue = "BUSINESS"
                            .loUsrLDDetails.leldoccupation.Text = "BUSINESS"
                        Case "PROFESSIONAL"
                            .loUsrLDDetails.leldoccupation.EditValue = "PROFESSIONAL"
                            .loUsrLDDetails.leldoccupation.Text = "PROFESSIONAL"
                        Case "AGRICULTURE"
                            .loUsrLDDetails.leldoccupation.EditValue = "AGRICULTURE"
                            .loUsrLDDetails.leldoccupation.Text = "AGRICULTURE"
                        Case "RETIRED"
                            .loUsrLDDetails.leldoccupation.EditValue = "RETIRED"
                            .loUsrLDDetails.leldoccupation.Text = "RETIRED"
                        Case "SERVICE"
                            .loUsrLDDetails.leldoccupation.EditValue = "SERVICE"
                            .loUsrLDDetails.leldoccupation.Text = "SERVICE"
                        ' OCCUPATION_9 and HOUSEWIFE become LD_OCCUPATION_9 and LD_OCCUPATION_10,
                        ' and STUDENT above is stored as RETIRED.
                        Case "OCCUPATION_9"
                            .loUsrLDDetails.leldoccupation.EditValue = "LD_OCCUPATION_9"
                            .loUsrLDDetails.leldoccupation.Text = "LD_OCCUPATION_9"
                        Case "HOUSEWIFE"
                            .loUsrLDDetails.leldoccupation.EditValue = "LD_OCCUPATION_10"
                            .loUsrLDDetails.leldoccupation.Text = "LD_OCCUPATION_10"
                        Case "FARMER"
                            .loUsrLDDetails.leldoccupation.EditValue = "FARMER"
                            .loUsrLDDetails.leldoccupation.Text = "FARMER"
                    End Select
                    ' This runs whatever the text, so an unmatched value leaves the LD lookup's
                    ' previous value in place yet still locks it.
                    .loUsrLDDetails.leldoccupation.Enabled = False
                End If

                ' Unlike LD, CDSL has no case for OCCUPATION_9 and is never disabled here, so an
                ' unmatched value leaves it editable with its previous contents.
                If .leAcType.EditValue = 2 Or .leAcType.EditValue = 3 Or .leAcType.EditValue = 6 Or .leAcType.EditValue = 7 Then
                    Select Case sender.Text.ToString.Trim
                        Case "BUSINESSMAN"
                            ' CDSL takes a numeric code in EditValue with a caption in Text. For
                            ' example, BUSINESSMAN becomes 3, and BUSINES becomes 8 with the
                            ' caption PRIVATE SECTOR.
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 3
                            .loUsrCDSLDetails.lecdsloccupation.Text = "BUSINESSMAN"
                        Case "STUDENT"
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 11
                            .loUsrCDSLDetails.lecdsloccupation.Text = "STUDENT"
                        Case "OTHERS"
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 9
                            .loUsrCDSLDetails.lecdsloccupation.Text = "OTHERS"
                        Case "BUSINES"
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 8
                            .loUsrCDSLDetails.lecdsloccupation.Text = "PRIVATE SECTOR"
                        Case "PROFESSIONAL"
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 6
                            .loUsrCDSLDetails.lecdsloccupation.Text = "PROFESSIONAL"
                        Case "AGRICULTURE"
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 7
                            .loUsrCDSLDetails.lecdsloccupation.Text = "AGRICULTURE"
                        Case "RETIRED"
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 2
                            .loUsrCDSLDetails.lecdsloccupation.Text = "RETIRED"
                        Case "SERVICE"
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 4
                            .loUsrCDSLDetails.lecdsloccupation.Text = "SERVICE"
                        Case "HOUSEWIFE"
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 5
                            .loUsrCDSLDetails.lecdsloccupation.Text = "HOUSEWIFE"
                        Case "FARMER" ''FARMER
                            .loUsrCDSLDetails.lecdsloccupation.EditValue = 10
                            .loUsrCDSLDetails.lecdsloccupation.Text = "FARMER"
                    End Select
                End If

                ' NSDL also takes numeric codes. STUDENT and OTHERS both give 1 with the caption
                ' STUDENT, and the NSDL lookup is not disabled afterwards.
                If .leAcType.EditValue = 4 Or .leAcType.EditValue = 5 Or .leAcType.EditValue = 6 Or .leAcType.EditValue = 7 Then 'NSDL
                    Select Case sender.Text.ToString.Trim
                        Case "BUSINESSMAN"
                            .loUsrNSDLDetails.lensdloccupation.EditValue = 5
                            .loUsrNSDLDetails.lensdloccupation.Text = "BUSINESSMAN"
                        Case "STUDENT"
                            .loUsrNSDLDetails.lensdloccupation.EditValue = 1
                            .loUsrNSDLDetails.lensdloccupation.Text = "STUDENT"
                        Case "OTHERS"
                            .loUsrNSDLDetails.lensdloccupation.EditValue = 1
                            .loUsrNSDLDetails.lensdloccupation.Text = "STUDENT"
                        Case "BUSINES"
                            .loUsrNSDLDetails.lensdloccupation.EditValue = 7
                            .loUsrNSDLDetails.lensdloccupation.Text = "PRIVATE SERVICE"
                        Case "PROFESSIONAL"
                            .loUsrNSDLDetails.lensdloccupation.EditValue = 3
                            .loUsrNSDLDetails.lensdloccupation.Text = "PROFESSIONAL"
                        Case "AGRICULTURE"
                            .loUsrNSDLDetails.lensdloccupation.EditValue = 8
                            .loUsrNSDLDetails.lensdloccupation.Text = "AGRICULTURE"
                        Case "RETIRED"
                            .loUsrNSDLDetails.lensdloccupation.EditValue = 6
                            .loUsrNSDLDetails.lensdloccupation.Text = "RETIRED"
                        Case "SERVICE"
                            .loUsrNSDLDetails.lensdloccupation.EditValue = 2
                            .loUsrNSDLDetails.lensdloccupation.Text = "SERVICE"
                        ' This catches every other text, including HOUSEWIFE, FARMER and
                        ' OCCUPATION_9. So once this block runs, NSDL always receives a value, 8
                        ' captioned AGRICULTURE, even if the text matches no case.
                        Case Else
                            .loUsrNSDLDetails.lensdloccupation.EditValue = 8
                            .loUsrNSDLDetails.lensdloccupation.Text = "AGRICULTURE"
                    End Select
                End If

                ' This reads the lookup's own Text untrimmed, not the trimmed sender text used
                ' above. Every value except OTHERS disables the other-occupation box.
                If lefhkraoccupation.Text = "OTHERS" Then
                    ' Because of Option Compare Text, "others" in any letter case also enables the
                    ' box.
                    ctxtfhkraoccupationother.Enabled = True
                Else
                    ctxtfhkraoccupationother.Enabled = False
                End If
            End If
        End With
    End Sub

End Class
