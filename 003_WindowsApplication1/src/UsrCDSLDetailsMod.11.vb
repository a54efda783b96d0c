' Lets the user pick a city for the CDSL detail fields, checks the name prefix against the chosen
' sex, and copies the permanent or correspondence address from gloClientMaster.loUsrGenInfo into
' this control. getcdslstatecitypin builds a query over the city, state and country master tables
' and shows it in frmCommonSearch. It splits the chosen row on "|" and writes the values into the
' field pair picked by the calling control's Tag. Every routine does nothing when
' gloClientMaster.CCMProduct is empty. Option Compare Text makes the "=" string tests here
' case-insensitive, so a typed "female" still matches "FEMALE".
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetailsMod
    Inherits XtraUserControl

    ''' <summary>
    ''' locontrol is late-bound, so any control that has Text and Tag can be passed. The results
    ''' reach the form only through the controls this method sets, since no return value is
    ''' assigned.
    ''' </summary>
    Public Function getcdslstatecitypin(ByVal locontrol) As Object
        Dim lostatesql As String = ""
        Dim lreturnstring As String = ""
        Dim getresult As DataTable = Nothing
        Dim lostatecity As String = ""
        Dim lostatecode As String = ""
        Dim loCityname As String = ""
        ' The caller's Tag names the field it came from and later chooses which state and city
        ' pair gets filled. It is read before the dialog opens.
        Dim lostartswith As String = locontrol.Tag
        Try
            Dim lfrmcmnsearch As New frmCommonSearch
            Try
                ' Exit Function here still runs the Finally block, so the search form is disposed
                ' even when no product is set.
                If gloClientMaster.CCMProduct = "" Then
                    Exit Function
                End If

                Dim lofrmcmnsearch As frmCommonSearch = lfrmcmnsearch

                lostatesql = ""
                lostatesql = lostatesql & "Select citymn_cityname citycode, " & vbCrLf
                lostatesql = lostatesql & "city.citymn_statecode stcode,  " & vbCrLf
                lostatesql = lostatesql & "state.statemn_statename,  " & vbCrLf
                lostatesql = lostatesql & "country.countrymn_countryname, " & vbCrLf
                ' Removes both the '×' character and a plain 'x' from the STD code before it
                ' reaches the search grid.
                lostatesql = lostatesql & "replace(replace(citymn_stdcode,'×',''),'x','') stdcode " & vbCrLf
                lostatesql = lostatesql & "From iacitym_mast city , " & vbCrLf
                lostatesql = lostatesql & "        iastatem_mast state ," & vbCrLf
                lostatesql = lostatesql & "        lacountrym_mast country " & vbCrLf
                lostatesql = lostatesql & "Where city.citymn_statecode = state.statemn_statecode " & vbCrLf
                lostatesql = lostatesql & "And state.statemn_countrycode = country.countrymn_countrycode " & vbCrLf
                ' Filters only when the caller already holds text. For example, "MUM" becomes
                ' "like 'MUM%'". Doubling single quotes keeps an apostrophe in a city name inside
                ' the SQL literal.
                If Trim(locontrol.Text) <> "" Then
                    lostatesql = lostatesql & "And city.citymn_cityname like '" & Replace(locontrol.Text, "'", "''") & "%' "
                End If
                gloSearchRetValue = ""
                lofrmcmnsearch.pcSearchFormCap = "City Name"

                lofrmcmnsearch.StartPosition = FormStartPosition.CenterParent
                ' Five captions for the five selected columns, in the same order as the select
                ' list.
                lofrmcmnsearch.SearchFiledsList = "City,State Code,State,Country,STD Code"
                lofrmcmnsearch.SearchSQL = lostatesql
                Dim lcword As String = lofrmcmnsearch.ctxtSreachText.Text.ToUpper()
                Dim lresult As DialogResult = lofrmcmnsearch.ShowDialog(Me)

                ' Only a non-empty return string is processed. Otherwise the caller and all target
                ' fields keep their current text.
                If lofrmcmnsearch.pcSearchRetString <> "" Then

                    ' The first three "|" fields are used. A return string with fewer than three
                    ' fields throws when indexed, and the inner Catch reports it before any target
                    ' field changes.
                    Dim retarr() As String = Split(lofrmcmnsearch.pcSearchRetString, "|")
                    loCityname = retarr(0).Trim
                    lostatecity = retarr(1).Trim
                    lostatecode = retarr(2).Trim
                    ' The chosen value always goes back into the calling control, whatever its
                    ' Tag.
                    locontrol.Text = loCityname
                    ' Each Tag value maps to exactly one pair of state and city fields. A Tag not
                    ' listed here changes only the calling control.
                    If lostartswith = "leGencitycode" Then
                        ctxtcdslshstate.Text = lostatecode
                        ctxtcdslshcity.Text = lostatecity

                    ElseIf lostartswith = "leGencompanycitycode" Then
                        ctxtcdslthstate.Text = lostatecode
                        ctxtcdslthcity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGenpermcitycode" Then
                        ctxtcdslpermanentstate.Text = lostatecode
                        ctxtcdslpermanentcity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGenforeigncitycode" Then
                        ctxtcdslforeignstate.Text = lostatecode
                        ctxtcdslforeigncity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGencorrecitycode" Then
                        ctxtcdslcorrstate.Text = lostatecode
                        ctxtcdslcorrcity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGennomineecitycode" Then
                        ctxtcdslnomineestate.Text = lostatecode
                        ctxtcdslnomineecity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGennmguardiancitycode" Then
                        ctxtcdslnmguardianstate.Text = lostatecode
                        ctxtcdslnmguardiancity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGen2ndnomineecitycode" Then
                        ctxtcdsl2ndnomstate.Text = lostatecode
                        ctxtcdsl2ndnomcity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGen2ndnmguardiancitycode" Then
                        ctxtcdsl2ndnmguardianstate.Text = lostatecode
                        ctxtcdsl2ndnmguarcity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGen3rdnomineecitycode" Then
                        ctxtcdsl3rdnomstate.Text = lostatecode
                        ctxtcdsl3rdnomcity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGen3rdnmguardiancitycode" Then
                        ctxtcdsl3rdnmguardianstate.Text = lostatecode
                        ctxtcdsl3rdnmguarcity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGenguardiancitycode" Then
                        ctxtcdslguardianstate.Text = lostatecode
                        ctxtcdslguardiancity.Text = lostatecity
                    ElseIf lostartswith = "ctxtGennriindiancitycode" Then
                        lecdslnriindianstate.Text = lostatecode
                        ctxtcdslnriindiancity.Text = lostatecity
                    ElseIf lostartswith = "txtoccupcitycode" Then
                        ' For the occupation city, the values go into the NullText of
                        ' gloClientMaster's repository editors. That is the text shown while those
                        ' editors hold no value, rather than an edited value.
                        gloClientMaster.repolenomState.NullText = lostatecode
                        gloClientMaster.repolenomCity.NullText = lostatecity
                    End If
                End If
            Catch ex As Exception
                ' Errors from the query setup, the dialog or the field routing are reported here.
                ' The Finally block then disposes the dialog on every path.
                ShowErrorMessage(ex, Nothing)
            Finally
                lfrmcmnsearch.Dispose()
            End Try
        Catch ex As Exception
            ' Catches failures in creating frmCommonSearch, which happens outside the inner Try.
            ShowErrorMessage(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' The check is skipped when either the sex or the general-info prefix is empty. FEMALE needs
    ''' MRS or MS, and MALE needs MR or DR. Any other sex value passes. For example, FEMALE with
    ''' prefix "Mr" matches neither MRS nor MS, so the message shows and validation is cancelled.
    ''' </summary>
    Private Sub CCMCDSL_lecdslsex_Validating(sender As Object, e As CancelEventArgs) Handles lecdslsex.Validating
        Try
            If gloClientMaster.CCMProduct <> "" Then
                If lecdslsex.Text = "" Then Exit Sub
                If gloClientMaster.loUsrGenInfo.leGenprefix.Text.Trim = "" Then Return
                If lecdslsex.Text = "FEMALE" Then
                    If ((gloClientMaster.loUsrGenInfo.leGenprefix.Text.Trim = "MRS") = False And (gloClientMaster.loUsrGenInfo.leGenprefix.Text.Trim = "MS") = False) Then
                        Dim lomessageboxtest As DialogResult = XtraMessageBox.Show("Prefix does not match with the Sex", "Client Details")
                        ' Cancelling keeps focus in lecdslsex, so the user cannot leave the field
                        ' until the sex or the prefix is changed to a matching pair.
                        e.Cancel = True
                        lecdslsex.Focus()
                        Return
                    End If
                ElseIf lecdslsex.Text = "MALE" Then
                    If (gloClientMaster.loUsrGenInfo.leGenprefix.Text.Trim = "MR") = False And (gloClientMaster.loUsrGenInfo.leGenprefix.Text.Trim = "DR") = False Then
                        Dim lomessageboxtest As DialogResult = XtraMessageBox.Show("Prefix does not match with the Sex", "Client Details")
                        e.Cancel = True
                        lecdslsex.Focus()
                        Return
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Unchecked copies the general-info permanent address, and checked copies the correspondence
    ''' address. Both the EditValue and the Text of the country lookup are set. The permanent
    ''' country is only right-trimmed, while the correspondence country is upper-cased.
    ''' </summary>
    Friend Sub chksameascorreaddrflag_CheckedChanged(sender As Object, e As EventArgs) Handles chksameascorreaddrflag.CheckedChanged
        Try
            If gloClientMaster.CCMProduct <> "" Then
                If chksameascorreaddrflag.Checked = False Then
                    ctxtcdslpermanentaddr1.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtcdslpermanentaddr2.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtcdslpermanentaddr3.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtcdslpermanentcity.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermcity.Text
                    lecdslpermanentcountry.EditValue = RTrim(gloClientMaster.loUsrGenInfo.ctxtGenpermcountry.Text)
                    lecdslpermanentcountry.Text = RTrim(gloClientMaster.loUsrGenInfo.ctxtGenpermcountry.Text)
                    ctxtcdslpermanentstate.Text = gloClientMaster.loUsrGenInfo.leGenpermstate.Text.Trim
                    ctxtcdslpermanentpin.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermpin.Text
                Else
                    ctxtcdslpermanentaddr1.Text = gloClientMaster.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtcdslpermanentaddr2.Text = gloClientMaster.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtcdslpermanentaddr3.Text = gloClientMaster.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtcdslpermanentcity.Text = gloClientMaster.loUsrGenInfo.ctxtGencorrecity.Text
                    lecdslpermanentcountry.EditValue = gloClientMaster.loUsrGenInfo.ctxtGencorrecountry.Text.ToUpper
                    lecdslpermanentcountry.Text = gloClientMaster.loUsrGenInfo.ctxtGencorrecountry.Text.ToUpper
                    ctxtcdslpermanentstate.Text = gloClientMaster.loUsrGenInfo.leGencorrestate.Text.Trim
                    ctxtcdslpermanentpin.Text = gloClientMaster.loUsrGenInfo.ctxtGencorrepin.Text
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The first name must be entered before anything is copied. The handler runs after the check
    ''' state has already changed, so leaving early shows the message but does not undo the tick.
    ''' </summary>
    Private Sub chkcdslshaddraspercorre_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdslshaddraspercorre.CheckedChanged
        If gloClientMaster.CCMProduct <> "" Then
            If ctxtcdslshfirstname.Text.Trim = "" Then
                Dim lomessageboxtest As DialogResult = XtraMessageBox.Show("Please Enter the FirstName", "CDSL Details")
                Exit Sub
            End If
            Try
                If chkcdslshaddraspercorre.CheckState = CheckState.Checked Then
                    ' Unchecking the other box fires its CheckedChanged, which clears these
                    ' address fields if it was ticked. The clear therefore runs first, and the
                    ' correspondence values written next are the ones that stay.
                    chkcdslshaddrasperpermnt.CheckState = CheckState.Unchecked
                    ctxtcdslshaddress1.Text = gloClientMaster.loUsrGenInfo.ctxtGencorreline1.Text
                    ctxtcdslshaddress2.Text = gloClientMaster.loUsrGenInfo.ctxtGencorreline2.Text
                    ctxtcdslshaddress3.Text = gloClientMaster.loUsrGenInfo.ctxtGencorreline3.Text
                    ctxtcdslshcity.Text = gloClientMaster.loUsrGenInfo.ctxtGencorrecity.Text
                    lecdslshcountry.EditValue = gloClientMaster.loUsrGenInfo.ctxtGencorrecountry.Text
                    lecdslshcountry.Text = gloClientMaster.loUsrGenInfo.ctxtGencorrecountry.Text
                    ctxtcdslshpincode.Text = gloClientMaster.loUsrGenInfo.ctxtGencorrepin.Text
                    ctxtcdslshstate.Text = RTrim(gloClientMaster.loUsrGenInfo.leGencorrestate.Text)
                Else
                    ' Unticking clears the shareholder address fields instead of restoring earlier
                    ' values.
                    ctxtcdslshaddress1.Text = ""
                    ctxtcdslshaddress2.Text = ""
                    ctxtcdslshaddress3.Text = ""
                    ctxtcdslshcity.Text = ""
                    ctxtcdslshstate.Text = ""
                    ctxtcdslshpincode.Text = ""
                    lecdslshcountry.Text = ""
                End If
            Catch ex As Exception
                ShowErrorMessage(ex, Nothing)
            End Try
        End If


    End Sub
    ''' <summary>
    ''' Mirrors the correspondence handler but copies the permanent address. It also requires the
    ''' first name first, and a missing name leaves the tick in place.
    ''' </summary>
    Private Sub chkcdslshaddrasperpermnt_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdslshaddrasperpermnt.CheckedChanged
        If gloClientMaster.CCMProduct <> "" Then
            If ctxtcdslshfirstname.Text.Trim = "" Then
                XtraMessageBox.Show("Please Enter the FirstName", "CDSL Details")
                Exit Sub
            End If
            Try
                If chkcdslshaddrasperpermnt.CheckState = CheckState.Checked Then
                    ' Same ordering as the correspondence handler: clearing the other box first
                    ' lets its clearing branch run before the permanent values are written.
                    chkcdslshaddraspercorre.CheckState = CheckState.Unchecked
                    ctxtcdslshaddress1.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermline1.Text
                    ctxtcdslshaddress2.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermline2.Text
                    ctxtcdslshaddress3.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermline3.Text
                    ctxtcdslshcity.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermcity.Text
                    lecdslshcountry.EditValue = gloClientMaster.loUsrGenInfo.ctxtGenpermcountry.Text
                    lecdslshcountry.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermcountry.Text
                    ctxtcdslshpincode.Text = gloClientMaster.loUsrGenInfo.ctxtGenpermpin.Text
                    ctxtcdslshstate.Text = RTrim(gloClientMaster.loUsrGenInfo.leGenpermstate.Text)
                Else
                    ' Unticking clears the same shareholder fields that the correspondence handler
                    ' clears.
                    ctxtcdslshaddress1.Text = ""
                    ctxtcdslshaddress2.Text = ""
                    ctxtcdslshaddress3.Text = ""
                    ctxtcdslshcity.Text = ""
                    ctxtcdslshstate.Text = ""
                    ctxtcdslshpincode.Text = ""
                    lecdslshcountry.Text = ""
                End If
            Catch ex As Exception
                ShowErrorMessage(ex, Nothing)
            End Try
        End If


    End Sub

End Class
