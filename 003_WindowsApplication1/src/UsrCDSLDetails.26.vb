' Keeps the CDSL nominee and guardian address fields on this control in step with the
' correspondence and permanent addresses already entered on the shared general-information
' control, reached through loCommon.loUsrGenInfo. Each address checkbox handler copies one of
' those two addresses into its block of fields when checked and blanks that block when unchecked.
' Checking one box of a correspondence/permanent pair unchecks the other, and that change runs the
' other handler's clearing branch. The minor checkboxes only enable or disable the matching
' guardian group. Option Compare Text makes the string equality tests below compare as text, so
' case is ignored.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Fills the third nominee's address from the general correspondence address. The first-name
    ''' check runs before the check state is read, so with a blank first name even unchecking shows
    ''' the message and leaves the fields as they were.
    ''' </summary>
    Private Sub chkcdsl3rdnomcorreadd_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkcdsl3rdnomcorreadd.CheckedChanged
        Try
            ' An empty pcCAFOR stops the handler before any message is shown or any field changes,
            ' so the checkbox can change state with no effect on the fields.
            If CStr(loCommon.pcCAFOR) = "" Then Exit Sub
            If ctxtcdsl3rdnomfirstname.Text.Trim = "" Then
                Dim loresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Lcl.Client.GREFNOTAVAILABLE, Lcl.Client.CCAFOR)
                Exit Sub
            End If
            ' The permanent box is unchecked before copying. If it was checked, that raises its
            ' CheckedChanged, and because the first name is already known to be non-blank, its
            ' Else branch blanks these same fields. The copy below then refills them; copying
            ' first would let that handler wipe the new values.
            If chkcdsl3rdnomcorreadd.CheckState = CheckState.Checked Then
                chkcdsl3rdnomperadd.CheckState = CheckState.Unchecked
                ctxtcdsl3rdnomaddress1.Text = loCommon.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdsl3rdnomaddress2.Text = loCommon.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdsl3rdnomaddress3.Text = loCommon.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdsl3rdnomcity.Text = loCommon.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtcdsl3rdnompin.Text = loCommon.loUsrGenInfo.ctxtGencorrepin.Text
                ' The country lookup gets both EditValue and Text from the source country text
                ' box. The state goes into a plain text field, taken from the trimmed display text
                ' of the source state lookup.
                lecdsl3rdnomcountry.EditValue = loCommon.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdsl3rdnomcountry.Text = loCommon.loUsrGenInfo.ctxtGencorrecountry.Text
                ctxtcdsl3rdnomstate.Text = loCommon.loUsrGenInfo.leGencorrestate.Text.Trim
            Else
                ' Unchecking blanks every field the checked branch fills, including both Text and
                ' EditValue of the country lookup.
                ctxtcdsl3rdnomaddress1.Text = ""
                ctxtcdsl3rdnomaddress2.Text = ""
                ctxtcdsl3rdnomaddress3.Text = ""
                ctxtcdsl3rdnomcity.Text = ""
                ctxtcdsl3rdnompin.Text = ""
                lecdsl3rdnomcountry.Text = ""
                lecdsl3rdnomcountry.EditValue = ""
                ctxtcdsl3rdnomstate.Text = ""
            End If
        Catch ex As Exception
            ' Exceptions go to ShowErrorMsg with Nothing as the second argument. Any fields
            ' assigned before the failure keep their new values, so the block can be left partly
            ' copied.
            ShowErrorMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Permanent-address counterpart of the handler above for the third nominee, with the same
    ''' guards in the same order. Checking it unchecks the correspondence box, whose handler clears
    ''' the fields before this one refills them.
    ''' </summary>
    Private Sub chkcdsl3rdnomperadd_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkcdsl3rdnomperadd.CheckedChanged
        Try
            If CStr(loCommon.pcCAFOR) = "" Then Exit Sub
            If ctxtcdsl3rdnomfirstname.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Lcl.Client.GREFNOTAVAILABLE, Lcl.Client.CCAFOR)
                Exit Sub
            End If
            If chkcdsl3rdnomperadd.CheckState = CheckState.Checked Then
                chkcdsl3rdnomcorreadd.CheckState = CheckState.Unchecked
                ctxtcdsl3rdnomaddress1.Text = loCommon.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdsl3rdnomaddress2.Text = loCommon.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdsl3rdnomaddress3.Text = loCommon.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdsl3rdnomcity.Text = loCommon.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtcdsl3rdnompin.Text = loCommon.loUsrGenInfo.ctxtGenpermpin.Text
                lecdsl3rdnomcountry.EditValue = loCommon.loUsrGenInfo.ctxtGenpermcountry.Text
                lecdsl3rdnomcountry.Text = loCommon.loUsrGenInfo.ctxtGenpermcountry.Text
                ctxtcdsl3rdnomstate.Text = loCommon.loUsrGenInfo.leGenpermstate.Text.Trim
            Else
                ctxtcdsl3rdnomaddress1.Text = ""
                ctxtcdsl3rdnomaddress2.Text = ""
                ctxtcdsl3rdnomaddress3.Text = ""
                ctxtcdsl3rdnomcity.Text = ""
                ctxtcdsl3rdnompin.Text = ""
                lecdsl3rdnomcountry.Text = ""
                lecdsl3rdnomcountry.EditValue = ""
                ctxtcdsl3rdnomstate.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Enables the second nominee's guardian group only while the minor box is ticked. Unticking
    ''' disables the group but does not clear values already typed into it.
    ''' </summary>
    Private Sub chkcdsl2ndnomminor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkcdsl2ndnomminor.CheckedChanged
        If chkcdsl2ndnomminor.Checked = True Then
            grpcdsl2ndNmguardiandet.Enabled = True
        Else
            grpcdsl2ndNmguardiandet.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same enable/disable rule for the third nominee's guardian group; guardian values stay in
    ''' place when the group is disabled.
    ''' </summary>
    Private Sub chkcdsl3rdnomminor_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkcdsl3rdnomminor.CheckedChanged
        If chkcdsl3rdnomminor.Checked = True Then
            grpcdsl3rdNmguardiandet.Enabled = True
        Else
            grpcdsl3rdNmguardiandet.Enabled = False
        End If
    End Sub

#Region "Today's Enhancement"


    ''' <summary>
    ''' Copies the general correspondence address into the second nominee's guardian fields. Unlike
    ''' the nominee handlers, the guardian first-name check applies only when checking, so once
    ''' pcCAFOR is set, unchecking always clears the fields.
    ''' </summary>
    Private Sub chk2ndnmguardiancorreadd_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk2ndnmguardiancorreadd.CheckedChanged
        Try
            If CStr(loCommon.pcCAFOR) = "" Then Exit Sub
            If chk2ndnmguardiancorreadd.CheckState = CheckState.Checked Then
                ' A blank guardian first name shows the guardian message and exits. The box stays
                ' checked with no address copied and the permanent box untouched.
                If ctxtcdsl2ndnmguarfirstname.Text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Lcl.Client.GREFNOTAVAILABLEGR, Lcl.Client.CCAFOG)
                    Exit Sub
                End If
                ' The permanent box is unchecked first. Its handler's Else branch has no name
                ' check, so if it was checked it blanks these fields, and the lines below then
                ' fill them.
                chk2ndnmguardianpermeadd.CheckState = CheckState.Unchecked
                ctxtcdsl2ndnmguaraddress1.Text = loCommon.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdsl2ndnmguaraddress2.Text = loCommon.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdsl2ndnmguaraddress3.Text = loCommon.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdsl2ndnmguarcity.Text = loCommon.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtcdsl2ndnmguarpin.Text = loCommon.loUsrGenInfo.ctxtGencorrepin.Text
                lecdsl2ndnmguarcountry.EditValue = loCommon.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdsl2ndnmguarcountry.Text = loCommon.loUsrGenInfo.ctxtGencorrecountry.Text
                ctxtcdsl2ndnmguardianstate.Text = loCommon.loUsrGenInfo.leGencorrestate.Text.Trim
            Else
                ' Clearing mirrors the checked branch field for field, so a later check starts
                ' from an empty block.
                ctxtcdsl2ndnmguaraddress1.Text = ""
                ctxtcdsl2ndnmguaraddress2.Text = ""
                ctxtcdsl2ndnmguaraddress3.Text = ""
                ctxtcdsl2ndnmguarcity.Text = ""
                ctxtcdsl2ndnmguarpin.Text = ""
                lecdsl2ndnmguarcountry.Text = ""
                lecdsl2ndnmguarcountry.EditValue = ""
                ctxtcdsl2ndnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Permanent-address counterpart for the second nominee's guardian, with the name check again
    ''' applied only when checking.
    ''' </summary>
    Private Sub chk2ndnmguardianpermeadd_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk2ndnmguardianpermeadd.CheckedChanged
        Try
            If CStr(loCommon.pcCAFOR) = "" Then Exit Sub
            If chk2ndnmguardianpermeadd.CheckState = CheckState.Checked Then
                If ctxtcdsl2ndnmguarfirstname.Text.Trim = "" Then
                    Dim loresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Lcl.Client.GREFNOTAVAILABLEGR, Lcl.Client.CCAFOG)
                    Exit Sub
                End If
                ' The correspondence box is unset before copying so its clearing branch runs first
                ' and cannot overwrite the permanent address written below.
                chk2ndnmguardiancorreadd.CheckState = CheckState.Unchecked
                ctxtcdsl2ndnmguaraddress1.Text = loCommon.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdsl2ndnmguaraddress2.Text = loCommon.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdsl2ndnmguaraddress3.Text = loCommon.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdsl2ndnmguarcity.Text = loCommon.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtcdsl2ndnmguarpin.Text = loCommon.loUsrGenInfo.ctxtGenpermpin.Text
                lecdsl2ndnmguarcountry.EditValue = loCommon.loUsrGenInfo.ctxtGenpermcountry.Text
                lecdsl2ndnmguarcountry.Text = loCommon.loUsrGenInfo.ctxtGenpermcountry.Text
                ctxtcdsl2ndnmguardianstate.EditValue = loCommon.loUsrGenInfo.leGenpermstate.Text.Trim
            Else
                ' Reached on uncheck, including when the correspondence handler unchecks this box
                ' while copying its own address.
                ctxtcdsl2ndnmguaraddress1.Text = ""
                ctxtcdsl2ndnmguaraddress2.Text = ""
                ctxtcdsl2ndnmguaraddress3.Text = ""
                ctxtcdsl2ndnmguarcity.Text = ""
                ctxtcdsl2ndnmguarpin.Text = ""
                lecdsl2ndnmguarcountry.Text = ""
                lecdsl2ndnmguarcountry.EditValue = ""
                ctxtcdsl2ndnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Correspondence copy for the third nominee's guardian, paired with chk3rdnmguardianpermeadd.
    ''' A blank guardian first name blocks only the checked path.
    ''' </summary>
    Private Sub chk3rdnmguardiancorreadd_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk3rdnmguardiancorreadd.CheckedChanged

        Try
            If CStr(loCommon.pcCAFOR) = "" Then Exit Sub
            If chk3rdnmguardiancorreadd.CheckState = CheckState.Checked Then
                If ctxtcdsl3rdnmguarfirstname.Text.Trim = "" Then
                    Dim loresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Lcl.Client.GREFNOTAVAILABLEGR, Lcl.Client.CCAFOG)
                    Exit Sub
                End If
                ' The paired permanent box is cleared first so that its handler's blanking happens
                ' before, not after, the copy.
                chk3rdnmguardianpermeadd.CheckState = CheckState.Unchecked
                ctxtcdsl3rdnmguaraddress1.Text = loCommon.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtcdsl3rdnmguaraddress2.Text = loCommon.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtcdsl3rdnmguaraddress3.Text = loCommon.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtcdsl3rdnmguarcity.Text = loCommon.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtcdsl3rdnmguarpin.Text = loCommon.loUsrGenInfo.ctxtGencorrepin.Text
                lecdsl3rdnmguarcountry.EditValue = loCommon.loUsrGenInfo.ctxtGencorrecountry.Text
                lecdsl3rdnmguarcountry.Text = loCommon.loUsrGenInfo.ctxtGencorrecountry.Text
                ctxtcdsl3rdnmguardianstate.Text = loCommon.loUsrGenInfo.leGencorrestate.Text.Trim
            Else
                ' Unchecking empties the third guardian's address, city, pin, country and state,
                ' whether the user unticked the box or the paired handler did.
                ctxtcdsl3rdnmguaraddress1.Text = ""
                ctxtcdsl3rdnmguaraddress2.Text = ""
                ctxtcdsl3rdnmguaraddress3.Text = ""
                ctxtcdsl3rdnmguarcity.Text = ""
                ctxtcdsl3rdnmguarpin.Text = ""
                lecdsl3rdnmguarcountry.Text = ""
                lecdsl3rdnmguarcountry.EditValue = ""
                ctxtcdsl3rdnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Permanent-address copy for the third nominee's guardian. Its structure matches the three
    ''' other guardian handlers, so a change to one address block usually needs the same change in
    ''' each.
    ''' </summary>
    Private Sub chk3rdnmguardianpermeadd_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk3rdnmguardianpermeadd.CheckedChanged
        Try
            If CStr(loCommon.pcCAFOR) = "" Then Exit Sub
            If chk3rdnmguardianpermeadd.CheckState = CheckState.Checked Then
                If ctxtcdsl3rdnmguarfirstname.Text.Trim = "" Then
                    Dim loresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Lcl.Client.GREFNOTAVAILABLEGR, Lcl.Client.CCAFOG)
                    Exit Sub
                End If
                ' The correspondence box is unchecked before copying, for the same ordering reason
                ' as in the paired handler.
                chk3rdnmguardiancorreadd.CheckState = CheckState.Unchecked
                ctxtcdsl3rdnmguaraddress1.Text = loCommon.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdsl3rdnmguaraddress2.Text = loCommon.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdsl3rdnmguaraddress3.Text = loCommon.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdsl3rdnmguarcity.Text = loCommon.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtcdsl3rdnmguarpin.Text = loCommon.loUsrGenInfo.ctxtGenpermpin.Text
                lecdsl3rdnmguarcountry.EditValue = loCommon.loUsrGenInfo.ctxtGenpermcountry.Text
                lecdsl3rdnmguarcountry.Text = loCommon.loUsrGenInfo.ctxtGenpermcountry.Text
                ctxtcdsl3rdnmguardianstate.Text = loCommon.loUsrGenInfo.leGenpermstate.Text.Trim
            Else
                ' Clears both Text and EditValue of the country lookup along with the text fields,
                ' leaving the whole guardian block empty.
                ctxtcdsl3rdnmguaraddress1.Text = ""
                ctxtcdsl3rdnmguaraddress2.Text = ""
                ctxtcdsl3rdnmguaraddress3.Text = ""
                ctxtcdsl3rdnmguarcity.Text = ""
                ctxtcdsl3rdnmguarpin.Text = ""
                lecdsl3rdnmguarcountry.Text = ""
                lecdsl3rdnmguarcountry.EditValue = ""
                ctxtcdsl3rdnmguardianstate.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, Nothing)
        End Try
    End Sub


#End Region


End Class
