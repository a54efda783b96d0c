' Event handlers for the NSDL details user control. An F2 lookup fills the family box from a
' shared search dialog. Validating handlers check the branch, family and address codes through
' loHolderMove.ValidateEntry, and the category handler turns the HUF tab on or off. Same-as check
' boxes copy a correspondence or permanent address from loHolderMove.loUsrGenInfo into the NSDL,
' shareholder or third-holder fields, and each box unchecks its partner before copying. The lookup
' and Validating handlers do nothing while loHolderMove.ldBenid is empty; the check-box handlers
' do not test it.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Partial Public Class UsrNSDLDetailsMOD
    Inherits XtraUserControl


    ''' <summary>
    ''' F2 runs a lookup with code "108". The upper-cased branch text is the search value and the
    ''' firm number is the filter, both passed through the shared pcSearch* variables set before
    ''' ShowDialog. The dialog returns one tab-separated row, and index 1 becomes the family code,
    ''' so a return of "A&lt;tab&gt;B" sets the box to "B". A non-empty return with no tab has no
    ''' index 1, and that error goes to CatchException. Because the form is created before the Try,
    ''' Finally disposes it on every path, including the early Exit Sub.
    ''' </summary>
    Private Sub ctxtnsdlfamily_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtnsdlfamily.KeyDown
        Dim frm As New frmCommonSearch
        Try
            If loHolderMove.ldBenid = "" Then Exit Sub
            ''Family Master
            If e.KeyCode = Keys.F2 Then
                pcSearchTitleText = "108"
                pcSearchValueText = UCase(ctxtnsdlbranch.Text)
                pcSearchFilterText = loHolderMove.lcfirmnumber
                frm.ShowDialog(Me)
                ' Only the title is reset after the dialog closes; the value and filter variables
                ' keep this lookup's text.
                pcSearchTitleText = ""
                If frm.pcSearchRetString <> "" Then
                    Dim s() As String = Split(frm.pcSearchRetString, Chr(9), , CompareMethod.Text)
                    ctxtnsdlfamily.Text = s(1).ToString
                End If
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        Finally
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the branch box until ValidateEntry accepts its text under
    ''' code "108". If ValidateEntry throws, the error is reported and Cancel stays False, so focus
    ''' can leave.
    ''' </summary>
    Private Sub ctxtnsdlbranch_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdlbranch.Validating
        Try
            If loHolderMove.ldBenid = "" Then Exit Sub
            If loHolderMove.ValidateEntry("108", ctxtnsdlbranch.Text, "", "", "") = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlfamily_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdlfamily.Validating
        Try
            If loHolderMove.ldBenid = "" Then Exit Sub
            ''Family Master
            If ctxtnsdlbranch.Text.Trim = "" Then
                Exit Sub
            End If

            ' An invalid family code moves focus to the branch box and does not cancel. The user
            ' can still leave this field, so the branch half of the pair can be changed.
            If loHolderMove.ValidateEntry("106", ctxtnsdlfamily.Text, "", "", "") = False Then
                ctxtnsdlbranch.Focus()
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub
    Private Sub ctxtnsdladdress2_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdladdress2.Validating
        Try
            If loHolderMove.ldBenid = "" Then Exit Sub


            ' Only application types 4 to 7 check the second address line, using code "312" with
            ' "801" as the extra argument. For every other type the line is accepted as typed and
            ' focus is never held.
            If ldApplicationType = 4 Or ldApplicationType = 5 Or ldApplicationType = 6 Or ldApplicationType = 7 Then
                If loHolderMove.ValidateEntry("312", ctxtnsdladdress2.Text, "801", "", "") = False Then
                    e.Cancel = True

                End If
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub
    Private Sub lensdlcategorytype_Validating(sender As Object, e As CancelEventArgs) Handles lensdlcategorytype.Validating
        Try

            If loHolderMove.ldBenid = "" Then Exit Sub

            ' The combo boxes are reloaded first, and the category text is read only after that
            ' call.
            NSDL_ComboBox_Load(sender, e)

            ' Option Compare Text makes these comparisons case-insensitive. INDIVIDUAL forces
            ' subtype 1/"NA" and disables the HUF tab. Only HUF enables
            ' the tab, and every other category disables it.
            If lensdlcategorytype.Text = "INDIVIDUAL" Then
                lensdlcategorysubtype.EditValue = 1
                lensdlcategorysubtype.Text = "NA"
                tabpagensdlHUFDetails.Enabled = False
            ElseIf lensdlcategorytype.Text.Trim = "HINDU UNDIVIDED FAMILY" Then
                tabpagensdlHUFDetails.Enabled = True
            Else
                tabpagensdlHUFDetails.Enabled = False
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the box becomes checked. Unchecking skips the whole body, so the copied
    ''' shareholder address stays in place. A blank shareholder name shows a message and copies
    ''' nothing, though the box remains checked.
    ''' </summary>
    Private Sub chknsdlshaddrsameascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlshaddrsameascorre.CheckedChanged
        If chknsdlshaddrsameascorre.Checked = True Then
            If ctxtnsdlshname.Text.Trim = "" Then
                XtraMessageBox.Show("Please Enter Shareholder Name First In Shareholder Tab", "Message")
                Exit Sub
            End If
            Try
                If chknsdlshaddrsameascorre.CheckState = CheckState.Checked Then
                    ' Unchecking the permanent partner raises its CheckedChanged handler, which
                    ' does nothing for an unchecked box, so the values copied next are left alone.
                    chknsdlshaddrsameaspermnt.CheckState = CheckState.Unchecked
                    ctxtnsdlshaddr1.Text = loHolderMove.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtnsdlshaddr2.Text = loHolderMove.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtnsdlshaddr3.Text = loHolderMove.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtnsdlshcity.Text = loHolderMove.loUsrGenInfo.ctxtGencorrecity.Text
                    ctxtnsdlshpin.Text = loHolderMove.loUsrGenInfo.ctxtGencorrepin.Text
                Else
                    ctxtnsdlshaddr1.Text = ""
                    ctxtnsdlshaddr2.Text = ""
                    ctxtnsdlshaddr3.Text = ""
                    ctxtnsdlshcity.Text = ""
                    ctxtnsdlshpin.Text = ""
                End If
            Catch ex As Exception
                CatchException(ex, Nothing)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Unlike the shareholder boxes, this handler acts on both states and needs no holder name.
    ''' Checking copies the correspondence address, fax and state; unchecking blanks them and resets
    ''' the PIN to "0000" rather than leaving it empty. The telephone step after the If runs in both
    ''' cases.
    ''' </summary>
    Private Sub chknsdladdresssameascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdladdresssameascorre.CheckedChanged
        Try
            If chknsdladdresssameascorre.CheckState = CheckState.Checked Then
                ' If the permanent box was checked, unchecking it runs
                ' chknsdladdresssameaspermanent_CheckedChanged, whose Else branch blanks the
                ' address and state. That has to happen before the copy below; otherwise the
                ' blanking would overwrite the correspondence values.
                chknsdladdresssameaspermanent.CheckState = CheckState.Unchecked
                ctxtnsdladdress1.Text = loHolderMove.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtnsdladdress2.Text = loHolderMove.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtnsdladdress3.Text = loHolderMove.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtnsdlcity.Text = loHolderMove.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtnsdlpin.Text = loHolderMove.loUsrGenInfo.ctxtGencorrepin.Text
                ctxtnsdlfax.Text = loHolderMove.loUsrGenInfo.ctxtGenfax.Text
                ' The state is copied as both key and display text, but the country gets only its
                ' display text. Unchecking clears both values for each.
                lensdlstate.EditValue = loHolderMove.loUsrGenInfo.leGencorrestate.EditValue
                lensdlstate.Text = loHolderMove.loUsrGenInfo.leGencorrestate.Text
                lensdlcountry.Text = loHolderMove.loUsrGenInfo.ctxtGencorrecountry.Text
            Else
                ctxtnsdladdress1.Text = ""
                ctxtnsdladdress2.Text = ""
                ctxtnsdladdress3.Text = ""
                ctxtnsdlcity.Text = ""
                ctxtnsdlpin.Text = "0000"
                ctxtnsdlfax.Text = ""
                lensdlstate.EditValue = ""
                lensdlstate.Text = ""
                lensdlcountry.EditValue = ""
                lensdlcountry.Text = ""
            End If
            ' If pnBoid(16) is not "2", the office number is used when non-blank, else the
            ' residence number. If it is "2" and pcNSDLClosureCode is "A", the telephone is left
            ' unchanged. Otherwise the office number is preferred, and the fallback joins the
            ' trimmed ctxtGenisdstdno text to the residence number, so "022 " and "12345678" give
            ' "02212345678".
            If pnBoid(16) <> "2" Then
                If loHolderMove.loUsrGenInfo.ctxtGenofficeno.Text.Trim <> "" Then
                    ctxtnsdltelephone.Text = loHolderMove.loUsrGenInfo.ctxtGenofficeno.Text
                Else
                    ctxtnsdltelephone.Text = loHolderMove.loUsrGenInfo.ctxtGenresidence.Text
                End If
            Else
                If pcNSDLClosureCode <> "A" Then
                    If loHolderMove.loUsrGenInfo.ctxtGenofficeno.Text.Trim <> "" Then
                        ctxtnsdltelephone.Text = loHolderMove.loUsrGenInfo.ctxtGenofficeno.Text
                    Else
                        ctxtnsdltelephone.Text = loHolderMove.loUsrGenInfo.ctxtGenisdstdno.Text.Trim + loHolderMove.loUsrGenInfo.ctxtGenresidence.Text
                    End If
                End If
            End If

        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the correspondence handler for the permanent address, with two differences: no fax
    ''' is copied or cleared, and unchecking blanks the PIN instead of setting "0000". The partner
    ''' is unchecked first for the same reason: its Else branch blanks the address, and the copy
    ''' must come after that.
    ''' </summary>
    Private Sub chknsdladdresssameaspermanent_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdladdresssameaspermanent.CheckedChanged
        Try
            If chknsdladdresssameaspermanent.CheckState = CheckState.Checked Then
                chknsdladdresssameascorre.CheckState = CheckState.Unchecked
                ctxtnsdladdress1.Text = loHolderMove.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtnsdladdress2.Text = loHolderMove.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtnsdladdress3.Text = loHolderMove.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtnsdlcity.Text = loHolderMove.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtnsdlpin.Text = loHolderMove.loUsrGenInfo.ctxtGenpermpin.Text
                lensdlstate.EditValue = loHolderMove.loUsrGenInfo.leGenpermstate.EditValue
                lensdlstate.Text = loHolderMove.loUsrGenInfo.leGenpermstate.Text
                lensdlcountry.Text = loHolderMove.loUsrGenInfo.ctxtGenpermcountry.Text
            Else
                ctxtnsdladdress1.Text = ""
                ctxtnsdladdress2.Text = ""
                ctxtnsdladdress3.Text = ""
                ctxtnsdlcity.Text = ""
                ctxtnsdlpin.Text = ""
                lensdlstate.EditValue = ""
                lensdlstate.Text = ""
                lensdlcountry.EditValue = ""
                lensdlcountry.Text = ""
            End If
            ' Same telephone rule as in the correspondence handler, applied whether the box was
            ' checked or unchecked.
            If pnBoid(16) <> "2" Then
                If loHolderMove.loUsrGenInfo.ctxtGenofficeno.Text.Trim <> "" Then
                    ctxtnsdltelephone.Text = loHolderMove.loUsrGenInfo.ctxtGenofficeno.Text
                Else
                    ctxtnsdltelephone.Text = loHolderMove.loUsrGenInfo.ctxtGenresidence.Text
                End If
            Else
                If pcNSDLClosureCode <> "A" Then
                    If loHolderMove.loUsrGenInfo.ctxtGenofficeno.Text.Trim <> "" Then
                        ctxtnsdltelephone.Text = loHolderMove.loUsrGenInfo.ctxtGenofficeno.Text
                    Else
                        ctxtnsdltelephone.Text = loHolderMove.loUsrGenInfo.ctxtGenisdstdno.Text.Trim + loHolderMove.loUsrGenInfo.ctxtGenresidence.Text
                    End If
                End If
            End If

        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Same flow as the shareholder correspondence box, but with the permanent address as the
    ''' source. Unchecking the correspondence partner runs that box's handler, which does nothing
    ''' once its box is unchecked.
    ''' </summary>
    Private Sub chknsdlshaddrsameaspermnt_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlshaddrsameaspermnt.CheckedChanged
        If chknsdlshaddrsameaspermnt.Checked = True Then
            If ctxtnsdlshname.Text.Trim = "" Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show("Please Enter Shareholder Name First In Shareholder Tab", "Message")
                Exit Sub
            End If

            Try
                If chknsdlshaddrsameaspermnt.CheckState = CheckState.Checked Then
                    chknsdlshaddrsameascorre.CheckState = CheckState.Unchecked
                    ctxtnsdlshaddr1.Text = loHolderMove.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtnsdlshaddr2.Text = loHolderMove.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtnsdlshaddr3.Text = loHolderMove.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtnsdlshcity.Text = loHolderMove.loUsrGenInfo.ctxtGenpermcity.Text
                    ctxtnsdlshpin.Text = loHolderMove.loUsrGenInfo.ctxtGenpermpin.Text
                Else
                    ctxtnsdlshaddr1.Text = ""
                    ctxtnsdlshaddr2.Text = ""
                    ctxtnsdlshaddr3.Text = ""
                    ctxtnsdlshcity.Text = ""
                    ctxtnsdlshpin.Text = ""
                End If
            Catch ex As Exception
                CatchException(ex, Nothing)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Third-holder counterpart of the shareholder correspondence box. It acts only on checking,
    ''' requires a third-holder name, clears the permanent partner and copies the correspondence
    ''' lines, city and PIN, but no state.
    ''' </summary>
    Private Sub chknsdlthaddrsameascorre_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlthaddrsameascorre.CheckedChanged
        If chknsdlthaddrsameascorre.Checked = True Then
            If ctxtnsdlthname.Text.Trim = "" Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show("Please Enter Third Holder Name First In Third Holder Tab", "Message")
                Exit Sub
            End If


            Try
                If chknsdlthaddrsameascorre.CheckState = CheckState.Checked Then
                    chknsdlthaddrsameaspermnt.CheckState = CheckState.Unchecked
                    ctxtnsdlthaddr1.Text = loHolderMove.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtnsdlthaddr2.Text = loHolderMove.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtnsdlthaddr3.Text = loHolderMove.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtnsdlthcity.Text = loHolderMove.loUsrGenInfo.ctxtGencorrecity.Text
                    ctxtnsdlthpin.Text = loHolderMove.loUsrGenInfo.ctxtGencorrepin.Text
                Else
                    ctxtnsdlthaddr1.Text = ""
                    ctxtnsdlthaddr2.Text = ""
                    ctxtnsdlthaddr3.Text = ""
                    ctxtnsdlthcity.Text = ""
                    ctxtnsdlthpin.Text = ""
                End If
            Catch ex As Exception
                CatchException(ex, Nothing)
            End Try
        End If

    End Sub

End Class
