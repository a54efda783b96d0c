' Ticks "same as" checkboxes on the loUsrCDSLDetails control by comparing its address blocks with
' two address groups on loUsrGenInfo: the Gencorre group and the Genperm group. Each block has
' seven fields (three lines, city, country, state and pin), and every field is trimmed before
' comparing. All seven fields must match for a box to be ticked. Option Compare Text makes every =
' between strings here a case-insensitive text comparison, so differences in capitals never stop a
' match. The method reads the current Text of both controls and only ever writes Checked = True,
' so it gives a useful result only once both controls already hold their values.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports CCMService


Partial Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fourteen tests run in sequence and none of them depends on another. A box whose test fails
    ''' is left as it was rather than cleared, so a box ticked earlier stays ticked. Six CDSL blocks
    ''' are tested against both general groups. The permanent and corr blocks are tested only
    ''' against Gencorre.
    ''' </summary>
    Private Sub AutoPopulateNonResAdd()
        ' Only task ids 2, 3, 6 and 7 run the tests; any other value of
        ' modGlobal.goTaskInfo.piTaskId leaves every checkbox untouched.
        If modGlobal.goTaskInfo.piTaskId = 2 Or modGlobal.goTaskInfo.piTaskId = 3 Or modGlobal.goTaskInfo.piTaskId = 6 Or modGlobal.goTaskInfo.piTaskId = 7 Then
            ' Fields pair by position: line1 with addr1, line2 with addr2, and so on through city,
            ' country, state and pin. Because And does not short-circuit, all seven comparisons
            ' are evaluated even after one fails. For example, Gencorre line1 "  12 Park Rd " and
            ' CDSL permanent addr1 "12 PARK RD" trim to the same letters and compare equal under
            ' Option Compare Text. Two blank blocks also match, because empty strings are equal,
            ' so an unfilled CDSL block gets ticked when the Gencorre fields are blank too.
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrCDSLDetails.ctxtcdslpermanentaddr1.Text.Trim And _
                   loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrCDSLDetails.ctxtcdslpermanentaddr2.Text.Trim And _
                   loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrCDSLDetails.ctxtcdslpermanentaddr3.Text.Trim And _
                   loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrCDSLDetails.ctxtcdslpermanentcity.Text.Trim And _
                   loUsrGenInfo.ctxtGencorrecountry.Text.Trim = loUsrCDSLDetails.lecdslpermanentcountry.Text.ToString.Trim And _
                   loUsrGenInfo.leGencorrestate.Text.Trim = loUsrCDSLDetails.ctxtcdslpermanentstate.Text.Trim And _
                   loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrCDSLDetails.ctxtcdslpermanentpin.Text.Trim Then
                ' This is the only flag set for the CDSL permanent block; no Genperm test is made
                ' for it.
                loUsrCDSLDetails.chksameascorreaddrflag.Checked = True
            End If
            ' The guardian block is tested against Gencorre here and against Genperm in the next
            ' test. When the two general groups hold the same text, both chkCDSLGuarAddSameascor
            ' and chkCDSLGuarAddSameasperm end up ticked.
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianaddress1.Text.Trim And _
                   loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianaddress2.Text.Trim And _
                   loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianaddress3.Text.Trim And _
                   loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrCDSLDetails.ctxtcdslguardiancity.Text.Trim And _
                   loUsrGenInfo.ctxtGencorrecountry.Text.Trim = loUsrCDSLDetails.lecdslguardiancountry.Text.ToString.Trim And _
                   loUsrGenInfo.leGencorrestate.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianstate.Text.Trim And _
                   loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianpincode.Text.Trim Then
                loUsrCDSLDetails.chkCDSLGuarAddSameascor.Checked = True
            End If
            ' This is the same seven-field test, but it reads the Genperm fields (ctxtGenperm* and
            ' leGenpermstate) for the guardian block.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianaddress1.Text.Trim And _
                   loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianaddress2.Text.Trim And _
                   loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianaddress3.Text.Trim And _
                   loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrCDSLDetails.ctxtcdslguardiancity.Text.Trim And _
                   loUsrGenInfo.ctxtGenpermcountry.Text.Trim = loUsrCDSLDetails.lecdslguardiancountry.Text.ToString.Trim And _
                   loUsrGenInfo.leGenpermstate.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianstate.Text.Trim And _
                   loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrCDSLDetails.ctxtcdslguardianpincode.Text.Trim Then
                loUsrCDSLDetails.chkCDSLGuarAddSameasperm.Checked = True
            End If
            ' The corr block is compared against Gencorre only. Its flag,
            ' chksameascorreaddrflagcdsl, is separate from chksameascorreaddrflag, which is set
            ' for the permanent block.
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrCDSLDetails.ctxtcdslcorraddress1.Text.Trim And _
                   loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrCDSLDetails.ctxtcdslcorraddress2.Text.Trim And _
                   loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrCDSLDetails.ctxtcdslcorraddress3.Text.Trim And _
                   loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrCDSLDetails.ctxtcdslcorrcity.Text.Trim And _
                   loUsrGenInfo.ctxtGencorrecountry.Text.Trim = loUsrCDSLDetails.lecdslcorrcountry.Text.ToString.Trim And _
                   loUsrGenInfo.leGencorrestate.Text.Trim = loUsrCDSLDetails.ctxtcdslcorrstate.Text.Trim And _
                   loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrCDSLDetails.ctxtcdslcorrpincode.Text.Trim Then
                loUsrCDSLDetails.chksameascorreaddrflagcdsl.Checked = True
            End If
            ' On the general side the state comes from leGencorrestate, and on the CDSL side from
            ' a text box. A match only needs the two Text values to agree after trimming, so
            ' "Kerala " and "KERALA" count as equal.
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineeaddress1.Text.Trim And _
                  loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineeaddress2.Text.Trim And _
                  loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineeaddress3.Text.Trim And _
                  loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineecity.Text.Trim And _
                  loUsrGenInfo.ctxtGencorrecountry.Text.Trim = loUsrCDSLDetails.lecdslnomineecountry.Text.ToString.Trim And _
                  loUsrGenInfo.leGencorrestate.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineestate.Text.Trim And _
                  loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineepin.Text.Trim Then
                loUsrCDSLDetails.chknomineecorreadd.Checked = True
            End If

            ' The nominee block is tested against Genperm here and can be ticked together with
            ' chknomineecorreadd, just as with the guardian pair.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineeaddress1.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineeaddress2.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineeaddress3.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineecity.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermcountry.Text.Trim = loUsrCDSLDetails.lecdslnomineecountry.Text.ToString.Trim And _
                 loUsrGenInfo.leGenpermstate.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineestate.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrCDSLDetails.ctxtcdslnomineepin.Text.Trim Then
                loUsrCDSLDetails.chknomineepermadd.Checked = True
            End If
            ' The nmguardian block takes its pin from ctxtcdslnmguardianpin, whereas the guardian
            ' and corr blocks use fields named pincode. It is tested against Genperm here and
            ' against Gencorre next.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianaddress1.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianaddress2.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianaddress3.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardiancity.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermcountry.Text.Trim = loUsrCDSLDetails.lecdslnmguardiancountry.Text.ToString.Trim And _
                 loUsrGenInfo.leGenpermstate.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianstate.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianpin.Text.Trim Then
                loUsrCDSLDetails.chknmguardianpermeadd.Checked = True
            End If
            ' This is the Gencorre test for the nmguardian block. Running it after the Genperm
            ' test makes no difference, because neither test reads a checkbox.
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianaddress1.Text.Trim And _
                 loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianaddress2.Text.Trim And _
                 loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianaddress3.Text.Trim And _
                 loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardiancity.Text.Trim And _
                 loUsrGenInfo.ctxtGencorrecountry.Text.Trim = loUsrCDSLDetails.lecdslnmguardiancountry.Text.ToString.Trim And _
                 loUsrGenInfo.leGencorrestate.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianstate.Text.Trim And _
                 loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrCDSLDetails.ctxtcdslnmguardianpin.Text.Trim Then
                loUsrCDSLDetails.chknmguardiancorreadd.Checked = True
            End If
            ' In the 2ndnmguar block the state field is ctxtcdsl2ndnmguardianstate, while its
            ' other fields use the 2ndnmguar prefix; any renaming must keep this pairing.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress1.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress2.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress3.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguarcity.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermcountry.Text.Trim = loUsrCDSLDetails.lecdsl2ndnmguarcountry.Text.ToString.Trim And _
                 loUsrGenInfo.leGenpermstate.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguardianstate.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguarpin.Text.Trim Then
                loUsrCDSLDetails.chk2ndnmguardianpermeadd.Checked = True
            End If
            ' This is the Gencorre test for the 2ndnmguar block, which sets
            ' chk2ndnmguardiancorreadd.
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress1.Text.Trim And _
                 loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress2.Text.Trim And _
                 loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguaraddress3.Text.Trim And _
                 loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguarcity.Text.Trim And _
                 loUsrGenInfo.ctxtGencorrecountry.Text.Trim = loUsrCDSLDetails.lecdsl2ndnmguarcountry.Text.ToString.Trim And _
                 loUsrGenInfo.leGencorrestate.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguardianstate.Text.Trim And _
                 loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnmguarpin.Text.Trim Then
                loUsrCDSLDetails.chk2ndnmguardiancorreadd.Checked = True
            End If
            ' The 2ndnom block is tested against Genperm and sets chkcdsl2ndnomperadd.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomaddress1.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomaddress2.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomaddress3.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomcity.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermcountry.Text.Trim = loUsrCDSLDetails.lecdsl2ndnomcountry.Text.ToString.Trim And _
                 loUsrGenInfo.leGenpermstate.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomstate.Text.Trim And _
                 loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnompin.Text.Trim Then
                loUsrCDSLDetails.chkcdsl2ndnomperadd.Checked = True
            End If
            ' The 2ndnom block is tested against Gencorre and sets chkcdsl2ndnomcorreadd.
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomaddress1.Text.Trim And _
                 loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomaddress2.Text.Trim And _
                 loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomaddress3.Text.Trim And _
                 loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomcity.Text.Trim And _
                 loUsrGenInfo.ctxtGencorrecountry.Text.Trim = loUsrCDSLDetails.lecdsl2ndnomcountry.Text.ToString.Trim And _
                 loUsrGenInfo.leGencorrestate.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnomstate.Text.Trim And _
                 loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrCDSLDetails.ctxtcdsl2ndnompin.Text.Trim Then
                loUsrCDSLDetails.chkcdsl2ndnomcorreadd.Checked = True
            End If
            ' The 3rdnom block has the same field layout as the 2ndnom tests, with 3rdnom in place
            ' of 2ndnom; here it is tested against Genperm.
            If loUsrGenInfo.ctxtGenpermline1.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomaddress1.Text.Trim And _
                loUsrGenInfo.ctxtGenpermline2.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomaddress2.Text.Trim And _
                loUsrGenInfo.ctxtGenpermline3.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomaddress3.Text.Trim And _
                loUsrGenInfo.ctxtGenpermcity.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomcity.Text.Trim And _
                loUsrGenInfo.ctxtGenpermcountry.Text.Trim = loUsrCDSLDetails.lecdsl3rdnomcountry.Text.ToString.Trim And _
                loUsrGenInfo.leGenpermstate.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomstate.Text.Trim And _
                loUsrGenInfo.ctxtGenpermpin.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnompin.Text.Trim Then
                loUsrCDSLDetails.chkcdsl3rdnomperadd.Checked = True
            End If
            ' In this last test, 3rdnom against Gencorre, the method returns afterwards without
            ' saving or refreshing anything. The ticked boxes are left for whatever code or user
            ' acts next.
            If loUsrGenInfo.ctxtGencorreline1.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomaddress1.Text.Trim And _
                loUsrGenInfo.ctxtGencorreline2.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomaddress2.Text.Trim And _
                loUsrGenInfo.ctxtGencorreline3.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomaddress3.Text.Trim And _
                loUsrGenInfo.ctxtGencorrecity.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomcity.Text.Trim And _
                loUsrGenInfo.ctxtGencorrecountry.Text.Trim = loUsrCDSLDetails.lecdsl3rdnomcountry.Text.ToString.Trim And _
                loUsrGenInfo.leGencorrestate.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnomstate.Text.Trim And _
                loUsrGenInfo.ctxtGencorrepin.Text.Trim = loUsrCDSLDetails.ctxtcdsl3rdnompin.Text.Trim Then
                loUsrCDSLDetails.chkcdsl3rdnomcorreadd.Checked = True
            End If
        End If
    End Sub

End Class
