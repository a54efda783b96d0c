' Routes keyboard shortcuts for the form's input controls through one shared KeyDown handler. F1
' picks a help topic ID from the sending control's name and opens the application's compiled help
' file at that topic. F2 on three named fields runs getcdslstatecitypin and reports any exception
' through ShowError, and a space typed into a fixed set of fields is swallowed. Option Compare
' Text makes every name comparison in the Select Case blocks case-insensitive. Dispatch rests only
' on the sender's Name, so renaming a control in the designer quietly separates it from its help
' topic or key behaviour.
Option Compare Text

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The Handles list decides which controls reach this method at all; a Case below takes effect
    ''' only for a control that is both wired here and named like the Case string, ignoring case.
    ''' </summary>
    Private Sub KeyDown_Event(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
    ctxtAccountType.KeyDown, ctxtClientName.KeyDown, ctxtGenpermpin.KeyDown, ctxtGenpermcity.KeyDown,
        ctxtGenpermline3.KeyDown,
        ctxtGenpermline2.KeyDown, ctxtGenpermline1.KeyDown, ctxtGenisdstdno.KeyDown, ctxtGenFax.KeyDown,
        ctxtGenResno.KeyDown,
        ctxtGenReferredby.KeyDown, ctxtGenMobileNo.KeyDown,
        ctxtGenOfficeno.KeyDown, ctxtGencorreline1.KeyDown, ctxtGencorreline2.KeyDown, ctxtGencorreline3.KeyDown,
        ctxtGencorrecity.KeyDown, ctxtGencorrepin.KeyDown, ctxtldbccemailaddress.KeyDown,
        ctxtldccemailaddress.KeyDown, ctxtGencorreemail.KeyDown, ctxtcdslpermanentaddr1.KeyDown,
        ctxtcdslpermanentaddr2.KeyDown, ctxtcdslpermanentaddr3.KeyDown, ctxtcdslpermanentcity.KeyDown,
        ctxtcdslpermanentpin.KeyDown, ctxtcdslcorraddress1.KeyDown, ctxtcdslcorraddress3.KeyDown,
        ctxtcdslcorrcity.KeyDown, ctxtcdslcorrpincode.KeyDown, ctxtcdslcorrfax.KeyDown, ctxtcdslcorremail.KeyDown,
        ctxtcdslcorrtelephone.KeyDown, ctxtcdslforeignfax.KeyDown, ctxtcdslforeigncountry.KeyDown,
        ctxtcdslforeignzip.KeyDown,
        ctxtcdslforeigncity.KeyDown,
        ctxtcdslforeignphone.KeyDown, ctxtcdslforeignaddress3.KeyDown, ctxtcdslforeignaddress2.KeyDown,
        ctxtcdslforeignaddress1.KeyDown,
        ctxtnsdlforeigncity.KeyDown, ctxtnsdlforeignpin.KeyDown, ctxtnsdlcity.KeyDown, ctxtnsdlpin.KeyDown, ctxtnsdlmobile.KeyDown,
        ctxtnsdlemail.KeyDown, ctxtnsdltelephone.KeyDown, ctxtnsdlfax.KeyDown, ctxtnsdlforeignphone.KeyDown, ctxtnsdlforeignfax.KeyDown,
        lensdlforeignpreference.KeyDown,
        ctxtnsdlforeignaddress3.KeyDown,
        ctxtnsdlforeignaddress2.KeyDown, ctxtnsdlforeignaddress1.KeyDown, ctxtnsdladdress3.KeyDown,
        ctxtnsdladdress2.KeyDown, ctxtnsdladdress1.KeyDown, ctxtcdslperfax.KeyDown, ctxtgstnumber.KeyDown,
        leservicebranch.KeyDown, ctxtcdslGstNumber.KeyDown, lecdslservicebranch.KeyDown, ctxtnsdlGstNumber.KeyDown,
        lensdlservicebranch.KeyDown, lensdlforeignstate.KeyDown, leGenpermstate.KeyDown, ctxtGenpermcountry.KeyDown,
        leGencorrestate.KeyDown, ctxtGencorrecountry.KeyDown, ctxtcdslEmailforSMS.KeyDown,
        ctxtclientcode.KeyDown
        ' tag stays empty unless the F1 Select matches a name; Help.ShowHelp is called after that
        ' Select whether or not any Case matched.
        Dim tag As String = ""
        Dim cu As String = ""
        ' sender is typed Object, so reading Name is late-bound and resolved at run time on the
        ' actual control that raised the event.
        cu = sender.Name
        ' The F2 and F1 checks are separate Ifs, so an F2 press that finishes its lookup still
        ' reaches the F1 test, fails it, and lands in the Else branch, where only Space has any
        ' effect.
        If e.KeyCode = Keys.F2 Then
            Select Case cu
                ' F2 does something only for these three names; for every other control the key
                ' passes through with no lookup.
                Case "ctxtldccemailaddress", "ctxtcdslperstate", "ctxtGencorreline1"
                    ' With cqcr empty the handler returns at once, skipping the lookup and every
                    ' later check for this key press.
                    If cqcr = "" Then
                        Exit Sub
                    End If

                    Try
                        If e.KeyCode = Keys.F2 Then
                            ' The raising control is passed so getcdslstatecitypin can work on
                            ' that field; the returned value is not used by this handler.
                            Dim result As Object = getcdslstatecitypin(sender)
                        End If
                    Catch ex As Exception
                        ' A failure in the lookup is shown to the user and the handler returns, so
                        ' the exception does not escape the KeyDown event.
                        ShowError(ex, Nothing)
                        Exit Sub
                    End Try
            End Select
        End If
        If e.KeyCode = Keys.F1 Then
            ' Each Case maps one control name to a help topic ID string, and Select Case stops at
            ' the first Case that matches.
            Select Case cu
                Case "ctxtcdslperfax"
                    tag = "1401872"
                Case "ctxtclientcode"
                    tag = "1401881"

                Case "letypeofact"
                    tag = "1401890"
                Case "ctxtAccountType"
                    tag = "1401899"
                Case "ctxtInsbuy"
                    tag = "1401908"
                Case "ctxtinsbuymaster"
                    tag = "1401917"
                Case "ctxtInstobuy"
                    tag = "1401926"
                Case "ctxtinstobuymaster"
                    tag = "1401935"
                Case "ctxtClientName"
                    tag = "1401944"
                Case "ctxtGenpermline3"
                    tag = "1401953"
                ' The lower-case spelling still matches the control ctxtGenpermline2, because
                ' Option Compare Text makes this comparison case-insensitive.
                Case "ctxtgenpermline2"
                    tag = "1401962"
                Case "ctxtGenpermline1"
                    tag = "1401971"
                Case "ctxtGenpermpin"
                    tag = "1401980"
                Case "1374004"
                    tag = "4731494"
                Case "ctxtGenpermcity"
                    tag = "1401989"
                Case "1407082"
                    tag = "4731503"
                Case "leGenpermstate"
                    tag = "1401998"
                Case "ctxtGenpermcountry"
                    tag = "1402007"
                Case "ctxtGenFax"
                    tag = "1402016"
                Case "ctxtGenMobileNo"
                    tag = "1402070"
                Case "ctxtGenisdstdno"
                    tag = "1402079"
                Case "ctxtGstNumber"
                    tag = "1402088"
                Case "ctxtcdslGstNumber"
                    tag = "1402097"
                Case "lecdslservicebranch"
                    tag = "1402106"
                Case "lensdlservicebranch"
                    tag = "1402115"
                Case "2841523"
                    tag = "4731512"
                Case "ctxtGenReferredby"
                    tag = "1402124"
                Case "ctxtGenOfficeno"
                    tag = "1402133"
                Case "ctxtGencorreline1"
                    tag = "1402142"
                Case "ctxtGencorreline2"
                    tag = "1402151"
                Case "ctxtGencorreline3"
                    tag = "1402160"
                Case "ctxtGencorrecity"
                    tag = "1402169"
                Case "ctxtGencorrepin"
                    tag = "1402209"
                Case "leGencorrestate"
                    tag = "1402251"
                Case "ctxtGencorrecountry"
                    tag = "1402289"
                Case "ctxtldccemailaddress"
                    tag = "1402329"
                Case "ctxtldbccemailaddress"
                    tag = "1402381"
                Case "ctxtGencorreemail"
                    tag = "1402441"
                Case "ctxtcdslperaddress1"
                    tag = "1402479"
                Case "ctxtcdslperaddress2"
                    tag = "1402519"
                Case "ctxtcdslperaddress3"
                    tag = "1402557"
                Case "ctxtcdslpercity"
                    tag = "1402605"
                Case "ctxtcdslperpin"
                    tag = "1402655"
                Case "ctxtcdslperstate"
                    tag = "1402705"
                Case "ctxtcdslpercountry"
                    tag = "1402751"
                Case "ctxtcdslperGstNumber"
                    tag = "1402795"
                Case "ctxtcdslEmailforSMS"
                    tag = "1402841"
                Case "ctxtcdslperfax"
                    tag = "1402881"
                Case "ctxtcdslcorraddress1"
                    tag = "1402925"
                Case "ctxtcdslcorraddress2"
                    tag = "1402975"
                Case "ctxtcdslcorraddress3"
                    tag = "1403033"
                Case "ctxtcdslcorrcity"
                    tag = "1403103"
                Case "ctxtcdslcorrpincode"
                    tag = "1403147"
                Case "ctxtcdslcorrstate"
                    tag = "1403193"
                Case "ctxtcdslcorrcountry"
                    tag = "1403239"
                Case "ctxtcdslcorrfax"
                    tag = "1403295"
                Case "ctxtcdslcorremail"
                    tag = "1403337"
                Case "ctxtcdslcorrtelephone"
                    tag = "1403391"
                Case "ctxtcdslforeignaddress1"
                    tag = "1403437"
                Case "ctxtcdslforeignaddress2"
                    tag = "1403483"
                Case "ctxtcdslforeignaddress3"
                    tag = "1403517"
                Case "ctxtcdslforeigncity"
                    tag = "1403559"
                Case "ctxtcdslforeignzip"
                    tag = "1403599"
                Case "ctxtcdslforeigncountry"
                    tag = "1403643"
                Case "ctxtcdslforeignphone"
                    tag = "1403701"
                Case "ctxtcdslforeignfax"
                    tag = "1403749"
                    ' Added on 20240808 for CDSL MTF changes

                Case "ctxtcdslpanbankname"
                    tag = "1403797"
                Case "ctxtcdslpanbankbranch"
                    tag = "1403843"
                Case "ctxtcdslpanbankmicr"
                    tag = "1403897"
                Case "ctxtcdslpaninfasc"
                    tag = "1403939"

            End Select
            ' The .chm is looked up in a help folder under the executable's startup directory and
            ' opened by TopicId with tag as the topic; for example, F1 in ctxtClientName sets tag
            ' to 1401944 and opens that topic.
            Help.ShowHelp(Me, System.Windows.Forms.Application.StartupPath & "/help/greenlogo1.chm",
                          HelpNavigator.TopicId, tag)
        Else
            ' This branch runs for every key that is not F1, including F2 after its lookup has
            ' completed.
            Select Case sender.Name
                ' Only controls whose Name is in this list, and which are also wired in the
                ' Handles clause, get the space filter.
                Case "CDA", "ctxtGenpermline1", "BEO", "NRE", "TMM", "LCM", "DSA", "ctxtInsbuy", "ctxtGenisdstdno", "NOMC", "BOID", "ctxtinstobuymaster", "ctxtcdslcorrtelephone"
                    If e.KeyCode = Keys.Space Then
                        ' SuppressKeyPress keeps the KeyPress event from firing and the space
                        ' character out of the control, so a space cannot be typed in these fields
                        ' while other keys pass through unchanged.
                        e.SuppressKeyPress = True
                    End If
            End Select
        End If
    End Sub
End Class
