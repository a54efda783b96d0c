' Validation handlers on the KRA details control copy or propagate values into other panels of
' FrmClientMaster_New once a field is left. Each handler first returns if
' FrmClientMaster_New.cnccmcode is empty, so nothing propagates until that code is set.
' Residential status toggles the matching proof field, entity type unlocks and prefills the
' director grid, and holder father names are pushed to the NSDL and CDSL tabs chosen by leAcType.
' Option Compare Text makes every string equality here case-insensitive.
Option Compare Text

Imports CCMCenralized.ConnectionClass

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves the first, second and third holders, and the identity of sender picks
    ''' which proof lookup is changed, so adding a holder needs both a Handles entry and a matching
    ''' branch.
    ''' </summary>
    Private Sub lefhkraresstatus_Validated(sender As Object, e As EventArgs) Handles lefhkraresstatus.Validated, leshkraresstatus.Validated, lethkraresstatus.Validated
        If FrmClientMaster_New.cnccmcode = "" Then Return
        Try


            ' For resident individuals the proof is set to NA in both EditValue and Text and then
            ' locked. Any other status only re-enables the proof, leaving NA in place until the
            ' user changes it.
            If sender.EditValue.ToString = "01-Resident Individual" Then
                If sender Is lefhkraresstatus Then
                    lefhkraresproof.EditValue = "NA"
                    lefhkraresproof.Text = "NA"
                    lefhkraresproof.Enabled = False
                ElseIf sender Is leshkraresstatus Then
                    leshkraresproof.EditValue = "NA"
                    leshkraresproof.Text = "NA"
                    leshkraresproof.Enabled = False
                ElseIf sender Is lethkraresstatus Then
                    lethkraresproof.EditValue = "NA"
                    lethkraresproof.Text = "NA"
                    lethkraresproof.Enabled = False
                End If
            Else
                If sender Is lefhkraresstatus Then
                    lefhkraresproof.Enabled = True
                ElseIf sender Is leshkraresstatus Then
                    leshkraresproof.Enabled = True
                ElseIf sender Is lethkraresstatus Then
                    lethkraresproof.Enabled = True
                End If
            End If
            ' When ltbprimary(16) is "True", the other-residence field on the specific-details
            ' panel is blanked for 98-Others so it can be filled in, and set to NA for anything
            ' else. The uppercased value still matches the mixed-case literal because Option
            ' Compare Text ignores case.
            If (ltbprimary(16) = "True") Then

                If UCase(sender.EditValue.ToString) = "98-Others" Then
                    FrmClientMaster_New.loUsrSpecDetails.ctxtutiotherresstatus.text = ""
                Else
                    FrmClientMaster_New.loUsrSpecDetails.ctxtutiotherresstatus.text = "NA"
                End If

            End If
        Catch ex As Exception
            ' Any exception, such as calling ToString on a Nothing EditValue, goes to Saveerror
            ' instead of escaping the Validated event.
            Saveerror(ex, Nothing)
        End Try
    End Sub


    Private Sub lefhkrapfrcountry_Validated(sender As Object, e As EventArgs) Handles lefhkrapfrcountry.Validated
        If FrmClientMaster_New.cnccmcode = "" Then Return

        ' Moves focus to the company status lookup after the country is validated. The Boolean
        ' returned by Focus is not acted on.
        If lefhkracompanystatus.Focus() Then

        End If

    End Sub

    Private Sub ctxtfhkraentity_Validated(sender As Object, e As EventArgs) Handles ctxtfhkraentity.Validated
        If FrmClientMaster_New.cnccmcode = "" Then Return
        ' Promoter-group entities skip all of the unlocking and prefill below.
        If sender.EditValue = "30-Promoter and Promoter Group" Then Return
        grpfhkracostatuscommendet.Enabled = True
        ' setkragrid is called with "-1" before the grid is made editable and row 0 is written.
        FrmClientMaster_New.setkragrid("-1")
        grvwkradirector.OptionsBehavior.Editable = True
        FrmClientMaster_New.loUsrLDDetails.ctxtldnonindividualclientname.Enabled = True

        If (ltbprimary(16) = "True") Then
            ' Takes the fourth character of the PAN held in AccessibleDescription, so that text
            ' needs at least four characters or Substring throws, and this handler has no Try.
            ' Only "I" or "i" triggers the prefill, because Option Compare Text ignores case.
            Dim Genpan = FrmClientMaster_New.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1)
            If Genpan = "I" Then
                With grvwkradirector
                    ' Row 0 of the director grid takes the PAN, name and permanent address from
                    ' the general-info panel. status gets the political-connection EditValue while
                    ' cd_designation gets its display Text, and cd_state and cd_statecode both get
                    ' the state EditValue.
                    .SetRowCellValue(0, "in_pan", FrmClientMaster_New.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString.Trim)
                    .SetRowCellValue(0, "nm_cname", FrmClientMaster_New.ctxtclientname.Text.ToString.Trim)
                    .SetRowCellValue(0, "status", lefhkrapoliticalconn.EditValue)
                    .SetRowCellValue(0, "cd_designation", lefhkrapoliticalconn.Text.ToString.Trim)
                    .SetRowCellValue(0, "cd_nationality", lefhkraPFRAddproof.Text.ToString.Trim)
                    .SetRowCellValue(0, "ad1", FrmClientMaster_New.loUsrGenInfo.ctxtGenpermline1.Text.ToString.Trim)
                    .SetRowCellValue(0, "ad2", FrmClientMaster_New.loUsrGenInfo.ctxtGenpermline2.Text.ToString.Trim)
                    .SetRowCellValue(0, "ad3", FrmClientMaster_New.loUsrGenInfo.ctxtGenpermline3.Text.ToString.Trim)
                    .SetRowCellValue(0, "nm_city", FrmClientMaster_New.loUsrGenInfo.ctxtGenpermcity.Text.ToString.Trim)
                    .SetRowCellValue(0, "cd_pincode", FrmClientMaster_New.loUsrGenInfo.ctxtGenpermpin.Text.ToString.Trim)
                    .SetRowCellValue(0, "cd_state", lefhkrapfrstate.EditValue)
                    .SetRowCellValue(0, "ad_stateother", ctxtfhkrapfrstateother.Text.ToString.Trim)
                    .SetRowCellValue(0, "cd_country", lefhkrapfrcountry.Text.ToString.Trim)
                    .SetRowCellValue(0, "cd_statecode", lefhkrapfrstate.EditValue)
                End With
            End If
        End If

    End Sub

    Private Sub ctxtshkrafathername_Validated(sender As Object, e As EventArgs) Handles ctxtshkrafathername.Validated
        If FrmClientMaster_New.cnccmcode = "" Then Return
        ' leAcType 4 or 5 copies the second holder's father name to the NSDL tab, 2 or 3 copies it
        ' to the CDSL tab, and 6 or 7 copies it to both. Any other value copies nothing.
        If FrmClientMaster_New.leAcType.EditValue = 4 Or FrmClientMaster_New.leAcType.EditValue = 5 _
            Then
            FrmClientMaster_New.loUsrNSDLDetails.ctxtnsdlshfatherhusband.Text = sender.text
        ElseIf FrmClientMaster_New.leAcType.EditValue = 2 Or FrmClientMaster_New.leAcType.EditValue = 3 _
          Then
            FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslshfatherhusband.Text = sender.text
        ElseIf FrmClientMaster_New.leAcType.EditValue = 6 Or FrmClientMaster_New.leAcType.EditValue = 7 _
           Then
            FrmClientMaster_New.loUsrNSDLDetails.ctxtnsdlshfatherhusband.Text = sender.text
            FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslshfatherhusband.Text = sender.text
        End If
    End Sub

    ''' <summary>
    ''' Uses the same leAcType routing as the second-holder handler, but writes to the third-holder
    ''' father fields.
    ''' </summary>
    Private Sub ctxtthkrafathername_Validated(sender As Object, e As EventArgs) Handles ctxtthkrafathername.Validated
        If FrmClientMaster_New.cnccmcode = "" Then Return
        If FrmClientMaster_New.leAcType.EditValue = 4 Or FrmClientMaster_New.leAcType.EditValue = 5 _
            Then
            FrmClientMaster_New.loUsrNSDLDetails.ctxtnsdlthfatherhusband.Text = sender.text
        ElseIf FrmClientMaster_New.leAcType.EditValue = 2 Or FrmClientMaster_New.leAcType.EditValue = 3 _
          Then
            FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslthfatherhusband.Text = sender.text
        ElseIf FrmClientMaster_New.leAcType.EditValue = 6 Or FrmClientMaster_New.leAcType.EditValue = 7 _
           Then
            FrmClientMaster_New.loUsrNSDLDetails.ctxtnsdlthfatherhusband.Text = sender.text
            FrmClientMaster_New.loUsrCDSLDetails.ctxtcdslthfatherhusband.Text = sender.text
        End If
    End Sub


End Class
