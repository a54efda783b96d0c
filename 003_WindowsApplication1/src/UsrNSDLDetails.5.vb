Option Compare Text

Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the category lookup loses focus and decides whether the HUF tab page is usable.
    ''' Every exception goes to HandleException, and e.Cancel is never set here, so a failure does
    ''' not hold focus on the control.
    ''' </summary>
    Private Sub lensdlcategorytype_Validating(ByVal sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lensdlcategorytype.Validating
        Try
            ' With no client code loaded, it skips both the segment check and the tab toggling.
            If LoUsrNSDLDetails.gClientCode = "" Then Exit Sub

            ' Receives the same sender and CancelEventArgs before the category comparison runs.
            CheckDefaultSegment(sender, e)
            ' This comparison uses the untrimmed Text, while the next one trims it. A match sets
            ' the subtype to EditValue 1 and its display text, and leaves the HUF tab's Enabled
            ' state as it was.
            If lensdlcategorytype.Text = ClsLevel.GetLevelTypename(1978306) Then
                lensdlcategorysubtype.EditValue = 1
                lensdlcategorysubtype.Text = ClsLevel.GetLevelTypename(1978323)
            ElseIf lensdlcategorytype.Text.Trim = ClsLevel.GetLevelTypename(1103545) Then
                tabpagensdlHUFDetails.Enabled = True
            Else
                tabpagensdlHUFDetails.Enabled = False
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the correspondence address into the sh fields. All the work sits inside the outer
    ''' Checked test, so unchecking the box runs nothing here.
    ''' </summary>
    Private Sub chknsdlshaddrsameascorre_CheckedChanged(ByVal sender As Object, e As System.EventArgs) Handles chknsdlshaddrsameascorre.CheckedChanged
        If chknsdlshaddrsameascorre.Checked Then
            ' A blank or whitespace-only sh name shows a message and returns before anything is
            ' copied. The check box stays checked.
            If ctxtnsdlshname.Text.Trim = "" Then
                Dim FileCreateResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ClsLevel.GetLevelTypename(2979257), ClsLevel.GetLevelTypename(1701631))
                Exit Sub
            End If
            Try
                If chknsdlshaddrsameascorre.CheckState = CheckState.Checked Then
                    ' Unchecking the partner box raises its CheckedChanged. Its handler also
                    ' starts with a Checked test, so it does nothing and the copy below is not
                    ' disturbed.
                    chknsdlshaddrsameaspermnt.CheckState = CheckState.Unchecked
                    ctxtnsdlshaddr1.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtnsdlshaddr2.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtnsdlshaddr3.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtnsdlshcity.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorrecity.Text
                    ctxtnsdlshpin.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorrepin.Text
                Else
                    ctxtnsdlshaddr1.Text = ""
                    ctxtnsdlshaddr2.Text = ""
                    ctxtnsdlshaddr3.Text = ""
                    ctxtnsdlshcity.Text = ""
                    ctxtnsdlshpin.Text = ""
                End If
            Catch ex As Exception
                HandleException(ex, Nothing)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Fills or clears the main address from the correspondence address, and then sets the
    ''' telephone. The telephone step runs whether the box was checked or unchecked.
    ''' </summary>
    Private Sub chknsdladdresssameascorre_CheckedChanged(ByVal sender As Object, e As System.EventArgs) Handles chknsdladdresssameascorre.CheckedChanged
        Try
            If chknsdladdresssameascorre.CheckState = CheckState.Checked Then
                ' The partner is unchecked before copying. If it was checked, its handler runs its
                ' Else branch and clears these same fields. Doing that first means the values
                ' copied next are the ones left in place.
                chknsdladdresssameaspermanent.CheckState = CheckState.Unchecked
                ctxtnsdladdress1.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtnsdladdress2.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtnsdladdress3.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtnsdlcity.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtnsdlpin.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorrepin.Text
                ' Fax is copied only from the correspondence side. The permanent handler neither
                ' copies nor clears it.
                ctxtnsdlfax.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenfax.Text
                lensdlstate.EditValue = LoUsrNSDLDetails.loUsrGenInfo.leGencorrestate.EditValue
                lensdlstate.Text = LoUsrNSDLDetails.loUsrGenInfo.leGencorrestate.Text
                lensdlcountry.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorrecountry.Text
            Else
                ctxtnsdladdress1.Text = ""
                ctxtnsdladdress2.Text = ""
                ctxtnsdladdress3.Text = ""
                ctxtnsdlcity.Text = ""
                ' On clearing, the pin gets the text from GetLevelTypename(4414), not an empty
                ' string as in the permanent handler.
                ctxtnsdlpin.Text = ClsLevel.GetLevelTypename(4414)
                ctxtnsdlfax.Text = ""
                lensdlstate.EditValue = ""
                lensdlstate.Text = ""
                lensdlcountry.EditValue = ""
                lensdlcountry.Text = ""
            End If
            ' There are three telephone cases. If company parameter 16 differs from the looked-up
            ' text, the office number is used if it is non-blank, otherwise the residence number.
            ' If it matches, the telephone is set only when the region code differs from its
            ' looked-up text, and is otherwise left unchanged.
            If gCompanyParams(16) <> ClsLevel.GetLevelTypename(985802) Then
                If LoUsrNSDLDetails.loUsrGenInfo.ctxtGenofficeno.Text.Trim <> "" Then
                    ctxtnsdltelephone.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenofficeno.Text
                Else
                    ctxtnsdltelephone.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenresidence.Text
                End If
            Else
                If gRegionCode <> ClsLevel.GetLevelTypename(1149475) Then
                    If LoUsrNSDLDetails.loUsrGenInfo.ctxtGenofficeno.Text.Trim <> "" Then
                        ctxtnsdltelephone.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenofficeno.Text
                    Else
                        ' The trimmed ISD/STD prefix is joined directly to the residence number.
                        ' For example, " 022 " and "2345678" give "0222345678". The office number
                        ' is used as is, without a prefix.
                        ctxtnsdltelephone.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenisdstdno.Text.Trim + LoUsrNSDLDetails.loUsrGenInfo.ctxtGenresidence.Text
                    End If
                End If
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of the correspondence handler, using the permanent address lines, city, pin, state
    ''' and country. Clearing resets both EditValue and Text of state and country, but on copy the
    ''' country gets only Text.
    ''' </summary>
    Private Sub chknsdladdresssameaspermanent_CheckedChanged(ByVal sender As Object, e As System.EventArgs) Handles chknsdladdresssameaspermanent.CheckedChanged
        Try
            If chknsdladdresssameaspermanent.CheckState = CheckState.Checked Then
                ' Same ordering reason as the correspondence handler. The partner's Else branch
                ' clears the fields and rewrites the telephone before this copy happens.
                chknsdladdresssameascorre.CheckState = CheckState.Unchecked
                ctxtnsdladdress1.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtnsdladdress2.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtnsdladdress3.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtnsdlcity.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtnsdlpin.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermpin.Text
                lensdlstate.EditValue = LoUsrNSDLDetails.loUsrGenInfo.leGenpermstate.EditValue
                lensdlstate.Text = LoUsrNSDLDetails.loUsrGenInfo.leGenpermstate.Text
                lensdlcountry.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermcountry.Text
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
            ' Same telephone selection as the correspondence handler, so both boxes leave the
            ' telephone set by identical rules.
            If gCompanyParams(16) <> ClsLevel.GetLevelTypename(985802) Then
                If LoUsrNSDLDetails.loUsrGenInfo.ctxtGenofficeno.Text.Trim <> "" Then
                    ctxtnsdltelephone.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenofficeno.Text
                Else
                    ctxtnsdltelephone.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenresidence.Text
                End If
            Else
                If gRegionCode <> ClsLevel.GetLevelTypename(1149475) Then
                    If LoUsrNSDLDetails.loUsrGenInfo.ctxtGenofficeno.Text.Trim <> "" Then
                        ctxtnsdltelephone.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenofficeno.Text
                    Else
                        ctxtnsdltelephone.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenisdstdno.Text.Trim + LoUsrNSDLDetails.loUsrGenInfo.ctxtGenresidence.Text
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the permanent address into the sh fields when checked, under the same non-blank sh
    ''' name rule as the correspondence box.
    ''' </summary>
    Private Sub chknsdlshaddrsameaspermnt_CheckedChanged(ByVal sender As Object, e As System.EventArgs) Handles chknsdlshaddrsameaspermnt.CheckedChanged
        If chknsdlshaddrsameaspermnt.Checked Then
            If ctxtnsdlshname.Text.Trim = "" Then
                Dim FileCreateResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ClsLevel.GetLevelTypename(2979257), ClsLevel.GetLevelTypename(1701631))
                Exit Sub
            End If
            Try
                If chknsdlshaddrsameaspermnt.CheckState = CheckState.Checked Then
                    ' The partner's handler does nothing when it is unchecked, so the order of
                    ' this step and the copies does not matter here.
                    chknsdlshaddrsameascorre.CheckState = CheckState.Unchecked
                    ctxtnsdlshaddr1.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtnsdlshaddr2.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtnsdlshaddr3.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtnsdlshcity.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermcity.Text
                    ctxtnsdlshpin.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermpin.Text
                Else
                    ctxtnsdlshaddr1.Text = ""
                    ctxtnsdlshaddr2.Text = ""
                    ctxtnsdlshaddr3.Text = ""
                    ctxtnsdlshcity.Text = ""
                    ctxtnsdlshpin.Text = ""
                End If
            Catch ex As Exception
                HandleException(ex, Nothing)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Copies the correspondence address into the th fields once a th name exists. It uses the
    ''' th-specific warning text, which is shared with the th permanent handler.
    ''' </summary>
    Private Sub chknsdlthaddrsameascorre_CheckedChanged(ByVal sender As Object, e As System.EventArgs) Handles chknsdlthaddrsameascorre.CheckedChanged
        If chknsdlthaddrsameascorre.Checked Then
            If ctxtnsdlthname.Text.Trim = "" Then
                ' Unlike the sh handlers, the message box result is not stored. The flow is the
                ' same: warn and return with the box still checked.
                DevExpress.XtraEditors.XtraMessageBox.Show(ClsLevel.GetLevelTypename(2979310), ClsLevel.GetLevelTypename(1701631))
                Exit Sub
            End If
            Try
                If chknsdlthaddrsameascorre.CheckState = CheckState.Checked Then
                    chknsdlthaddrsameaspermnt.CheckState = CheckState.Unchecked
                    ctxtnsdlthaddr1.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtnsdlthaddr2.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtnsdlthaddr3.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtnsdlthcity.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorrecity.Text
                    ctxtnsdlthpin.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorrepin.Text
                Else
                    ctxtnsdlthaddr1.Text = ""
                    ctxtnsdlthaddr2.Text = ""
                    ctxtnsdlthaddr3.Text = ""
                    ctxtnsdlthcity.Text = ""
                    ctxtnsdlthpin.Text = ""
                End If
            Catch ex As Exception
                HandleException(ex, Nothing)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Permanent-address counterpart for the th group. It follows the same pattern as the sh
    ''' permanent handler, with th fields and the th warning text.
    ''' </summary>
    Private Sub chknsdlthaddrsameaspermnt_CheckedChanged(ByVal sender As Object, e As System.EventArgs) Handles chknsdlthaddrsameaspermnt.CheckedChanged
        If chknsdlthaddrsameaspermnt.Checked Then
            If ctxtnsdlthname.Text.Trim = "" Then
                Dim FileCreateResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ClsLevel.GetLevelTypename(2979310), ClsLevel.GetLevelTypename(1701631))
                Exit Sub
            End If
            Try
                If chknsdlthaddrsameaspermnt.CheckState = CheckState.Checked Then
                    chknsdlthaddrsameascorre.CheckState = CheckState.Unchecked
                    ctxtnsdlthaddr1.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtnsdlthaddr2.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtnsdlthaddr3.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtnsdlthcity.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermcity.Text
                    ctxtnsdlthpin.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermpin.Text
                Else
                    ctxtnsdlthaddr1.Text = ""
                    ctxtnsdlthaddr2.Text = ""
                    ctxtnsdlthaddr3.Text = ""
                    ctxtnsdlthcity.Text = ""
                    ctxtnsdlthpin.Text = ""
                End If
            Catch ex As Exception
                HandleException(ex, Nothing)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Nominee correspondence box. The name test sits inside the Checked branch, so unchecking
    ''' always clears the nominee address fields.
    ''' </summary>
    Private Sub chknsdlnmaddrascorre_CheckedChanged(ByVal sender As Object, e As System.EventArgs) Handles chknsdlnmaddrascorre.CheckedChanged
        Try
            If chknsdlnmaddrascorre.CheckState = CheckState.Checked Then
                ' The warning appears only when checking. The box stays checked with no fields
                ' copied.
                If ctxtnsdlnomineename.Text.Trim = "" Then
                    Dim FileCreateResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ClsLevel.GetLevelTypename(1698065), ClsLevel.GetLevelTypename(1701631))
                    Exit Sub
                End If
                ' If the permanent box was checked, unchecking it runs its Else branch, which
                ' clears the nominee fields. The copy below then refills them, so the order
                ' matters.
                chknsdlnmaddraspermnt.CheckState = CheckState.Unchecked
                ctxtnsdlnomineeaddress1.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline1.Text
                ctxtnsdlnomineeaddress2.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline2.Text
                ctxtnsdlnomineeaddress3.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorreline3.Text
                ctxtnsdlnomineecity.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorrecity.Text
                ctxtnsdlnomineepin.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGencorrepin.Text
            Else
                ctxtnsdlnomineeaddress1.Text = ""
                ctxtnsdlnomineeaddress2.Text = ""
                ctxtnsdlnomineeaddress3.Text = ""
                ctxtnsdlnomineecity.Text = ""
                ctxtnsdlnomineepin.Text = ""
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Nominee permanent box. It follows the same rules as the correspondence box, with the
    ''' permanent lines, city and pin as its source.
    ''' </summary>
    Private Sub chknsdlnmaddraspermnt_CheckedChanged(ByVal sender As Object, e As System.EventArgs) Handles chknsdlnmaddraspermnt.CheckedChanged
        Try
            If chknsdlnmaddraspermnt.CheckState = CheckState.Checked Then
                If ctxtnsdlnomineename.Text.Trim = "" Then
                    Dim FileCreateResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ClsLevel.GetLevelTypename(1698065), ClsLevel.GetLevelTypename(1701631))
                    Exit Sub
                End If
                ' Unchecking the partner first lets its clearing run before these fields are
                ' filled. Reversing the order would wipe the copied address.
                chknsdlnmaddrascorre.CheckState = CheckState.Unchecked
                ctxtnsdlnomineeaddress1.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtnsdlnomineeaddress2.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtnsdlnomineeaddress3.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtnsdlnomineecity.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermcity.Text
                ctxtnsdlnomineepin.Text = LoUsrNSDLDetails.loUsrGenInfo.ctxtGenpermpin.Text
            Else
                ctxtnsdlnomineeaddress1.Text = ""
                ctxtnsdlnomineeaddress2.Text = ""
                ctxtnsdlnomineeaddress3.Text = ""
                ctxtnsdlnomineecity.Text = ""
                ctxtnsdlnomineepin.Text = ""
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class
